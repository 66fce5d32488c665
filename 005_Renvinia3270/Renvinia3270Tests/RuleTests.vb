' The rules in the form's own code: the menus rebuilt from the profiles, the title, the button
' states.
Public Class RuleTests
    Inherits FormTest

    <Fact>
    Public Sub LoadConnectionsRebuildsTheMenuFromTheSavedConnectionsWithoutDuplicates()
        Assert.Empty(Texts(Form.pmConnections))

        ' The third save reuses the name Payroll with another port, so it adds no new entry.
        Answering(Sub(d) Fill(d, "Payroll", "s10host", "23"), Sub() Press(Form.tbConnSettings))
        Answering(Sub(d) Fill(d, "Archive", "s10host", "23"), Sub() Press(Form.tbConnSettings))
        Answering(Sub(d) Fill(d, "Payroll", "s10host", "24"), Sub() Press(Form.tbConnSettings))

        ' The menu is rebuilt in name order, with Archive first though it was saved second.
        Assert.Equal({"Archive", "Payroll"}, Texts(Form.pmConnections))
    End Sub

    <Fact>
    Public Sub LoadMacrosReplacesTheDesignersItemWithTheStoredMacrosWithoutDuplicates()
        Assert.Empty(Texts(Form.pmMacros))
        Dim store = CType(Form.RenviniaXProfilesM.GetOcx(), ControlStubs.Profiles)
        ' Two macros are stored straight into the profile store under the session's SubKey, and
        ' the menu is then rebuilt from that store.
        store.Save(Form.Telnet.SubKey, "signon", "")
        store.Save(Form.Telnet.SubKey, "files", "")

        CallProtected(Form, "LoadMacros")
        ' A second rebuild must not add the same names again.
        CallProtected(Form, "LoadMacros")

        Assert.Equal({"files", "signon"}, Texts(Form.pmMacros))
    End Sub

    <Fact>
    Public Sub TheTitleCarriesTheSessionsConnectionNameOnlyWhenItHasOne()
        Assert.Equal(Title, Form.Text)

        Using named As New Global.Renvinia3270.Renvinia3270()
            named.Telnet.ConnectionName = "Payroll"
            ' The connection name is set before Show and appears in the title once the window is
            ' shown.
            Assert.Equal(Title & " - Payroll", Shown(named).Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheSessionButtonsFollowTheSessionAndStopIsLeftToRecording()
        Assert.All(SessionButtons, Sub(b) Assert.False(b.Enabled))
        ' Stop is set off by hand; connecting must leave it as it is.
        Form.tbStopMacro.Enabled = False

        Connect()
        Assert.All(SessionButtons, Sub(b) Assert.True(b.Enabled))
        Assert.False(Form.tbStopMacro.Enabled)
        ' Set on by hand; the host-side disconnect below must leave it on.
        Form.tbStopMacro.Enabled = True

        ' The host closes the session at sign-off (command 90): OnDisconnect.
        Type("gina")
        Key(Keys.Enter)
        Type("90")
        Key(Keys.Enter)
        Assert.False(Form.Telnet.IsConnected())
        Assert.True(Form.tbConnect.Enabled)
        Assert.False(Form.tbConnect.Pushed)
        Assert.All(SessionButtons, Sub(b) Assert.False(b.Enabled))
        Assert.True(Form.tbStopMacro.Enabled)
    End Sub

    <Fact>
    Public Sub TheConnectButtonGoesByTheSessionNotByItsPushedState()
        Form.Telnet.Host = "s10host"
        ' Pushed is True while no session is open, yet the press still connects, so the button
        ' acts on IsConnected and not on Pushed.
        Form.tbConnect.Pushed = True
        Press(Form.tbConnect)
        Assert.True(Form.Telnet.IsConnected())

        Form.tbConnect.Pushed = False
        Press(Form.tbConnect)
        Assert.False(Form.Telnet.IsConnected())
    End Sub
End Class
