' What the tests share: the host stand-in's sign-on application, started once in this process, with
' s10host pointed at it and nohost at a port where nothing listens; for each test a config folder
' of its own (profiles, key map, print spool) and the Renvinia3270 window shown as Sub Main shows
' it; toolbar presses through the ToolBar's ButtonClick; answers for the modal dialogs.
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

Public MustInherit Class FormTest
    Implements IDisposable

    Protected Const Title As String = "TN Bridge Integration Pack Demo"
    Protected ReadOnly Config As String = Path.Combine(Path.GetTempPath(), "renvinia3270-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Form As Global.Renvinia3270.Renvinia3270

    Shared Sub New()
        Dim port = CType(HostStub.Program.Start("signon", 0).LocalEndpoint, IPEndPoint).Port
        Dim nobody As New TcpListener(IPAddress.Loopback, 0)
        nobody.Start()
        Dim refused = CType(nobody.LocalEndpoint, IPEndPoint).Port
        nobody.Stop()
        Environment.SetEnvironmentVariable("RENVINIA_HOSTS", $"s10host=127.0.0.1:{port};nohost=127.0.0.1:{refused}")
    End Sub

    Protected Sub New()
        Directory.CreateDirectory(Config)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Config)
        Form = Shown(New Global.Renvinia3270.Renvinia3270())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Telnet.Disconnect()
        Form.Dispose()
        Directory.Delete(Config, True)
    End Sub

    Protected Shared Function Shown(window As Global.Renvinia3270.Renvinia3270) As Global.Renvinia3270.Renvinia3270
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    Protected ReadOnly Property Emulator As ControlStubs.Emulator
        Get
            Return CType(Form.RenviniaXEmulator1.GetOcx(), ControlStubs.Emulator)
        End Get
    End Property

    Protected ReadOnly Property Status As String()
        Get
            Return CType(Form.RenviniaXStatusBar1.GetOcx(), ControlStubs.StatusBar).Panels()
        End Get
    End Property

    ''' <summary>
    ''' The buttons that need a live session (SetButtonState's).
    ''' </summary>
    Protected ReadOnly Property SessionButtons As ToolBarButton()
        Get
            Return {Form.tbCopy, Form.tbPaste, Form.tbRecordMacro, Form.tbRunMacro, Form.tbPrint}
        End Get
    End Property

    Protected Shared Function Texts(menu As ContextMenu) As String()
        Return menu.MenuItems.Cast(Of MenuItem).Select(Function(item) item.Text).ToArray()
    End Function

    ''' <summary>
    ''' Presses a toolbar button: the ToolBar raises ButtonClick as a click does.
    ''' </summary>
    Protected Sub Press(button As ToolBarButton)
        CallProtected(Form.ToolBar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    Protected Sub Connect()
        Form.Telnet.Host = "s10host"
        Press(Form.tbConnect)
        Assert.True(Form.Telnet.IsConnected())
    End Sub

    Protected Sub Key(k As Keys)
        CallProtected(Emulator, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Protected Sub Type(text As String)
        For Each c In text
            CallProtected(Emulator, "OnKeyPress", New KeyPressEventArgs(c))
        Next
    End Sub

    Protected Shared Function CallProtected(target As Object, name As String, ParamArray args As Object()) As Object
        Try
            Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
        Catch e As TargetInvocationException
            Throw e.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Runs action while a timer answers the modal dialog it opens (answer fills it, then OK);
    ''' fails when none opens.
    ''' </summary>
    Protected Shared Sub Answering(answer As Action(Of Form), action As Action)
        Dim answered = False
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                    If dialog Is Nothing Then Return
                    timer.Stop()
                    answer(dialog)
                    answered = True
                    dialog.DialogResult = DialogResult.OK
                End Sub
            timer.Start()
            action()
        End Using
        Assert.True(answered, "no dialog opened")
    End Sub

    ''' <summary>
    ''' Fills a dialog's text boxes in order (an editor's values, or the InputBox's name).
    ''' </summary>
    Protected Shared Sub Fill(dialog As Form, ParamArray values As String())
        Dim boxes = dialog.Controls.OfType(Of TextBox).ToArray()
        For i = 0 To values.Length - 1
            boxes(i).Text = values(i)
        Next
    End Sub

    ''' <summary>
    ''' The text of a message box (MsgBox).
    ''' </summary>
    Protected Shared Function Message(dialog As Form) As String
        Return CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
    End Function
End Class
