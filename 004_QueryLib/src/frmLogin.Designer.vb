Partial Class frmLogin
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Trace As AxQuadator.AxRenviniaXTrace
	Public WithEvents Telnet As AxQuadator.AxRENVINIA3270X
	Public WithEvents Sync As AxQuadator.AxRenviniaXSync
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents opVCU As System.Windows.Forms.RadioButton
	Public WithEvents opClem As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdEnter As System.Windows.Forms.Button
	Public WithEvents lblStatus As System.Windows.Forms.Label
	Public WithEvents lblTitle As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLogin))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Trace = New AxQuadator.AxRenviniaXTrace
		Me.Telnet = New AxQuadator.AxRENVINIA3270X
		Me.Sync = New AxQuadator.AxRenviniaXSync
		Me.cmdExit = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.opVCU = New System.Windows.Forms.RadioButton
		Me.opClem = New System.Windows.Forms.RadioButton
		Me.cmdEnter = New System.Windows.Forms.Button
		Me.lblStatus = New System.Windows.Forms.Label
		Me.lblTitle = New System.Windows.Forms.Label
		CType(Me.Trace, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Telnet, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Sync, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Trace
		'
		Me.Trace.Enabled = True
		Me.Trace.Location = New System.Drawing.Point(56, 160)
		Me.Trace.Name = "Trace"
		Me.Trace.OcxState = CType(resources.GetObject("Trace.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Trace.Size = New System.Drawing.Size(25, 25)
		Me.Trace.TabIndex = 0
		Me.Trace.Visible = False
		'
		'Telnet
		'
		Me.Telnet.Enabled = True
		Me.Telnet.Location = New System.Drawing.Point(32, 160)
		Me.Telnet.Name = "Telnet"
		Me.Telnet.OcxState = CType(resources.GetObject("Telnet.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Telnet.Size = New System.Drawing.Size(25, 25)
		Me.Telnet.TabIndex = 1
		'
		'Sync
		'
		Me.Sync.Enabled = True
		Me.Sync.Location = New System.Drawing.Point(8, 160)
		Me.Sync.Name = "Sync"
		Me.Sync.OcxState = CType(resources.GetObject("Sync.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Sync.Size = New System.Drawing.Size(25, 25)
		Me.Sync.TabIndex = 2
		'
		'cmdExit
		'
		Me.cmdExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(160, 120)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(105, 33)
		Me.cmdExit.TabIndex = 7
		Me.cmdExit.Text = "Exit"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Frame1.Controls.Add(Me.opVCU)
		Me.Frame1.Controls.Add(Me.opClem)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 32)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(281, 81)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		'
		'opVCU
		'
		Me.opVCU.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.opVCU.Cursor = System.Windows.Forms.Cursors.Default
		Me.opVCU.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opVCU.ForeColor = System.Drawing.Color.Black
		Me.opVCU.Location = New System.Drawing.Point(16, 40)
		Me.opVCU.Name = "opVCU"
		Me.opVCU.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.opVCU.Size = New System.Drawing.Size(256, 24)
		Me.opVCU.TabIndex = 6
		Me.opVCU.TabStop = True
		Me.opVCU.Text = "Virginia Commonwealth University"
		'
		'opClem
		'
		Me.opClem.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.opClem.Checked = True
		Me.opClem.Cursor = System.Windows.Forms.Cursors.Default
		Me.opClem.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opClem.ForeColor = System.Drawing.Color.Black
		Me.opClem.Location = New System.Drawing.Point(16, 16)
		Me.opClem.Name = "opClem"
		Me.opClem.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.opClem.Size = New System.Drawing.Size(241, 24)
		Me.opClem.TabIndex = 4
		Me.opClem.TabStop = True
		Me.opClem.Text = "Clemson University"
		'
		'cmdEnter
		'
		Me.cmdEnter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdEnter.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEnter.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdEnter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEnter.Location = New System.Drawing.Point(24, 120)
		Me.cmdEnter.Name = "cmdEnter"
		Me.cmdEnter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEnter.Size = New System.Drawing.Size(105, 33)
		Me.cmdEnter.TabIndex = 0
		Me.cmdEnter.Text = "Log In"
		'
		'lblStatus
		'
		Me.lblStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStatus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.ForeColor = System.Drawing.Color.Black
		Me.lblStatus.Location = New System.Drawing.Point(8, 160)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStatus.Size = New System.Drawing.Size(280, 17)
		Me.lblStatus.TabIndex = 2
		Me.lblStatus.Text = "Connecting to host..."
		Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblStatus.Visible = False
		'
		'lblTitle
		'
		Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.ForeColor = System.Drawing.Color.Black
		Me.lblTitle.Location = New System.Drawing.Point(8, 8)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTitle.Size = New System.Drawing.Size(281, 25)
		Me.lblTitle.TabIndex = 1
		Me.lblTitle.Text = "PUBLIC ACCESS TO"
		Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmLogin
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(299, 187)
		Me.Controls.Add(Me.Trace)
		Me.Controls.Add(Me.Telnet)
		Me.Controls.Add(Me.Sync)
		Me.Controls.Add(Me.cmdExit)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdEnter)
		Me.Controls.Add(Me.lblStatus)
		Me.Controls.Add(Me.lblTitle)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmLogin"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Libraries"
		CType(Me.Trace, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Telnet, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Sync, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
