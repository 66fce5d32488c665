Option Strict Off
Option Explicit On
Namespace Demo5250
Partial Class frmEmulation
#Region "Windows Form Designer generated code "
	Inherits System.Windows.Forms.Form
	Public ToolTip1 As System.Windows.Forms.ToolTip
	' Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    Public WithEvents StbConnStatus As AxComctlLib.AxStatusBar
    Public WithEvents cboCodePage As System.Windows.Forms.ComboBox
    Public WithEvents cmdSendKeys As System.Windows.Forms.Button
    Public WithEvents cmdAbout As System.Windows.Forms.Button
    Public WithEvents cmdDisconnect As System.Windows.Forms.Button
    Public WithEvents cmdConnect As System.Windows.Forms.Button
    Public WithEvents cboHost As System.Windows.Forms.ComboBox
    Public WithEvents lblConvTable As System.Windows.Forms.Label
    Public WithEvents lblHost As System.Windows.Forms.Label
    Public WithEvents fraCommands As System.Windows.Forms.GroupBox
    Public WithEvents _btnAidKey_35 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_34 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_33 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_32 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_31 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_30 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_29 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_28 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_27 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_26 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_25 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_23 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_22 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_21 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_20 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_19 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_18 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_17 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_16 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_15 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_14 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_13 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_12 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_11 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_10 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_9 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_8 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_7 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_6 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_5 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_4 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_3 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_2 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_1 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_24 As System.Windows.Forms.Button
    Public WithEvents _btnAidKey_0 As System.Windows.Forms.Button
    Public WithEvents fraAidKeys As System.Windows.Forms.GroupBox
    Public WithEvents Telnet As AxQuadator.AxRENVINIA5250X
    Public WithEvents frameDisplay As System.Windows.Forms.Panel
    Public WithEvents _lblCtrl_0 As System.Windows.Forms.Label
    Public WithEvents btnAidKey As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents lblCtrl As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtCtrl As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents cmdChangePos As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEmulation))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdSendKeys = New System.Windows.Forms.Button
        Me.cmdAbout = New System.Windows.Forms.Button
        Me.cmdDisconnect = New System.Windows.Forms.Button
        Me.cmdConnect = New System.Windows.Forms.Button
        Me.cmdChangePos = New System.Windows.Forms.Button
        Me.StbConnStatus = New AxComctlLib.AxStatusBar
        Me.fraCommands = New System.Windows.Forms.GroupBox
        Me.cboCodePage = New System.Windows.Forms.ComboBox
        Me.cboHost = New System.Windows.Forms.ComboBox
        Me.lblConvTable = New System.Windows.Forms.Label
        Me.lblHost = New System.Windows.Forms.Label
        Me.fraAidKeys = New System.Windows.Forms.GroupBox
        Me._btnAidKey_35 = New System.Windows.Forms.Button
        Me._btnAidKey_34 = New System.Windows.Forms.Button
        Me._btnAidKey_33 = New System.Windows.Forms.Button
        Me._btnAidKey_32 = New System.Windows.Forms.Button
        Me._btnAidKey_31 = New System.Windows.Forms.Button
        Me._btnAidKey_30 = New System.Windows.Forms.Button
        Me._btnAidKey_29 = New System.Windows.Forms.Button
        Me._btnAidKey_28 = New System.Windows.Forms.Button
        Me._btnAidKey_27 = New System.Windows.Forms.Button
        Me._btnAidKey_26 = New System.Windows.Forms.Button
        Me._btnAidKey_25 = New System.Windows.Forms.Button
        Me._btnAidKey_23 = New System.Windows.Forms.Button
        Me._btnAidKey_22 = New System.Windows.Forms.Button
        Me._btnAidKey_21 = New System.Windows.Forms.Button
        Me._btnAidKey_20 = New System.Windows.Forms.Button
        Me._btnAidKey_19 = New System.Windows.Forms.Button
        Me._btnAidKey_18 = New System.Windows.Forms.Button
        Me._btnAidKey_17 = New System.Windows.Forms.Button
        Me._btnAidKey_16 = New System.Windows.Forms.Button
        Me._btnAidKey_15 = New System.Windows.Forms.Button
        Me._btnAidKey_14 = New System.Windows.Forms.Button
        Me._btnAidKey_13 = New System.Windows.Forms.Button
        Me._btnAidKey_12 = New System.Windows.Forms.Button
        Me._btnAidKey_11 = New System.Windows.Forms.Button
        Me._btnAidKey_10 = New System.Windows.Forms.Button
        Me._btnAidKey_9 = New System.Windows.Forms.Button
        Me._btnAidKey_8 = New System.Windows.Forms.Button
        Me._btnAidKey_7 = New System.Windows.Forms.Button
        Me._btnAidKey_6 = New System.Windows.Forms.Button
        Me._btnAidKey_5 = New System.Windows.Forms.Button
        Me._btnAidKey_4 = New System.Windows.Forms.Button
        Me._btnAidKey_3 = New System.Windows.Forms.Button
        Me._btnAidKey_2 = New System.Windows.Forms.Button
        Me._btnAidKey_1 = New System.Windows.Forms.Button
        Me._btnAidKey_24 = New System.Windows.Forms.Button
        Me._btnAidKey_0 = New System.Windows.Forms.Button
        Me.frameDisplay = New System.Windows.Forms.Panel
        Me.Telnet = New AxQuadator.AxRENVINIA5250X
        Me._lblCtrl_0 = New System.Windows.Forms.Label
        Me.btnAidKey = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblCtrl = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtCtrl = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        CType(Me.StbConnStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCommands.SuspendLayout()
        Me.fraAidKeys.SuspendLayout()
        Me.frameDisplay.SuspendLayout()
        CType(Me.Telnet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAidKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSendKeys
        '
        Me.cmdSendKeys.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSendKeys.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSendKeys.Enabled = False
        Me.cmdSendKeys.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSendKeys.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSendKeys.Image = CType(resources.GetObject("cmdSendKeys.Image"), System.Drawing.Image)
        Me.cmdSendKeys.Location = New System.Drawing.Point(472, 16)
        Me.cmdSendKeys.Name = "cmdSendKeys"
        Me.cmdSendKeys.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSendKeys.Size = New System.Drawing.Size(25, 21)
        Me.cmdSendKeys.TabIndex = 47
        Me.cmdSendKeys.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSendKeys, "Send keys sequence to the host")
        '
        'cmdAbout
        '
        Me.cmdAbout.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAbout.Enabled = True
        Me.cmdAbout.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbout.Location = New System.Drawing.Point(408, 16)
        Me.cmdAbout.Name = "cmdAbout"
        Me.cmdAbout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAbout.Size = New System.Drawing.Size(49, 21)
        Me.cmdAbout.TabIndex = 44
        Me.cmdAbout.Text = "About"
        Me.ToolTip1.SetToolTip(Me.cmdAbout, "Show about box")
        '
        'cmdDisconnect
        '
        Me.cmdDisconnect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDisconnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDisconnect.Enabled = False
        Me.cmdDisconnect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisconnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisconnect.Location = New System.Drawing.Point(328, 16)
        Me.cmdDisconnect.Name = "cmdDisconnect"
        Me.cmdDisconnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDisconnect.Size = New System.Drawing.Size(72, 21)
        Me.cmdDisconnect.TabIndex = 4
        Me.cmdDisconnect.Text = "Disconnect"
        Me.ToolTip1.SetToolTip(Me.cmdDisconnect, "Disconnect from the host")
        '
        'cmdConnect
        '
        Me.cmdConnect.BackColor = System.Drawing.SystemColors.Control
        Me.cmdConnect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdConnect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdConnect.Location = New System.Drawing.Point(264, 16)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdConnect.Size = New System.Drawing.Size(57, 21)
        Me.cmdConnect.TabIndex = 3
        Me.cmdConnect.Text = "Connect"
        Me.ToolTip1.SetToolTip(Me.cmdConnect, "Connect to a host")
        '
        'cmdChangePos
        '
        Me.cmdChangePos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChangePos.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangePos.Enabled = False
        Me.cmdChangePos.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChangePos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChangePos.Image = CType(resources.GetObject("cmdChangePos.Image"), System.Drawing.Image)
        Me.cmdChangePos.Location = New System.Drawing.Point(504, 16)
        Me.cmdChangePos.Name = "cmdChangePos"
        Me.cmdChangePos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangePos.Size = New System.Drawing.Size(25, 21)
        Me.cmdChangePos.TabIndex = 48
        Me.cmdChangePos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdChangePos, "Change the cursor position")
        '
        'StbConnStatus
        '
        Me.StbConnStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StbConnStatus.Location = New System.Drawing.Point(0, 482)
        Me.StbConnStatus.Name = "StbConnStatus"
        Me.StbConnStatus.OcxState = CType(resources.GetObject("StbConnStatus.OcxState"), System.Windows.Forms.AxHost.State)
        Me.StbConnStatus.Size = New System.Drawing.Size(762, 19)
        Me.StbConnStatus.TabIndex = 43
        '
        'fraCommands
        '
        Me.fraCommands.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraCommands.BackColor = System.Drawing.SystemColors.Control
        Me.fraCommands.Controls.Add(Me.cboCodePage)
        Me.fraCommands.Controls.Add(Me.cmdChangePos)
        Me.fraCommands.Controls.Add(Me.cmdSendKeys)
        Me.fraCommands.Controls.Add(Me.cmdAbout)
        Me.fraCommands.Controls.Add(Me.cmdDisconnect)
        Me.fraCommands.Controls.Add(Me.cmdConnect)
        Me.fraCommands.Controls.Add(Me.cboHost)
        Me.fraCommands.Controls.Add(Me.lblConvTable)
        Me.fraCommands.Controls.Add(Me.lblHost)
        Me.fraCommands.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCommands.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCommands.Location = New System.Drawing.Point(0, -1)
        Me.fraCommands.Name = "fraCommands"
        Me.fraCommands.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCommands.Size = New System.Drawing.Size(761, 49)
        Me.fraCommands.TabIndex = 0
        Me.fraCommands.TabStop = False
        '
        'cboCodePage
        '
        Me.cboCodePage.BackColor = System.Drawing.SystemColors.Window
        Me.cboCodePage.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCodePage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCodePage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCodePage.Location = New System.Drawing.Point(624, 16)
        Me.cboCodePage.Name = "cboCodePage"
        Me.cboCodePage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCodePage.Size = New System.Drawing.Size(129, 22)
        Me.cboCodePage.Sorted = True
        Me.cboCodePage.TabIndex = 49
        Me.cboCodePage.Text = "Default"
        '
        'cboHost
        '
        Me.cboHost.BackColor = System.Drawing.Color.White
        Me.cboHost.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboHost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboHost.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboHost.Items.AddRange(New Object() {"tn5250.server.com"})
        Me.cboHost.Location = New System.Drawing.Point(40, 16)
        Me.cboHost.Name = "cboHost"
        Me.cboHost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHost.Size = New System.Drawing.Size(217, 21)
        Me.cboHost.TabIndex = 2
        '
        'lblConvTable
        '
        Me.lblConvTable.BackColor = System.Drawing.SystemColors.Control
        Me.lblConvTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConvTable.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConvTable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConvTable.Location = New System.Drawing.Point(536, 24)
        Me.lblConvTable.Name = "lblConvTable"
        Me.lblConvTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConvTable.Size = New System.Drawing.Size(89, 17)
        Me.lblConvTable.TabIndex = 50
        Me.lblConvTable.Text = "Conversion table"
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.BackColor = System.Drawing.SystemColors.Control
        Me.lblHost.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHost.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHost.Location = New System.Drawing.Point(8, 24)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHost.Size = New System.Drawing.Size(27, 16)
        Me.lblHost.TabIndex = 1
        Me.lblHost.Text = "Host"
        '
        'fraAidKeys
        '
        Me.fraAidKeys.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraAidKeys.BackColor = System.Drawing.SystemColors.Control
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_35)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_34)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_33)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_32)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_31)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_30)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_29)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_28)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_27)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_26)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_25)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_23)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_22)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_21)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_20)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_19)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_18)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_17)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_16)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_15)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_14)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_13)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_12)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_11)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_10)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_9)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_8)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_7)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_6)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_5)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_4)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_3)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_2)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_1)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_24)
        Me.fraAidKeys.Controls.Add(Me._btnAidKey_0)
        Me.fraAidKeys.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAidKeys.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAidKeys.Location = New System.Drawing.Point(648, 40)
        Me.fraAidKeys.Name = "fraAidKeys"
        Me.fraAidKeys.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAidKeys.Size = New System.Drawing.Size(112, 440)
        Me.fraAidKeys.TabIndex = 5
        Me.fraAidKeys.TabStop = False
        '
        '_btnAidKey_35
        '
        Me._btnAidKey_35.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_35.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_35, CType(35, Short))
        Me._btnAidKey_35.Location = New System.Drawing.Point(72, 315)
        Me._btnAidKey_35.Name = "_btnAidKey_35"
        Me._btnAidKey_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_35.Size = New System.Drawing.Size(24, 24)
        Me._btnAidKey_35.TabIndex = 40
        Me._btnAidKey_35.Text = "R"
        '
        '_btnAidKey_34
        '
        Me._btnAidKey_34.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_34.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_34, CType(34, Short))
        Me._btnAidKey_34.Location = New System.Drawing.Point(24, 315)
        Me._btnAidKey_34.Name = "_btnAidKey_34"
        Me._btnAidKey_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_34.Size = New System.Drawing.Size(24, 24)
        Me._btnAidKey_34.TabIndex = 39
        Me._btnAidKey_34.Text = "L"
        '
        '_btnAidKey_33
        '
        Me._btnAidKey_33.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_33.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_33, CType(33, Short))
        Me._btnAidKey_33.Location = New System.Drawing.Point(48, 328)
        Me._btnAidKey_33.Name = "_btnAidKey_33"
        Me._btnAidKey_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_33.Size = New System.Drawing.Size(24, 24)
        Me._btnAidKey_33.TabIndex = 38
        Me._btnAidKey_33.Text = "D"
        '
        '_btnAidKey_32
        '
        Me._btnAidKey_32.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_32.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_32, CType(32, Short))
        Me._btnAidKey_32.Location = New System.Drawing.Point(48, 304)
        Me._btnAidKey_32.Name = "_btnAidKey_32"
        Me._btnAidKey_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_32.Size = New System.Drawing.Size(24, 24)
        Me._btnAidKey_32.TabIndex = 37
        Me._btnAidKey_32.Text = "U"
        '
        '_btnAidKey_31
        '
        Me._btnAidKey_31.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_31.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnAidKey_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_31, CType(31, Short))
        Me._btnAidKey_31.Location = New System.Drawing.Point(72, 240)
        Me._btnAidKey_31.Name = "_btnAidKey_31"
        Me._btnAidKey_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_31.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_31.TabIndex = 35
        Me._btnAidKey_31.Text = "HLP"
        '
        '_btnAidKey_30
        '
        Me._btnAidKey_30.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_30, CType(30, Short))
        Me._btnAidKey_30.Location = New System.Drawing.Point(40, 240)
        Me._btnAidKey_30.Name = "_btnAidKey_30"
        Me._btnAidKey_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_30.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_30.TabIndex = 34
        Me._btnAidKey_30.Text = "PR"
        '
        '_btnAidKey_29
        '
        Me._btnAidKey_29.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_29, CType(29, Short))
        Me._btnAidKey_29.Location = New System.Drawing.Point(8, 240)
        Me._btnAidKey_29.Name = "_btnAidKey_29"
        Me._btnAidKey_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_29.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_29.TabIndex = 33
        Me._btnAidKey_29.Text = "AT"
        '
        '_btnAidKey_28
        '
        Me._btnAidKey_28.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_28, CType(28, Short))
        Me._btnAidKey_28.Location = New System.Drawing.Point(72, 216)
        Me._btnAidKey_28.Name = "_btnAidKey_28"
        Me._btnAidKey_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_28.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_28.TabIndex = 32
        Me._btnAidKey_28.Text = "A3"
        '
        '_btnAidKey_27
        '
        Me._btnAidKey_27.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_27, CType(27, Short))
        Me._btnAidKey_27.Location = New System.Drawing.Point(40, 216)
        Me._btnAidKey_27.Name = "_btnAidKey_27"
        Me._btnAidKey_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_27.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_27.TabIndex = 31
        Me._btnAidKey_27.Text = "A2"
        '
        '_btnAidKey_26
        '
        Me._btnAidKey_26.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_26, CType(26, Short))
        Me._btnAidKey_26.Location = New System.Drawing.Point(8, 216)
        Me._btnAidKey_26.Name = "_btnAidKey_26"
        Me._btnAidKey_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_26.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_26.TabIndex = 30
        Me._btnAidKey_26.Text = "A1"
        '
        '_btnAidKey_25
        '
        Me._btnAidKey_25.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnAidKey_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_25, CType(25, Short))
        Me._btnAidKey_25.Location = New System.Drawing.Point(24, 272)
        Me._btnAidKey_25.Name = "_btnAidKey_25"
        Me._btnAidKey_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_25.Size = New System.Drawing.Size(71, 24)
        Me._btnAidKey_25.TabIndex = 36
        Me._btnAidKey_25.Text = "Clear"
        '
        '_btnAidKey_23
        '
        Me._btnAidKey_23.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnAidKey_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_23, CType(23, Short))
        Me._btnAidKey_23.Location = New System.Drawing.Point(72, 184)
        Me._btnAidKey_23.Name = "_btnAidKey_23"
        Me._btnAidKey_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_23.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_23.TabIndex = 29
        Me._btnAidKey_23.Text = "F24"
        '
        '_btnAidKey_22
        '
        Me._btnAidKey_22.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_22, CType(22, Short))
        Me._btnAidKey_22.Location = New System.Drawing.Point(40, 184)
        Me._btnAidKey_22.Name = "_btnAidKey_22"
        Me._btnAidKey_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_22.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_22.TabIndex = 28
        Me._btnAidKey_22.Text = "F23"
        '
        '_btnAidKey_21
        '
        Me._btnAidKey_21.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_21, CType(21, Short))
        Me._btnAidKey_21.Location = New System.Drawing.Point(8, 184)
        Me._btnAidKey_21.Name = "_btnAidKey_21"
        Me._btnAidKey_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_21.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_21.TabIndex = 27
        Me._btnAidKey_21.Text = "F22"
        '
        '_btnAidKey_20
        '
        Me._btnAidKey_20.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_20, CType(20, Short))
        Me._btnAidKey_20.Location = New System.Drawing.Point(72, 160)
        Me._btnAidKey_20.Name = "_btnAidKey_20"
        Me._btnAidKey_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_20.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_20.TabIndex = 26
        Me._btnAidKey_20.Text = "F21"
        '
        '_btnAidKey_19
        '
        Me._btnAidKey_19.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_19, CType(19, Short))
        Me._btnAidKey_19.Location = New System.Drawing.Point(40, 160)
        Me._btnAidKey_19.Name = "_btnAidKey_19"
        Me._btnAidKey_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_19.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_19.TabIndex = 25
        Me._btnAidKey_19.Text = "F20"
        '
        '_btnAidKey_18
        '
        Me._btnAidKey_18.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_18, CType(18, Short))
        Me._btnAidKey_18.Location = New System.Drawing.Point(8, 160)
        Me._btnAidKey_18.Name = "_btnAidKey_18"
        Me._btnAidKey_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_18.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_18.TabIndex = 24
        Me._btnAidKey_18.Text = "F19"
        '
        '_btnAidKey_17
        '
        Me._btnAidKey_17.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_17, CType(17, Short))
        Me._btnAidKey_17.Location = New System.Drawing.Point(72, 136)
        Me._btnAidKey_17.Name = "_btnAidKey_17"
        Me._btnAidKey_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_17.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_17.TabIndex = 23
        Me._btnAidKey_17.Text = "F18"
        '
        '_btnAidKey_16
        '
        Me._btnAidKey_16.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_16, CType(16, Short))
        Me._btnAidKey_16.Location = New System.Drawing.Point(40, 136)
        Me._btnAidKey_16.Name = "_btnAidKey_16"
        Me._btnAidKey_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_16.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_16.TabIndex = 22
        Me._btnAidKey_16.Text = "F17"
        '
        '_btnAidKey_15
        '
        Me._btnAidKey_15.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_15, CType(15, Short))
        Me._btnAidKey_15.Location = New System.Drawing.Point(8, 136)
        Me._btnAidKey_15.Name = "_btnAidKey_15"
        Me._btnAidKey_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_15.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_15.TabIndex = 21
        Me._btnAidKey_15.Text = "F16"
        '
        '_btnAidKey_14
        '
        Me._btnAidKey_14.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_14, CType(14, Short))
        Me._btnAidKey_14.Location = New System.Drawing.Point(72, 112)
        Me._btnAidKey_14.Name = "_btnAidKey_14"
        Me._btnAidKey_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_14.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_14.TabIndex = 20
        Me._btnAidKey_14.Text = "F15"
        '
        '_btnAidKey_13
        '
        Me._btnAidKey_13.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_13, CType(13, Short))
        Me._btnAidKey_13.Location = New System.Drawing.Point(40, 112)
        Me._btnAidKey_13.Name = "_btnAidKey_13"
        Me._btnAidKey_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_13.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_13.TabIndex = 19
        Me._btnAidKey_13.Text = "F14"
        '
        '_btnAidKey_12
        '
        Me._btnAidKey_12.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_12, CType(12, Short))
        Me._btnAidKey_12.Location = New System.Drawing.Point(8, 112)
        Me._btnAidKey_12.Name = "_btnAidKey_12"
        Me._btnAidKey_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_12.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_12.TabIndex = 18
        Me._btnAidKey_12.Text = "F13"
        '
        '_btnAidKey_11
        '
        Me._btnAidKey_11.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_11, CType(11, Short))
        Me._btnAidKey_11.Location = New System.Drawing.Point(72, 88)
        Me._btnAidKey_11.Name = "_btnAidKey_11"
        Me._btnAidKey_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_11.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_11.TabIndex = 17
        Me._btnAidKey_11.Text = "F12"
        '
        '_btnAidKey_10
        '
        Me._btnAidKey_10.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_10, CType(10, Short))
        Me._btnAidKey_10.Location = New System.Drawing.Point(40, 88)
        Me._btnAidKey_10.Name = "_btnAidKey_10"
        Me._btnAidKey_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_10.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_10.TabIndex = 16
        Me._btnAidKey_10.Text = "F11"
        '
        '_btnAidKey_9
        '
        Me._btnAidKey_9.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_9, CType(9, Short))
        Me._btnAidKey_9.Location = New System.Drawing.Point(8, 88)
        Me._btnAidKey_9.Name = "_btnAidKey_9"
        Me._btnAidKey_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_9.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_9.TabIndex = 15
        Me._btnAidKey_9.Text = "F10"
        '
        '_btnAidKey_8
        '
        Me._btnAidKey_8.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_8, CType(8, Short))
        Me._btnAidKey_8.Location = New System.Drawing.Point(72, 64)
        Me._btnAidKey_8.Name = "_btnAidKey_8"
        Me._btnAidKey_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_8.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_8.TabIndex = 14
        Me._btnAidKey_8.Text = "F9"
        '
        '_btnAidKey_7
        '
        Me._btnAidKey_7.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_7, CType(7, Short))
        Me._btnAidKey_7.Location = New System.Drawing.Point(40, 64)
        Me._btnAidKey_7.Name = "_btnAidKey_7"
        Me._btnAidKey_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_7.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_7.TabIndex = 13
        Me._btnAidKey_7.Text = "F8"
        '
        '_btnAidKey_6
        '
        Me._btnAidKey_6.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_6, CType(6, Short))
        Me._btnAidKey_6.Location = New System.Drawing.Point(8, 64)
        Me._btnAidKey_6.Name = "_btnAidKey_6"
        Me._btnAidKey_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_6.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_6.TabIndex = 12
        Me._btnAidKey_6.Text = "F7"
        '
        '_btnAidKey_5
        '
        Me._btnAidKey_5.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_5, CType(5, Short))
        Me._btnAidKey_5.Location = New System.Drawing.Point(72, 40)
        Me._btnAidKey_5.Name = "_btnAidKey_5"
        Me._btnAidKey_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_5.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_5.TabIndex = 11
        Me._btnAidKey_5.Text = "F6"
        '
        '_btnAidKey_4
        '
        Me._btnAidKey_4.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_4, CType(4, Short))
        Me._btnAidKey_4.Location = New System.Drawing.Point(40, 40)
        Me._btnAidKey_4.Name = "_btnAidKey_4"
        Me._btnAidKey_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_4.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_4.TabIndex = 10
        Me._btnAidKey_4.Text = "F5"
        '
        '_btnAidKey_3
        '
        Me._btnAidKey_3.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_3, CType(3, Short))
        Me._btnAidKey_3.Location = New System.Drawing.Point(8, 40)
        Me._btnAidKey_3.Name = "_btnAidKey_3"
        Me._btnAidKey_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_3.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_3.TabIndex = 9
        Me._btnAidKey_3.Text = "F4"
        '
        '_btnAidKey_2
        '
        Me._btnAidKey_2.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_2, CType(2, Short))
        Me._btnAidKey_2.Location = New System.Drawing.Point(72, 16)
        Me._btnAidKey_2.Name = "_btnAidKey_2"
        Me._btnAidKey_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_2.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_2.TabIndex = 8
        Me._btnAidKey_2.Text = "F3"
        '
        '_btnAidKey_1
        '
        Me._btnAidKey_1.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_1, CType(1, Short))
        Me._btnAidKey_1.Location = New System.Drawing.Point(40, 16)
        Me._btnAidKey_1.Name = "_btnAidKey_1"
        Me._btnAidKey_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_1.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_1.TabIndex = 7
        Me._btnAidKey_1.Text = "F2"
        '
        '_btnAidKey_24
        '
        Me._btnAidKey_24.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnAidKey_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_24, CType(24, Short))
        Me._btnAidKey_24.Location = New System.Drawing.Point(24, 392)
        Me._btnAidKey_24.Name = "_btnAidKey_24"
        Me._btnAidKey_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_24.Size = New System.Drawing.Size(71, 24)
        Me._btnAidKey_24.TabIndex = 41
        Me._btnAidKey_24.Text = "Enter"
        '
        '_btnAidKey_0
        '
        Me._btnAidKey_0.BackColor = System.Drawing.SystemColors.Control
        Me._btnAidKey_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._btnAidKey_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnAidKey_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAidKey.SetIndex(Me._btnAidKey_0, CType(0, Short))
        Me._btnAidKey_0.Location = New System.Drawing.Point(8, 16)
        Me._btnAidKey_0.Name = "_btnAidKey_0"
        Me._btnAidKey_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._btnAidKey_0.Size = New System.Drawing.Size(32, 24)
        Me._btnAidKey_0.TabIndex = 6
        Me._btnAidKey_0.Text = "F1"
        '
        'frameDisplay
        '
        Me.frameDisplay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frameDisplay.BackColor = System.Drawing.SystemColors.Control
        Me.frameDisplay.Controls.Add(Me.Telnet)
        Me.frameDisplay.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameDisplay.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frameDisplay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameDisplay.Location = New System.Drawing.Point(0, 48)
        Me.frameDisplay.Name = "frameDisplay"
        Me.frameDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameDisplay.Size = New System.Drawing.Size(648, 432)
        Me.frameDisplay.TabIndex = 42
        '
        'Telnet
        '
        Me.Telnet.ContainingControl = Me
        Me.Telnet.Enabled = True
        Me.Telnet.Location = New System.Drawing.Point(32, 96)
        Me.Telnet.Name = "Telnet"
        Me.Telnet.OcxState = CType(resources.GetObject("Telnet.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Telnet.Size = New System.Drawing.Size(25, 25)
        Me.Telnet.TabIndex = 0
        '
        '_lblCtrl_0
        '
        Me._lblCtrl_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblCtrl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblCtrl_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCtrl_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCtrl.SetIndex(Me._lblCtrl_0, CType(0, Short))
        Me._lblCtrl_0.Location = New System.Drawing.Point(0, 0)
        Me._lblCtrl_0.Name = "_lblCtrl_0"
        Me._lblCtrl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblCtrl_0.Size = New System.Drawing.Size(89, 25)
        Me._lblCtrl_0.TabIndex = 46
        Me._lblCtrl_0.Text = "lblCtrl"
        Me._lblCtrl_0.Visible = False
        '
        'frmEmulation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(762, 501)
        Me.Controls.Add(Me.StbConnStatus)
        Me.Controls.Add(Me.fraCommands)
        Me.Controls.Add(Me.fraAidKeys)
        Me.Controls.Add(Me.frameDisplay)
        Me.Controls.Add(Me._lblCtrl_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.Name = "frmEmulation"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TN5250 Emulation"
        CType(Me.StbConnStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCommands.ResumeLayout(False)
        Me.fraAidKeys.ResumeLayout(False)
        Me.frameDisplay.ResumeLayout(False)
        CType(Me.Telnet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAidKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCtrl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCtrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
End Namespace
