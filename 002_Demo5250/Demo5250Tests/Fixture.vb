' What the tests share: the host stand-in's signon application, started once in this process, the
' RENVINIA_HOSTS setting that points the demo's host name at it (and a second name at a port where
' nothing listens), the form shown as the program shows it, and an answer for its dialogs.
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

Module Fixture
    Public Const HostName As String = "tn5250.server.com"
    Public Const RefusingHost As String = "refused.server.com"
    Private started As Boolean

    Function NewForm() As Demo5250.frmEmulation
        If Not started Then
            Dim host As TcpListener = HostStub.Program.Start("signon", 0)
            Dim nobody As New TcpListener(IPAddress.Loopback, 0)
            nobody.Start()
            nobody.Stop()
            Environment.SetEnvironmentVariable("RENVINIA_HOSTS",
                $"{HostName}=127.0.0.1:{PortOf(host)};{RefusingHost}=127.0.0.1:{PortOf(nobody)}")
            started = True
        End If
        Dim form As New Demo5250.frmEmulation()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Function PortOf(listener As TcpListener) As Integer
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    Sub Connect(form As Demo5250.frmEmulation, Optional host As String = HostName)
        form.cboHost.Text = host
        form.cmdConnect.PerformClick()
    End Sub

    ''' <summary>
    ''' Closes the session (the Telnet control leaves the form with the first screen) and the form.
    ''' </summary>
    Sub Close(form As Demo5250.frmEmulation)
        form.Telnet.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' The text of the panel's controls, top to bottom.
    ''' </summary>
    Function Screen(form As Demo5250.frmEmulation) As String
        Return String.Join("|", form.frameDisplay.Controls.Cast(Of Control).OrderBy(Function(c) c.Top).ThenBy(Function(c) c.Left).Select(Function(c) c.Text))
    End Function

    Function InputBoxes(form As Demo5250.frmEmulation) As List(Of TextBox)
        Return form.frameDisplay.Controls.OfType(Of TextBox).OrderBy(Function(c) c.Top).ToList()
    End Function

    ''' <summary>
    ''' Runs action; the modal dialog it opens gets reply typed into its text box (if it has one)
    ''' and OK pressed. Returns the dialog's title and its text (the box's prefilled text or the
    ''' message), or Nothing when no dialog opened.
    ''' </summary>
    Function Answer(reply As String, action As Action) As String()
        Dim seen As String() = Nothing
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                    timer.Stop()
                    Dim box As TextBox = dialog.Controls.OfType(Of TextBox).FirstOrDefault()
                    Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    seen = {dialog.Text, If(box IsNot Nothing, box.Text, CStr(message?.GetValue(dialog)))}
                    If box IsNot Nothing Then box.Text = reply
                    dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return seen
    End Function
End Module
