Option Strict Off
Option Explicit On

#Region "Imports Statements"

#End Region

#Region "Class Definition"
Friend Class frmDetails
	Inherits System.Windows.Forms.Form

#Region "Methods"

	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		' Close ends the dialog: a form shown with ShowDialog is only hidden, so the shared default
		' instance survives and keeps its text (Hide would leave the other forms disabled under Mono).
		' Any instance's button closes the default one.
		DefInstance.Close()
	End Sub

#End Region

#Region "Generated Code"

	Private Shared m_vb6FormDefInstance As frmDetails
	Private Shared m_InitializingDefInstance As Boolean
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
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
		Call InitializeComponent

	End Sub
	Public Shared Property DefInstance() As frmDetails
		Get
			' A disposed default instance is replaced rather than returned.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' This flag makes the constructor register the new form as the default.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmDetails
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmDetails)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
End Class
#End Region
