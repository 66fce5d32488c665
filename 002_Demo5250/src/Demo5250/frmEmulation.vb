Option Strict Off
Option Explicit On 
Namespace Demo5250
Friend Class frmEmulation
	Inherits System.Windows.Forms.Form
	
	Private lblIdx As Short
	Private txtIdx As Short
	Private pwdIdx As Short
	
	Public Sub New()
		MyBase.New()
		' When DefInstance is building the form, the constructor stores itself as the default
		' instance.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' EntryPoint can be Nothing, for example when the assembly has no entry point. The
				' empty Catch then leaves the default instance unset.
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

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmEmulation
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmEmulation
		Get
			' A disposed default instance is replaced with a new form on the next access.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmEmulation()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	
    ''' <summary>
    ''' Buttons are one ButtonArray, and GetIndex returns the index given to the sender with
    ''' SetIndex.
    ''' </summary>
    Private Sub btnAidKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAidKey.Click
        Dim index As Short = btnAidKey.GetIndex(eventSender)
        Dim i As Integer
        Dim C As System.Windows.Forms.Control
        Try
            For i = 0 To frameDisplay.Controls.Count - 1
                C = frameDisplay.Controls.Item(i)
                ' And is not short-circuiting, so HostFields.Items(C.Tag) is evaluated for every
                ' control in the panel, labels included. Each one must carry a valid field index
                ' in Tag.
                If TypeOf C Is System.Windows.Forms.TextBox And Telnet.HostFields.get_Items(C.Tag).Editable Then
                    'UPGRADE_WARNING: Couldn't resolve default property of object C.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    Telnet.HostFields.get_Items(C.Tag).Data = C.Text
                End If
            Next
            ' Field data is written back above before AidKey is set, so the key goes out with the
            ' edited values. The case values are the indexes given by SetIndex in the designer, so
            ' changing a button's index changes the key it sends.
            Select Case index
                Case 0
                    Telnet.AidKey = Quadator.TNBXAID.akPF1
                Case 1
                    Telnet.AidKey = Quadator.TNBXAID.akPF2
                Case 2
                    Telnet.AidKey = Quadator.TNBXAID.akPF3
                Case 3
                    Telnet.AidKey = Quadator.TNBXAID.akPF4
                Case 4
                    Telnet.AidKey = Quadator.TNBXAID.akPF5
                Case 5
                    Telnet.AidKey = Quadator.TNBXAID.akPF6
                Case 6
                    Telnet.AidKey = Quadator.TNBXAID.akPF7
                Case 7
                    Telnet.AidKey = Quadator.TNBXAID.akPF8
                Case 8
                    Telnet.AidKey = Quadator.TNBXAID.akPF9
                Case 9
                    Telnet.AidKey = Quadator.TNBXAID.akPF10
                Case 10
                    Telnet.AidKey = Quadator.TNBXAID.akPF11
                Case 11
                    Telnet.AidKey = Quadator.TNBXAID.akPF12
                Case 12
                    Telnet.AidKey = Quadator.TNBXAID.akPF13
                Case 13
                    Telnet.AidKey = Quadator.TNBXAID.akPF14
                Case 14
                    Telnet.AidKey = Quadator.TNBXAID.akPF15
                Case 15
                    Telnet.AidKey = Quadator.TNBXAID.akPF16
                Case 16
                    Telnet.AidKey = Quadator.TNBXAID.akPF17
                Case 17
                    Telnet.AidKey = Quadator.TNBXAID.akPF18
                Case 18
                    Telnet.AidKey = Quadator.TNBXAID.akPF19
                Case 19
                    Telnet.AidKey = Quadator.TNBXAID.akPF20
                Case 20
                    Telnet.AidKey = Quadator.TNBXAID.akPF21
                Case 21
                    Telnet.AidKey = Quadator.TNBXAID.akPF22
                Case 22
                    Telnet.AidKey = Quadator.TNBXAID.akPF23
                Case 23
                    Telnet.AidKey = Quadator.TNBXAID.akPF24
                Case 24
                    Telnet.AidKey = Quadator.TNBXAID.akEnter
                Case 25
                    Telnet.AidKey = Quadator.TNBXAID.akClear
                Case 26
                    Telnet.AidKey = Quadator.TNBXAID.akPgUp
                Case 27
                    Telnet.AidKey = Quadator.TNBXAID.akPgDown
                Case 28
                    Telnet.AidKey = Quadator.TNBXAID.akPgRight
                Case 29
                    Telnet.AidKey = Quadator.TNBXAID.akHelp
                Case 30
                    Telnet.AidKey = Quadator.TNBXAID.akPrint
                Case 31
                    Telnet.AidKey = Quadator.TNBXAID.akATTN
                Case 32
                    Telnet.AidKey = Quadator.TNBXAID.akPgUp
                Case 33
                    Telnet.AidKey = Quadator.TNBXAID.akPgDown
                Case 34
                    Telnet.AidKey = Quadator.TNBXAID.akPgLeft
                Case 35
                    Telnet.AidKey = Quadator.TNBXAID.akPgRight
                Case Else
                    Telnet.AidKey = Quadator.TNBXAID.akNoOp
            End Select
        Catch ex As Exception
            ' Any failure while copying fields or sending the key ends the session.
            MsgBox(ex.Message)
            Telnet.Disconnect()
        End Try
    End Sub

    Private Sub cmdConnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConnect.Click
        ' The button is re-enabled only by the OnConnectionFail or OnDisconnect events.
        cmdConnect.Enabled = False
        With Telnet
            .Host = Me.cboHost.Text
            ' Text is the chosen list item, or what was typed in the combo.
            .ConversionTable = Me.cboCodePage.Text
            .Connect()
        End With
    End Sub

    Private Sub cmdDisconnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisconnect.Click
        With Telnet
            ' Both here and in OnDisconnect the panel is cleared, so a disconnect from either side
            ' leaves no stale fields.
            If .IsConnected Then
                Call FreePanel()
                .Disconnect()
            End If
        End With
    End Sub


    Sub FreePanel()
        'Cleanup 5250 Display Panel
        ' The field controls are disposed; the Telnet control, which sits in the panel too, stays.
        For i As Integer = Me.frameDisplay.Controls.Count - 1 To 0 Step -1
            If Me.frameDisplay.Controls(i) IsNot Telnet Then Me.frameDisplay.Controls(i).Dispose()
        Next
        Me.frameDisplay.Controls.Clear()
    End Sub

    Private Sub cmdAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbout.Click
        Telnet.AboutBox()
    End Sub

	Private Sub cmdSendKeys_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSendKeys.Click
        Dim ks As String
        ks = InputBox("Type a key sequence:", "SendKeys")
        ' InputBox returns an empty string on Cancel, so cancelling and an empty entry both send
        ' nothing.
        If ks <> "" Then
            With Telnet
                Call .SendKeys(ks)
            End With
        End If
    End Sub

	Private Sub cmdChangePos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChangePos.Click
        Dim pn As String
        ' The prompt is prefilled with the current cursor position.
        pn = InputBox("Enter a new cursor position to change to:", "Cursor Position", CStr(Telnet.EditFields.CursorPos))
        If pn <> "" Then
            ' IsNumeric also accepts decimals, which CInt rounds to even, so 12.5 becomes 12.
            ' Values outside the Integer range raise an OverflowException.
            If IsNumeric(pn) Then
                Telnet.EditFields.CursorPos = CInt(pn)
            End If
        End If
    End Sub

    ''' <summary>
    ''' cboCodePage is Sorted in the designer, so the list shows alphabetically whatever order the
    ''' items are added in. Several entries share the same number.
    ''' </summary>
    Private Sub frmEmulation_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Populate code page list. 
        ' A reference to the list box
        With Me.cboCodePage
            ' Add strings to the ListBox.
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Australia", Quadator.TNBXCP.cpAustralia))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Belgium", Quadator.TNBXCP.cpBelgium))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Canada", Quadator.TNBXCP.cpCanada))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("CzechRepublic", Quadator.TNBXCP.cpCzechRepublic))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Denmark", Quadator.TNBXCP.cpDenmark))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Finland", Quadator.TNBXCP.cpFinland))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("France", Quadator.TNBXCP.cpFrance))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Germany", Quadator.TNBXCP.cpGermany))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Greece", Quadator.TNBXCP.cpGreece))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Greece2", Quadator.TNBXCP.cpGreece2))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Italy", Quadator.TNBXCP.cpItaly))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("LatinAmerica", Quadator.TNBXCP.cpLatinAmerica))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Netherlands", Quadator.TNBXCP.cpNetherlands))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Norway", Quadator.TNBXCP.cpNorway))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Poland", Quadator.TNBXCP.cpPoland))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Portugal", Quadator.TNBXCP.cpPortugal))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Spain", Quadator.TNBXCP.cpSpain))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("Sweden", Quadator.TNBXCP.cpSweden))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("SwitzerlandFrench", Quadator.TNBXCP.cpSwitzerlandFrench))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("SwitzerlandGerman", Quadator.TNBXCP.cpSwitzerlandGerman))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("UnitedKingdom", Quadator.TNBXCP.cpUnitedKingdom))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("UnitedStates", Quadator.TNBXCP.cpUnitedStates))
            .Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("International", Quadator.TNBXCP.cpInternational))
        End With
    End Sub

    Private Sub Telnet_OnConnect(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Telnet.OnConnect
        'UPGRADE_WARNING: Event cmdConnect.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdConnect.Enabled = False
        'UPGRADE_WARNING: Event cmdDisconnect.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdDisconnect.Enabled = True
        'UPGRADE_WARNING: Event cmdSendKeys.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdSendKeys.Enabled = True
        'UPGRADE_WARNING: Event cmdChangePos.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdChangePos.Enabled = True
        ' Panel 1 shows connection and session state and panel 2 shows the lock indicator. Both
        ' are written from several Telnet events.
        With StbConnStatus
            'UPGRADE_WARNING: Couldn't resolve default property of object .Panels().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            .Panels(1).Text = "CONNECTED"
            'UPGRADE_WARNING: Couldn't resolve default property of object .Panels().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            .Panels(2).Text = ""
        End With
    End Sub

    Private Sub Telnet_OnConnectionFail(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Telnet.OnConnectionFail
        'UPGRADE_WARNING: Event cmdConnect.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdConnect.Enabled = True
        'UPGRADE_WARNING: Event cmdDisconnect.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdDisconnect.Enabled = False
        'UPGRADE_WARNING: Event cmdSendKeys.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdSendKeys.Enabled = False
        'UPGRADE_WARNING: Event cmdChangePos.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdChangePos.Enabled = False
        With StbConnStatus
            'UPGRADE_WARNING: Couldn't resolve default property of object .Panels().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            .Panels(1).Text = "CONNECTION FAILED"
            'UPGRADE_WARNING: Couldn't resolve default property of object .Panels().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            .Panels(2).Text = ""
        End With
        ' The control counters return to zero here and with each new screen.
        txtIdx = 0
        lblIdx = 0
        pwdIdx = 0
    End Sub

    Private Sub Telnet_OnDisconnect(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Telnet.OnDisconnect
        'UPGRADE_WARNING: Event cmdConnect.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdConnect.Enabled = True
        'UPGRADE_WARNING: Event cmdDisconnect.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdDisconnect.Enabled = False
        'UPGRADE_WARNING: Event cmdSendKeys.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdSendKeys.Enabled = False
        'UPGRADE_WARNING: Event cmdChangePos.Enabled may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
        cmdChangePos.Enabled = False
        FreePanel()
        With Me.StbConnStatus.Panels
            'UPGRADE_WARNING: Couldn't resolve default property of object .Item().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            .Item(1).Text = "DISCONNECTED"
        End With
    End Sub

	Private Sub Telnet_OnScreenChange(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Telnet.OnScreenChange
        Dim NewFld As Quadator.TNBXField
        Dim Fields As Quadator.TNBXFields
        Dim i As Short
        Dim NewCtrlIdx As Short
        Dim NewCtrl As System.Windows.Forms.Control
        Dim charWidth As Short
        Dim charHeight As Short

        ' Each new screen overwrites whatever lock text panel 2 held.
        StbConnStatus.Panels(2).Text = "X()"

        charWidth = 8
        charHeight = 16
        ' Controls.Clear removes every child of frameDisplay, including the Telnet control that
        ' the designer placed there; FreePanel disposes all but the Telnet control.
        Call FreePanel()
        ' The counters number the controls of this screen, so they start again with each screen.
        txtIdx = 0
        lblIdx = 0
        pwdIdx = 0
        Fields = Telnet.HostFields

        For i = 0 To Fields.Count - 1
            NewFld = Fields.get_Items(i)
            If NewFld.Editable Then
                If NewFld.Visible Then
                    txtIdx = txtIdx + 1
                    NewCtrlIdx = txtIdx
                    NewCtrl = New System.Windows.Forms.TextBox
                    ' MaxLength stops typing past the host field's length.
                    CType(NewCtrl, System.Windows.Forms.TextBox).MaxLength = NewFld.Len()
                    CType(NewCtrl, System.Windows.Forms.TextBox).BorderStyle = System.Windows.Forms.BorderStyle.None
                    With NewCtrl
                        ' Setting Parent adds the control to frameDisplay.Controls, which is the
                        ' collection FreePanel clears and btnAidKey_Click scans.
                        .Parent = Me.frameDisplay
                        .Text = NewFld.Data
                        .Visible = True
                        .Enabled = True
                    End With
                Else
                    ' An editable field that is not visible is shown as a masked box, so its data
                    ' is still sent back but not displayed.
                    pwdIdx = pwdIdx + 1
                    NewCtrlIdx = pwdIdx
                    NewCtrl = New System.Windows.Forms.TextBox
                    CType(NewCtrl, System.Windows.Forms.TextBox).MaxLength = NewFld.Len()
                    CType(NewCtrl, System.Windows.Forms.TextBox).PasswordChar = "*"c
                    CType(NewCtrl, System.Windows.Forms.TextBox).BorderStyle = System.Windows.Forms.BorderStyle.None
                    With NewCtrl
                        .Parent = Me.frameDisplay
                        .Text = NewFld.Data
                        .Visible = True
                        .Enabled = True
                    End With
                End If
                ' With AutoSize off, the TextBox keeps the fixed 16 px height set below instead of
                ' sizing itself to its font.
                CType(NewCtrl, System.Windows.Forms.TextBox).AutoSize = False
            Else
                lblIdx = lblIdx + 1
                NewCtrlIdx = lblIdx
                NewCtrl = New System.Windows.Forms.Label
                CType(NewCtrl, System.Windows.Forms.Label).AutoSize = False
                With NewCtrl
                    .Parent = Me.frameDisplay
                    .Text = NewFld.Data
                    .Visible = True
                End With
            End If

            With NewCtrl
                ' Tag holds the field's index in HostFields. btnAidKey_Click reads it back to copy
                ' edited text into the same field, so it stays valid only until the next screen
                ' change rebuilds the panel.
                .Tag = i
                .Height = charHeight
                ' Columns are 1-based and 8 px wide. Column 1 gives Left = 8 and column 10 gives 8
                ' + 72 = 80.
                .Left = 8 + charWidth * (NewFld.Col - 1)
                ' Row is multiplied by 17 px before the 1 is taken off, so row 1 lands at 8 + 17 -
                ' 1 = 24 and row 2 at 8 + 34 - 1 = 41. Rows are 17 px apart while each control is
                ' only 16 px high.
                .Top = 8 + ((charHeight + 1) * NewFld.Row - 1)
                ' Width covers the whole field, so a 10-character field is 80 px wide.
                .Width = charWidth * NewFld.Len()
            End With
            If NewFld.Reverse Then
                ' Field colors are OLE colors. In reverse image the field color becomes the
                ' background and the text is drawn white.
                NewCtrl.BackColor = System.Drawing.ColorTranslator.FromOle(NewFld.Color)
                NewCtrl.ForeColor = System.Drawing.ColorTranslator.FromOle(&HFFFFFF)
            Else
                NewCtrl.ForeColor = System.Drawing.ColorTranslator.FromOle(NewFld.Color)
            End If
            'Set focus to editable area
            If NewFld.Pos <= Fields.CursorPos And (NewFld.Pos + NewFld.Len()) > Fields.CursorPos Then
                ' Focus goes to the field holding the cursor, where Pos <= CursorPos < Pos + Len.
                ' For example, Pos 100 and Len 10 match cursor positions 100 to 109.
                NewCtrl.Focus()
            End If
        Next i
    End Sub


	Private Sub Telnet_OnSessionState(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Telnet.OnSessionState
        Dim StateText As String
        Select Case Telnet.SessionState
            Case Quadator.TNBXSS.ssNoSession
                StateText = "DISCONNECTED"
            Case Quadator.TNBXSS.ssSscpLu
                StateText = "SSCP-LU"
            Case Quadator.TNBXSS.ssLuLu
                StateText = "LU-LU"
            ' Session states not listed here blank the panel.
            Case Else
                StateText = ""
        End Select
        'UPGRADE_WARNING: Couldn't resolve default property of object StbConnStatus.Panels().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StbConnStatus.Panels(1).Text = StateText
	End Sub
	
	Private Sub Telnet_OnSystemLock(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Telnet.OnSystemLock
        'UPGRADE_WARNING: Couldn't resolve default property of object StbConnStatus.Panels().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StbConnStatus.Panels(2).Text = "X-WAIT"
	End Sub
	
	Private Sub Telnet_OnSystemUnLock(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Telnet.OnSystemUnLock
        'UPGRADE_WARNING: Couldn't resolve default property of object StbConnStatus.Panels().Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StbConnStatus.Panels(2).Text = ""
	End Sub
End Class
End Namespace
