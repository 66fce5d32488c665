Option Strict Off
Option Explicit On
Friend Class frmLogin
	'------------------------------------------------------------------------------
	' Definiciones
	Dim QueryForm As frmQuery
	Public ConOk As Boolean
	' Conectar con la pagina de Clemson
	'------------------------------------------------------------------------------
	Private Function ConnectClemson() As Boolean
		' Starts as False so the early exit and the Catch path both report failure.
		ConnectClemson = False
		Try
			With Telnet
				.Host = "clemson.clemson.edu"
				.Connect()
				If Not Sync.WaitForConnect(0) Then
					MsgBox("Connection with " & opClem.Text & " failed!")
					Exit Function
				End If
				Sync.WaitForScreen(0)
				Sync.WaitForUnlock(0)
				.SendAid("ENTER")
				' Wait for the selection screen before writing R10C2, so the field is set on that
				' screen.
				Sync.WaitFor("KLSVSEL1", 0)
				.EditFields.get_Items("R10C2").Data = "s"
				.SendAid("ENTER")
				Sync.WaitForUnlock(0)
				.SendAid("ENTER")
				Sync.WaitFor("Welcome to Clemson", 0)
				' True only once the welcome screen has been reached.
				ConnectClemson = True
				frmQuery.DefInstance.windowTitle = opClem.Text
			End With
		Catch e As Exception
			Telnet.Disconnect()
			MsgBox("Unexpected screen. Navegation failed!")
			Enabled = True
		End Try
	End Function
	' Conectar con la pagina de Virginia Commonwealth University
	'------------------------------------------------------------------------------
	Private Function ConnectVirginia() As Boolean
		ConnectVirginia = False
		Try
			With Telnet
				.Host = "vcumvs.ucc.vcu.edu"
				.Connect()
				If Not Sync.WaitForConnect(0) Then
					MsgBox("Connection with " & opVCU.Text & " failed!")
					Exit Function
				End If
				Sync.WaitForScreen(0)
				Sync.WaitForUnlock(0)
				.SendKeys("L@E")
				Sync.WaitFor("Press the ENTER", 0)
				Sync.SendKeys("@E@W")
				ConnectVirginia = True
				frmQuery.DefInstance.windowTitle = opVCU.Text
				frmQuery.DefInstance.Show()
			End With
		Catch e As Exception
			MsgBox(e.Message)
			Telnet.Disconnect()
			MsgBox("Unexpected screen. Navigation failed!")
		End Try
	End Function
	' Boton Log In
	'------------------------------------------------------------------------------
	Private Sub cmdEnter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnter.Click
		Try
			Cursor = System.Windows.Forms.Cursors.WaitCursor
			' Deshabilitar los controles
			cmdEnter.Enabled = False
			cmdExit.Enabled = False
			' Conectar con el Host
			If opClem.Checked Then
				ConOk = ConnectClemson() 'Conectar con Clemson University
			ElseIf opVCU.Checked Then
				ConOk = ConnectVirginia() 'Conectar con Virginia Commonwealth University
			End If
			' Mostrar Menu de Comandos
			If ConOk Then
				' Ocultar la forma y mostrar los comandos
				Me.Hide()
				' The default instance, which the connect functions titled (and VCU already shows).
				QueryForm = frmQuery.DefInstance
				' The query form reuses this Sync object, so it drives the session opened here.
				QueryForm.ConOk = ConOk
				QueryForm.Sync = Sync
				QueryForm.Activate()
				QueryForm.Show()
			Else
				cmdEnter.Enabled = True
				cmdExit.Enabled = True
			End If
		' Controlar Errores
		Catch e As Exception
			cmdEnter.Enabled = True
			cmdExit.Enabled = True
			QueryForm = Nothing
			' Drop the session so a retry starts with a new connection.
			Sync.Disconnect(0)
		End Try
		' Outside the Try, so the cursor is restored after both success and error.
		Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	' Boton Exit
	'------------------------------------------------------------------------------
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		DefInstance.Close()
	End Sub
	' Activar la forma
	'------------------------------------------------------------------------------
	Private Sub frmLogin_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		opClem.ForeColor = System.Drawing.Color.Black
		opVCU.ForeColor = System.Drawing.Color.Black
		lblStatus.Text = "Connecting to host..."
		lblStatus.Visible = False
	End Sub
	' Cargar la Forma
	'------------------------------------------------------------------------------
	Private Sub frmLogin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Traza de la conversacion
		Trace.TelnetControl = Telnet
		' Objeto que controla envio y recepcion de caracteres
		With Sync
			.TelnetControl = Telnet
			.TraceControl = Trace
			.EmptyScreenDelay = 10000
		End With
		' Mostrar el archivo de traza
		Trace.ShowTrace()
	End Sub
	' Cerrar la Aplicacion
	'------------------------------------------------------------------------------
	Private Sub frmLogin_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' End stops the whole process at once, so closing this window also closes the query form
		' and the session; the lines after it do not run.
		Dim Cancel As Short = eventArgs.Cancel
		End
		eventArgs.Cancel = Cancel
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmLogin
	Private Shared m_InitializingDefInstance As Boolean
	<System.STAThread()> _
	Public Shared Sub Main()
		System.Windows.Forms.Application.Run(New frmLogin)
	End Sub
	Public Sub New()
		MyBase.New()
		' Only the first instance is recorded; later instances leave the default unchanged.
		If m_vb6FormDefInstance Is Nothing Then
			' DefInstance is building this object itself, so it becomes the default.
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	Public Shared Property DefInstance() As frmLogin
		Get
			' A closed or disposed form is replaced by a new one on the next access.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmLogin
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmLogin)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
End Class
