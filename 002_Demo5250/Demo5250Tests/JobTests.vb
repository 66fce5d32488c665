' One test per job of the emulation form, through frmEmulation against the host stand-in.
Public Class JobTests

    <Fact>
    Public Sub ConnectShowsConnectedThenTheSessionStateAndEnablesTheSessionButtons()
        Dim form = NewForm()
        Try
            ' The panel is read inside OnConnect because, by the time Connect returns, it already
            ' shows the session state; the passing CONNECTED text can only be seen there.
            Dim whenConnected As String = Nothing
            AddHandler form.Telnet.OnConnect, Sub() whenConnected = form.StbConnStatus.Panels(1).Text
            ' Typed in, with the caret after its last letter.
            form.cboCodePage.Text = "France"
            ' A caret at 6 is the end of "France", as typing leaves it, and the control's
            ' ConversionTable must then be exactly the typed name.
            form.cboCodePage.SelectionStart = 6
            Connect(form)
            Assert.Equal("France", form.Telnet.ConversionTable)
            Assert.Equal("CONNECTED", whenConnected)
            Assert.Equal("LU-LU", form.StbConnStatus.Panels(1).Text)
            ' VB's And on Booleans evaluates all three operands, so each session button must be
            ' enabled.
            Assert.True(form.cmdSendKeys.Enabled And form.cmdChangePos.Enabled And form.cmdDisconnect.Enabled)
            Assert.False(form.cmdConnect.Enabled)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheHostScreenIsShownAsLabelsInputBoxesAndAMaskedBoxWhileTheLockPanelFollowsTheHost()
        Dim form = NewForm()
        Try
            Connect(form)
            Dim fields = form.Telnet.HostFields
            ' There is one control per host field, and each control's Tag is the key that
            ' get_Items uses to find that field.
            Assert.Equal(fields.Count, form.frameDisplay.Controls.Count)
            For Each c As Control In form.frameDisplay.Controls
                Dim field = fields.get_Items(c.Tag)
                Assert.Equal(field.Data, c.Text)
                If Not field.Editable Then
                    Assert.IsType(Of Label)(c)
                Else
                    ' Editable fields become TextBoxes: a visible one has no password character
                    ' (the Char default) and a hidden one masks with '*'.
                    Assert.Equal(If(field.Visible, Nothing, "*"c), CType(c, TextBox).PasswordChar)
                End If
            Next
            Assert.Contains("Sign On", Screen(form))

            ' The next screen disposes the controls of this one, but not the Telnet control.
            Dim previous = form.frameDisplay.Controls.Cast(Of Control).ToList()
            Dim whenLocked As String = Nothing
            ' Panel 2 is read while OnSystemLock fires, when it shows X-WAIT, and it must be blank
            ' again once the click returns.
            AddHandler form.Telnet.OnSystemLock, Sub() whenLocked = form.StbConnStatus.Panels(2).Text
            form._btnAidKey_4.PerformClick()
            Assert.Equal("X-WAIT", whenLocked)
            Assert.Equal("", form.StbConnStatus.Panels(2).Text)
            Assert.All(previous, Sub(c) Assert.True(c.IsDisposed))
            Assert.False(form.Telnet.IsDisposed)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AnAidKeySendsTheEditedBoxesAndShowsTheHostsAnswer()
        Dim form = NewForm()
        Try
            Connect(form)
            ' Index 24 submits the sign-on. With the user box still empty the host answers with
            ' its message; once the first box holds a name, the host greets it in upper case
            ' (alice becomes ALICE).
            form._btnAidKey_24.PerformClick()
            Assert.Contains("User must be entered.", Screen(form))

            InputBoxes(form)(0).Text = "alice"
            form._btnAidKey_24.PerformClick()
            Assert.Contains("Welcome, ALICE", Screen(form))
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub SendKeysTypesTheAnswerAtTheCursorWithItsMnemonics()
        Dim form = NewForm()
        Try
            Connect(form)
            ' The answer is typed at the cursor, which starts in the user field, and its trailing
            ' @E mnemonic sends the key itself, so the greeting appears without any button press.
            Answer("bob@E", AddressOf form.cmdSendKeys.PerformClick)
            Assert.Contains("Welcome, BOB", Screen(form))
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheCursorPositionBoxShowsThePositionAndANumberMovesTheCursor()
        Dim form = NewForm()
        Try
            Connect(form)
            Dim before = form.Telnet.EditFields.CursorPos
            Dim shown = Answer("500", AddressOf form.cmdChangePos.PerformClick)
            ' shown(1) is the dialog's prefilled text, which must be the cursor position as it
            ' was; the typed 500 then becomes the new position.
            Assert.Equal(CStr(before), shown(1))
            Assert.Equal(500, form.Telnet.EditFields.CursorPos)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub DisconnectingOrSigningOffClearsThePanelAndShowsDisconnected()
        Dim form = NewForm()
        Try
            Connect(form)
            form.cmdDisconnect.PerformClick()
            ' Disconnect removes every control from the panel and makes Connect pressable again.
            Assert.Empty(form.frameDisplay.Controls)
            Assert.Equal("DISCONNECTED", form.StbConnStatus.Panels(1).Text)
            Assert.True(form.cmdConnect.Enabled)

            Connect(form)
            InputBoxes(form)(0).Text = "carol"
            form._btnAidKey_24.PerformClick()
            ' After signing on as carol, the answer 90 on the next screen makes the host end the
            ' session, and the form must empty the panel and both status panels just as Disconnect
            ' does.
            InputBoxes(form)(0).Text = "90"
            form._btnAidKey_24.PerformClick()
            Assert.Empty(form.frameDisplay.Controls)
            Assert.Equal("DISCONNECTED", form.StbConnStatus.Panels(1).Text)
            Assert.Equal("", form.StbConnStatus.Panels(2).Text)
            Assert.False(form.Telnet.IsConnected())
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheSessionControlsAboutBox()
        Dim form = NewForm()
        Try
            ' Answer presses OK on the box, and only the box's title is checked.
            Dim shown = Answer("", AddressOf form.cmdAbout.PerformClick)
            Assert.Equal("About", shown(0))
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub LoadFillsTheConversionTableListSorted()
        Dim form = NewForm()
        Try
            Dim names = form.cboCodePage.Items.Cast(Of Object).Select(Function(item) item.ToString()).ToList()
            ' There are 23 table names in current-culture order, and the first three are checked
            ' by name.
            Assert.Equal(23, names.Count)
            Assert.Equal(names.OrderBy(Function(name) name, StringComparer.CurrentCulture), names)
            Assert.Equal({"Australia", "Belgium", "Canada"}, names.Take(3))
        Finally
            Close(form)
        End Try
    End Sub
End Class
