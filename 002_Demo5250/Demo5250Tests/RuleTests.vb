' The rules the jobs rest on, in frmEmulation's own code.
Imports System.Reflection
Imports Quadator

Public Class RuleTests

    <Fact>
    Public Sub EachFieldsControlSitsAtItsRowAndColumnWithItsWidthColoursAndTheCursorsFieldFocused()
        Dim form = NewForm()
        Try
            Connect(form)
            Dim fields = form.Telnet.HostFields
            Dim reversed = 0
            For Each c As Control In form.frameDisplay.Controls
                Dim field = fields.get_Items(c.Tag)
                ' Columns are 8 pixels and rows 17 pixels, after an 8-pixel margin: a field at row
                ' 6, column 53 sits at Left 8 + 8*52 = 424 and Top 8 + 17*6 - 1 = 109.
                Assert.Equal(8 + 8 * (field.Col - 1), c.Left)
                Assert.Equal(8 + 17 * field.Row - 1, c.Top)
                ' Width is 8 pixels per character, so a 10-character field is 80 wide, and every
                ' control is 16 high.
                Assert.Equal(8 * field.Len, c.Width)
                Assert.Equal(16, c.Height)
                ' A box can hold no more characters than its field has.
                If TypeOf c Is TextBox Then Assert.Equal(field.Len, CType(c, TextBox).MaxLength)
                ' Reverse fields use the field's OLE colour as background under white text, and
                ' other fields use it as the text colour; ARGB values are compared because Color
                ' equality also weighs names.
                If field.Reverse Then
                    reversed += 1
                    Assert.Equal(ColorTranslator.FromOle(field.Color).ToArgb(), c.BackColor.ToArgb())
                    Assert.Equal(Color.White.ToArgb(), c.ForeColor.ToArgb())
                Else
                    Assert.Equal(ColorTranslator.FromOle(field.Color).ToArgb(), c.ForeColor.ToArgb())
                End If
                ' The cursor's field is the one whose half-open span [Pos, Pos + Len) holds it:
                ' Pos 100 with Len 10 holds 100 to 109 but not 110, and only that control may have
                ' focus.
                Dim holdsCursor = field.Pos <= fields.CursorPos And fields.CursorPos < field.Pos + field.Len
                Assert.Equal(holdsCursor, c.Focused)
            Next
            ' The sign-on screen must have a reverse field, or the first branch above would go
            ' untested; the cursor starts in the topmost input box.
            Assert.True(reversed > 0)
            Assert.True(InputBoxes(form)(0).Focused)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub OnlyTheEditableTextBoxesWriteTheirTextBackBeforeTheKeyGoesOut()
        Dim form = NewForm()
        Try
            Connect(form)
            Dim boxes = InputBoxes(form)
            boxes(0).Text = "dave"
            boxes(1).Text = "secret"
            Dim title As Control = form.frameDisplay.Controls.OfType(Of Label).First(Function(l) l.Text.Contains("Sign On"))
            Dim titleData = title.Text
            ' Changing a label's text shows that labels are not written back to their fields.
            title.Text = "changed"
            Dim sent As New List(Of String)
            ' Field data is read when OnSendAid fires, that is, after the write-back and as the
            ' key goes out.
            AddHandler form.Telnet.OnSendAid,
                Sub()
                    For Each c As Control In {boxes(0), boxes(1), title}
                        sent.Add(form.Telnet.HostFields.get_Items(c.Tag).Data)
                    Next
                End Sub
            form._btnAidKey_4.PerformClick()
            ' The box texts reached their fields, while the label's field kept the host's text.
            Assert.Equal({"dave", "secret", titleData}, sent)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub EachButtonIndexSendsItsAidAndAnUnknownIndexSendsNothing()
        Dim form = NewForm()
        Try
            Connect(form)
            InputBoxes(form)(0).Text = "erin"
            ' The user signs on first, so each key below meets the welcome screen, whose answer
            ' names the refused key.
            form._btnAidKey_24.PerformClick()
            ' Maps button index to AID name: 26 and 32 both give PGUP, 27 and 33 give PGDOWN, and
            ' 28 and 35 give PGRIGHT, while 0 to 23 give PF1 to PF24 except index 2 (index 5 gives
            ' PF6).
            Dim aids As New Dictionary(Of Integer, String) From {
                {25, "CLEAR"}, {26, "PGUP"}, {27, "PGDOWN"}, {28, "PGRIGHT"}, {29, "HELP"}, {30, "PRINT"},
                {31, "ATTN"}, {32, "PGUP"}, {33, "PGDOWN"}, {34, "PGLEFT"}, {35, "PGRIGHT"}}
            For i = 0 To 23
                If i <> 2 Then aids.Add(i, "PF" & (i + 1))
            Next
            For Each aid In aids
                form.btnAidKey(CShort(aid.Key)).PerformClick()
                Assert.Contains($"Function key {aid.Value} not allowed.", Screen(form))
            Next
            ' Index 24 brings back the plain welcome screen, and index 2 brings back the sign-on
            ' screen.
            form._btnAidKey_24.PerformClick()
            Assert.Contains("Welcome, ERIN", Screen(form))
            Assert.DoesNotContain("not allowed", Screen(form))
            form._btnAidKey_2.PerformClick()
            Assert.Contains("Sign On", Screen(form))

            Dim unknown As New Button
            form.fraAidKeys.Controls.Add(unknown)
            ' SetIndex puts the button into the btnAidKey array at 36, a number mapped to no AID,
            ' so its click must send nothing.
            form.btnAidKey.SetIndex(unknown, 36)
            Dim sent = 0
            AddHandler form.Telnet.OnSendAid, Sub() sent += 1
            unknown.PerformClick()
            Assert.Equal(0, sent)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AFailureWhileSendingShowsTheMessageAndDisconnects()
        Dim form = NewForm()
        Try
            Connect(form)
            ' A control whose Tag names no host field, as a stale one would.
            form.frameDisplay.Controls.Add(New Label With {.Tag = 99})
            Dim shown = Answer("", AddressOf form._btnAidKey_0.PerformClick)
            Assert.NotNull(shown)
            Assert.NotEmpty(shown(1))
            Assert.False(form.Telnet.IsConnected())
            Assert.Equal("DISCONNECTED", form.StbConnStatus.Panels(1).Text)
            Assert.Empty(form.frameDisplay.Controls)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub TheSessionStateTexts()
        Dim form = NewForm()
        Try
            Dim texts As New List(Of String)
            ' Panel 1 is recorded each time OnSessionState fires; CONNECTED is absent from the
            ' expected list because it is shown on OnConnect.
            AddHandler form.Telnet.OnSessionState, Sub() texts.Add(form.StbConnStatus.Panels(1).Text)
            Connect(form)
            ' States the host stand-in never enters, set on the session stand-in behind the control.
            Dim session = form.Telnet.GetOcx()
            For Each state In {TNBXSS.ssSscpLu, CType(7, TNBXSS)}
                ' SessionState is set on the session object's base type, and then OnSessionState
                ' is raised through the event multicaster; ssSscpLu must show SSCP-LU, and the
                ' value 7 must show an empty text.
                session.GetType().BaseType.GetProperty("SessionState").SetValue(session, state)
                Call New AxQuadator.AxRENVINIA5250XEventMulticaster(form.Telnet).OnSessionState()
            Next
            form.cmdDisconnect.PerformClick()
            Assert.Equal({"LU-LU", "SSCP-LU", "", "DISCONNECTED"}, texts)
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AFailedConnectionShowsConnectionFailedReenablesConnectAndResetsTheCounters()
        Dim form = NewForm()
        Try
            ' The counters are the private Short fields txtIdx, lblIdx and pwdIdx, so they are
            ' compared with 0S, since a boxed Short only equals a Short.
            Dim counters = {"txtIdx", "lblIdx", "pwdIdx"}.Select(Function(name) GetType(Demo5250.frmEmulation).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)).ToList()
            Connect(form)
            form.cmdDisconnect.PerformClick()
            ' A screen has been shown, so the counters are non-zero and their reset below can be
            ' observed.
            Assert.All(counters, Sub(counter) Assert.NotEqual(0S, counter.GetValue(form)))

            ' RefusingHost maps to a port whose listener was started and stopped, so the
            ' connection is refused.
            Connect(form, RefusingHost)
            Assert.Equal("CONNECTION FAILED", form.StbConnStatus.Panels(1).Text)
            Assert.True(form.cmdConnect.Enabled)
            Assert.False(form.cmdSendKeys.Enabled Or form.cmdChangePos.Enabled Or form.cmdDisconnect.Enabled)
            Assert.All(counters, Sub(counter) Assert.Equal(0S, counter.GetValue(form)))
        Finally
            Close(form)
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptySendKeysAnswerSendsNothingAndANonNumberLeavesTheCursor()
        Dim form = NewForm()
        Try
            Connect(form)
            Dim sent = 0
            AddHandler form.Telnet.OnSendAid, Sub() sent += 1
            ' An empty answer sends no AID, and text that is not a number leaves the cursor where
            ' it was.
            Answer("", AddressOf form.cmdSendKeys.PerformClick)
            Assert.Equal(0, sent)

            Dim before = form.Telnet.EditFields.CursorPos
            Answer("row 5", AddressOf form.cmdChangePos.PerformClick)
            Assert.Equal(before, form.Telnet.EditFields.CursorPos)
        Finally
            Close(form)
        End Try
    End Sub
End Class
