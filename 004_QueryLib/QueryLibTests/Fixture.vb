' What the tests share: the host stand-in's catalog application, started once in this process; the
' RENVINIA_HOSTS setting that points both catalogue host names at it; one UI thread on which every
' test runs, with the login form shown as the program shows it (it is never closed: its Closing
' ends the process); answers for the modal dialogs; and a host of the tests' own that shows given
' screens, for the parsing rules.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

Module Fixture
    Private catalogPort As Integer
    Private marshal As Control
    Private shown As Boolean

    ''' <summary>
    ''' Runs body on the UI thread (started on first use, with the catalog host).
    ''' </summary>
    Sub OnUi(body As Action)
        If marshal Is Nothing Then
            catalogPort = PortOf(HostStub.Program.Start("catalog", 0))
            PointHosts(catalogPort)
            Dim ready As New ManualResetEvent(False)
            Dim ui As New Thread(Sub()
                                     marshal = New Control()
                                     marshal.CreateControl()
                                     ready.Set()
                                     Application.Run()
                                 End Sub) With {.IsBackground = True}
            ui.SetApartmentState(ApartmentState.STA)
            ui.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        marshal.Invoke(New MethodInvoker(Sub()
                                             Try
                                                 body()
                                             Catch e As Exception
                                                 failure = e
                                             End Try
                                         End Sub))
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Points Clemson's host name at port (the catalog host unless a test says otherwise), VCU's
    ''' at the catalog host and screens.test at the tests' own host.
    ''' </summary>
    Sub PointHosts(clemson As Integer, Optional screens As Integer = 0)
        Environment.SetEnvironmentVariable("RENVINIA_HOSTS",
            $"clemson.clemson.edu=127.0.0.1:{clemson};vcumvs.ucc.vcu.edu=127.0.0.1:{catalogPort};screens.test=127.0.0.1:{screens}")
    End Sub

    Sub RestoreHosts()
        PointHosts(catalogPort)
    End Sub

    ''' <summary>
    ''' A port on which nothing listens.
    ''' </summary>
    Function RefusingPort() As Integer
        Dim nobody As New TcpListener(IPAddress.Loopback, 0)
        nobody.Start()
        nobody.Stop()
        Return PortOf(nobody)
    End Function

    Private Function PortOf(listener As TcpListener) As Integer
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    ''' <summary>
    ''' The login form, shown as Sub Main shows it (the first time it is asked for).
    ''' </summary>
    Function LoginForm() As frmLogin
        Dim form = frmLogin.DefInstance
        If Not shown Then
            form.Show()
            Application.DoEvents()
            shown = True
        End If
        Return form
    End Function

    ''' <summary>
    ''' Chooses the site and presses Log In; on success the query form shows and is brought to the
    ''' front. Returns what the dialogs said.
    ''' </summary>
    Function LogInTo(site As RadioButton) As List(Of String)
        site.Checked = True
        Dim said = Answering(AddressOf LoginForm.cmdEnter.PerformClick)
        If frmQuery.DefInstance.Visible Then Activate(frmQuery.DefInstance)
        Return said
    End Function

    ''' <summary>
    ''' Mono raises Activated only through a window manager, which Xvfb has none of: this raises
    ''' it as a desktop does when the form comes to the front.
    ''' </summary>
    Sub Activate(form As Form)
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Quit Search, when the query form is up: back to the login form with the session closed.
    ''' </summary>
    Sub QuitSearch()
        If frmQuery.DefInstance.Visible Then frmQuery.DefInstance.cmdQuit.PerformClick()
        If LoginForm.Telnet.IsConnected() Then LoginForm.Telnet.Disconnect()
    End Sub

    Function Search(words As String) As List(Of String)
        frmQuery.DefInstance.txtWords.Text = words
        Return Answering(AddressOf frmQuery.DefInstance.cmdBegin.PerformClick)
    End Function

    ''' <summary>
    ''' Double-clicks the list's entry at index.
    ''' </summary>
    Function DoubleClick(index As Integer) As List(Of String)
        Dim list = frmQuery.DefInstance.ListResult
        list.SelectedIndex = index
        Return Answering(Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty}))
    End Function

    Function Items(list As ListBox) As List(Of String)
        Return list.Items.Cast(Of Object).Select(Function(item) list.GetItemText(item)).ToList()
    End Function

    ''' <summary>
    ''' The lines of the trace window.
    ''' </summary>
    Function TraceLines() As List(Of String)
        Return Items(TraceWindow().Controls.OfType(Of ListBox).Single())
    End Function

    Function TraceWindow() As Form
        Return CType(LoginForm.Trace.GetOcx(), ControlStubs.RenviniaXTrace).Window
    End Function

    ''' <summary>
    ''' Runs action; each modal dialog it opens is answered: a message box with OK, the details
    ''' window with Close Window. Returns what each said (the details window says "Details").
    ''' </summary>
    Function Answering(action As Action) As List(Of String)
        Dim said As New List(Of String)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                    If TypeOf dialog Is frmDetails Then
                        said.Add(dialog.Text)
                        CType(dialog, frmDetails).cmdClose.PerformClick()
                    Else
                        said.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
                        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    ''' <summary>
    ''' Calls a private method of the form; ByRef arguments come back in args.
    ''' </summary>
    Function CallPrivate(form As Object, name As String, ParamArray args As Object()) As Object
        Return form.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Function

    Function FieldOf(form As Object, name As String) As FieldInfo
        Return form.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    Function Field(row As Integer, col As Integer, text As String, Optional flags As String = "-", Optional len As Integer = 0) As String
        Return $"FIELD {row} {col} {If(len > 0, len, Math.Max(text.Length, 1))} {flags} 0 {text}"
    End Function

    ''' <summary>
    ''' A 24 x 80 screen with the cursor in the command field at row 24 column 16.
    ''' </summary>
    Function Screen(ParamArray fields As String()) As String
        Return "SCREEN 24 80 24 16" & vbLf & String.Join(vbLf, fields) & vbLf & Field(24, 16, "", "E", 65) & vbLf & "END" & vbLf
    End Function

    ''' <summary>
    ''' Connects the login form's session to a host of the tests' own that shows screens in turn,
    ''' the next one for each AID.
    ''' </summary>
    Sub ShowScreens(ParamArray screens As String())
        PointHosts(catalogPort, ScreenHost(screens))
        LoginForm.Telnet.Host = "screens.test"
        LoginForm.Telnet.Connect()
        RestoreHosts()
    End Sub

    Function ScreenHost(screens As String()) As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim host As New Thread(
            Sub()
                Try
                    Using client = listener.AcceptTcpClient()
                        listener.Stop()
                        Dim reader As New StreamReader(client.GetStream())
                        Dim writer As New StreamWriter(client.GetStream()) With {.NewLine = vbLf, .AutoFlush = True}
                        For Each page In screens
                            writer.Write(page)
                            Dim line As String
                            Do
                                line = reader.ReadLine()
                            Loop Until line Is Nothing OrElse line = "END"
                            If line Is Nothing Then Return
                        Next
                    End Using
                Catch closed As IOException
                End Try
            End Sub) With {.IsBackground = True}
        host.Start()
        Return PortOf(listener)
    End Function
End Module
