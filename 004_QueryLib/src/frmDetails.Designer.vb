Partial Class frmDetails
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDetails))
		components = New System.ComponentModel.Container()
		
		ToolTip1 = New System.Windows.Forms.ToolTip(components)
		ToolTip1.Active = True
		txtLocation = New System.Windows.Forms.TextBox
		txtDetails = New System.Windows.Forms.TextBox
		Picture1 = New System.Windows.Forms.Panel
		cmdClose = New System.Windows.Forms.Button
		BackColor = System.Drawing.Color.FromARGB(192, 255, 192)
		FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Text = "Details"
		ClientSize = New System.Drawing.Size(613, 373)
		Location = New System.Drawing.Point(3, 22)
		MaximizeBox = False
		MinimizeBox = False
		StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		ControlBox = True
		Enabled = True
		KeyPreview = False
		Cursor = System.Windows.Forms.Cursors.Default
		RightToLeft = System.Windows.Forms.RightToLeft.No
		ShowInTaskbar = True
		HelpButton = False
		WindowState = System.Windows.Forms.FormWindowState.Normal
		Name = "frmDetails"
		txtLocation.AutoSize = False
		txtLocation.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		txtLocation.Size = New System.Drawing.Size(609, 89)
		txtLocation.Location = New System.Drawing.Point(0, 224)
		txtLocation.Multiline = True
		txtLocation.ScrollBars = System.Windows.Forms.ScrollBars.Both
		txtLocation.WordWrap = False
		txtLocation.TabIndex = 3
		txtLocation.AcceptsReturn = True
		txtLocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		txtLocation.BackColor = System.Drawing.SystemColors.Window
		txtLocation.CausesValidation = True
		txtLocation.Enabled = True
		txtLocation.ForeColor = System.Drawing.SystemColors.WindowText
		txtLocation.HideSelection = True
		txtLocation.ReadOnly = False
		txtLocation.Maxlength = 0
		txtLocation.Cursor = System.Windows.Forms.Cursors.IBeam
		txtLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtLocation.TabStop = True
		txtLocation.Visible = True
		txtLocation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		txtLocation.Name = "txtLocation"
		txtDetails.AutoSize = False
		txtDetails.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		txtDetails.Size = New System.Drawing.Size(609, 217)
		txtDetails.Location = New System.Drawing.Point(0, 0)
		txtDetails.Multiline = True
		txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
		txtDetails.WordWrap = False
		txtDetails.TabIndex = 2
		txtDetails.AcceptsReturn = True
		txtDetails.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		txtDetails.BackColor = System.Drawing.SystemColors.Window
		txtDetails.CausesValidation = True
		txtDetails.Enabled = True
		txtDetails.ForeColor = System.Drawing.SystemColors.WindowText
		txtDetails.HideSelection = True
		txtDetails.ReadOnly = False
		txtDetails.Maxlength = 0
		txtDetails.Cursor = System.Windows.Forms.Cursors.IBeam
		txtDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtDetails.TabStop = True
		txtDetails.Visible = True
		txtDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		txtDetails.Name = "txtDetails"
		Picture1.Dock = System.Windows.Forms.DockStyle.Bottom
		Picture1.BackColor = System.Drawing.Color.FromARGB(192, 255, 192)
		Picture1.Size = New System.Drawing.Size(613, 57)
		Picture1.Location = New System.Drawing.Point(0, 316)
		Picture1.TabIndex = 0
		Picture1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Picture1.CausesValidation = True
		Picture1.Enabled = True
		Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Picture1.TabStop = True
		Picture1.Visible = True
		Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Picture1.Name = "Picture1"
		cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		cmdClose.Text = "Close Window"
		cmdClose.Size = New System.Drawing.Size(185, 33)
		cmdClose.Location = New System.Drawing.Point(214, 8)
		cmdClose.TabIndex = 1
		cmdClose.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		cmdClose.BackColor = System.Drawing.SystemColors.Control
		cmdClose.CausesValidation = True
		cmdClose.Enabled = True
		cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmdClose.TabStop = True
		cmdClose.Name = "cmdClose"
		Controls.Add(txtLocation)
		Controls.Add(txtDetails)
		Controls.Add(Picture1)
		Picture1.Controls.Add(cmdClose)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtLocation As System.Windows.Forms.TextBox
	Public WithEvents txtDetails As System.Windows.Forms.TextBox
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents cmdClose As System.Windows.Forms.Button
#End Region 
End Class
