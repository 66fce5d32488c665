' One test per job of the Renvinia3270 window, through its toolbar, menus and emulator against the
' host stand-in.
Public Class JobTests
    Inherits FormTest

    <Fact>
    Public Sub ConnectionSettingsSaveANamedConnectionTheMenuListsAndChoosingItConnects()
        ' Answering fills the dialog's boxes in order (name, host, port) and presses OK; the saved
        ' connection then appears as a menu entry.
        Answering(Sub(d) Fill(d, "Test system", "s10host", "23"), Sub() Press(Form.tbConnSettings))
        Assert.Equal({"Test system"}, Texts(Form.pmConnections))
        ' Name and host are blanked so the asserts below can only pass if the menu click restores
        ' both from the saved entry.
        Form.Telnet.ConnectionName = ""
        Form.Telnet.Host = ""

        Form.pmConnections.MenuItems(0).PerformClick()

        ' The title gains " - " and the connection name.
        Assert.Equal(Title & " - Test system", Form.Text)
        Assert.True(Form.Telnet.IsConnected())
        Assert.Equal("s10host", Form.Telnet.Host)
        Assert.True(Form.tbConnect.Pushed)
    End Sub

    <Fact>
    Public Sub ConnectTogglesTheSessionAndAnUnreachableHostSaysConnectionFailed()
        Connect()
        Assert.True(Form.tbConnect.Pushed)
        Assert.All(SessionButtons, Sub(b) Assert.True(b.Enabled))

        ' A press while connected disconnects, and the session buttons turn off with the session.
        Press(Form.tbConnect)
        Assert.False(Form.Telnet.IsConnected())
        Assert.False(Form.tbConnect.Pushed)
        Assert.All(SessionButtons, Sub(b) Assert.False(b.Enabled))

        ' Nothing listens on nohost's port, so the connect fails and opens a message box whose
        ' text Answering captures.
        Form.Telnet.Host = "nohost"
        Dim said As String = Nothing
        Answering(Sub(d) said = Message(d), Sub() Press(Form.tbConnect))
        Assert.NotEqual("", Form.Telnet.LastErrMsg)
        Assert.Equal("Connection failed: " & Form.Telnet.LastErrMsg, said)
        Assert.True(Form.tbConnect.Enabled)
        Assert.False(Form.tbConnect.Pushed)
        Assert.All(SessionButtons, Sub(b) Assert.False(b.Enabled))
    End Sub

    <Fact>
    Public Sub TypingAndAidKeysGoToTheHostAndTheStatusBarFollows()
        Connect()
        Dim lockShown As String = Nothing
        ' Captures the middle status panel at the moment the host locks the keyboard. Afterwards
        ' that panel is empty again, and the last one shows the cursor.
        AddHandler Form.Telnet.OnSystemLock, Sub() lockShown = Status(1)

        Type("alice")
        Key(Keys.Enter)
        Assert.Contains("Welcome, ALICE", Emulator.ScreenText())
        Assert.Equal("X SYSTEM", lockShown)
        Assert.Equal({"Connected to s10host:23 (ssLuLu)", "", "Row 21  Col 07"}, Status)

        Key(Keys.F5)
        ' F5 is sent as PF5, which the sign-on screen rejects.
        Assert.Contains("Function key PF5 not allowed.", Emulator.ScreenText())
    End Sub

    <Fact>
    Public Sub CopyPasteAndPrintTheScreen()
        Connect()

        Press(Form.tbCopy)
        Assert.Contains("Sign On", Clipboard.GetText())

        Clipboard.SetText("dave")
        Press(Form.tbPaste)
        Key(Keys.Enter)
        Assert.Contains("Welcome, DAVE", Emulator.ScreenText())

        Press(Form.tbPrint)
        ' Printing writes one file into the Spool folder under the test's own config folder;
        ' Single fails on none or several.
        Dim printed = Directory.GetFiles(Path.Combine(Config, "Renvinia", "Spool")).Single()
        Assert.Contains("Welcome, DAVE", File.ReadAllText(printed))
    End Sub

    <Fact>
    Public Sub AMacroRecordedAndNamedAtStopIsListedAndRunReplaysIt()
        Connect()

        Press(Form.tbRecordMacro)
        Assert.False(Form.tbRecordMacro.Enabled)
        Assert.True(Form.tbStopMacro.Enabled)
        Type("erin")
        Key(Keys.Enter)
        ' Stopping asks for the macro's name; the name then becomes the only entry in the macro
        ' menu.
        Answering(Sub(d) Fill(d, "login"), Sub() Press(Form.tbStopMacro))
        Assert.True(Form.tbRecordMacro.Enabled)
        Assert.False(Form.tbStopMacro.Enabled)
        Assert.Equal({"login"}, Texts(Form.pmMacros))

        ' F3 returns to the sign-on screen, so the replay has to type the name again to reach the
        ' welcome.
        Key(Keys.F3)
        Assert.Contains("Sign On", Emulator.ScreenText())
        Dim runWhilePlaying = True
        ' Records the Run button's state each time the replay sends an AID key. It is False during
        ' playback and enabled again afterwards.
        AddHandler Form.Telnet.OnSendAid, Sub() runWhilePlaying = Form.tbRunMacro.Enabled
        Answering(Sub(d) Fill(d, "login"), Sub() Press(Form.tbRunMacro))
        Assert.False(runWhilePlaying)
        Assert.True(Form.tbRunMacro.Enabled)
        Assert.Contains("Welcome, ERIN", Emulator.ScreenText())

        Key(Keys.F3)
        ' The menu entry runs the macro at once, with no name dialog.
        Form.pmMacros.MenuItems(0).PerformClick()
        Assert.Contains("Welcome, ERIN", Emulator.ScreenText())
    End Sub

    <Fact>
    Public Sub SendPutsAPcFileOnTheHostAndReceiveBringsItBack()
        Connect()
        Dim pc = Path.Combine(Config, "payroll.txt"), back = Path.Combine(Config, "back.txt")
        File.WriteAllText(pc, "payroll 2026")

        ' The first box takes the PC path and the second the host file name; receiving the same
        ' host name into another PC file brings the content back.
        Answering(Sub(d) Fill(d, pc, "PAYROLL.TXT"), Sub() Press(Form.tbSend))
        Answering(Sub(d) Fill(d, back, "PAYROLL.TXT"), Sub() Press(Form.tbReceive))

        Assert.Equal("payroll 2026", File.ReadAllText(back))
    End Sub

    <Fact>
    Public Sub ScreenSettingsChangeTheFontAndKeyboardSettingsTheKeyMap()
        Answering(Sub(d) Fill(d, Emulator.Font.Name, "12"), Sub() Press(Form.tbScreenSettings))
        ' Size compared to one decimal place.
        Assert.Equal(12, Emulator.Font.SizeInPoints, 1)

        ' One "key=AID" line per key. Remapping F2 to PF3 makes it return to the sign-on screen as
        ' F3 does.
        Answering(Sub(d) Fill(d, "Enter=ENTER" & vbLf & "F2=PF3"), Sub() Press(Form.tbKbdSettings))
        Connect()
        Type("frank")
        Key(Keys.Enter)
        Assert.Contains("Welcome, FRANK", Emulator.ScreenText())
        Key(Keys.F2)
        Assert.Contains("Sign On", Emulator.ScreenText())
    End Sub

    <Fact>
    Public Sub TheTraceWindowShowsAtStartAndTheButtonHidesAndShowsIt()
        Dim window = CType(Form.RenviniaXTrace1.GetOcx(), ControlStubs.RenviniaXTrace).Window
        Assert.True(window.Visible)
        Assert.True(Form.tbTrace.Pushed)

        Press(Form.tbTrace)
        Assert.False(window.Visible)
        Assert.False(Form.tbTrace.Pushed)

        Press(Form.tbTrace)
        Assert.True(window.Visible)
        Assert.True(Form.tbTrace.Pushed)
    End Sub
End Class
