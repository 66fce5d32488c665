Partial Class frmQuery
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
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdQuit As System.Windows.Forms.Button
	Public WithEvents cmdNewSearch As System.Windows.Forms.Button
	Public WithEvents cmdBegin As System.Windows.Forms.Button
	Public WithEvents txtWords As System.Windows.Forms.TextBox
	Public WithEvents _optTypeSearch_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optTypeSearch_0 As System.Windows.Forms.RadioButton
	Public WithEvents lblExplanation As System.Windows.Forms.Label
	Public WithEvents fraOpciones As System.Windows.Forms.GroupBox
	Public WithEvents ListResult As System.Windows.Forms.ListBox
	Public WithEvents lblResult As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents LblTitle As System.Windows.Forms.Label
	Public WithEvents optTypeSearch As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmQuery))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ToolTip1.Active = True
		Me.cmdQuit = New System.Windows.Forms.Button
		Me.cmdNewSearch = New System.Windows.Forms.Button
		Me.cmdBegin = New System.Windows.Forms.Button
		Me.txtWords = New System.Windows.Forms.TextBox
		Me.fraOpciones = New System.Windows.Forms.GroupBox
		Me._optTypeSearch_1 = New System.Windows.Forms.RadioButton
		Me._optTypeSearch_0 = New System.Windows.Forms.RadioButton
		Me.lblExplanation = New System.Windows.Forms.Label
		Me.ListResult = New System.Windows.Forms.ListBox
		Me.lblResult = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.LblTitle = New System.Windows.Forms.Label
		Me.optTypeSearch = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		CType(Me.optTypeSearch, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Text = "University Libraries"
		Me.ClientSize = New System.Drawing.Size(456, 437)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Icon = CType(resources.GetObject("frmQuery.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmQuery"
		Me.cmdQuit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdQuit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdQuit.Text = "Quit Search"
		Me.cmdQuit.Font = New System.Drawing.Font("Verdana", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdQuit.Size = New System.Drawing.Size(129, 25)
		Me.cmdQuit.Location = New System.Drawing.Point(320, 224)
		Me.cmdQuit.TabIndex = 8
		Me.cmdQuit.CausesValidation = True
		Me.cmdQuit.Enabled = True
		Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdQuit.TabStop = True
		Me.cmdQuit.Name = "cmdQuit"
		Me.cmdNewSearch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdNewSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdNewSearch.Text = "New Search"
		Me.cmdNewSearch.Font = New System.Drawing.Font("Verdana", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNewSearch.Size = New System.Drawing.Size(137, 25)
		Me.cmdNewSearch.Location = New System.Drawing.Point(160, 224)
		Me.cmdNewSearch.TabIndex = 7
		Me.cmdNewSearch.CausesValidation = True
		Me.cmdNewSearch.Enabled = True
		Me.cmdNewSearch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNewSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNewSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNewSearch.TabStop = True
		Me.cmdNewSearch.Name = "cmdNewSearch"
		Me.cmdBegin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdBegin.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.cmdBegin.Text = "Begin Search"
		Me.cmdBegin.Enabled = False
		Me.cmdBegin.Font = New System.Drawing.Font("Verdana", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBegin.Size = New System.Drawing.Size(129, 25)
		Me.cmdBegin.Location = New System.Drawing.Point(8, 224)
		Me.cmdBegin.TabIndex = 6
		Me.cmdBegin.CausesValidation = True
		Me.cmdBegin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBegin.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBegin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBegin.TabStop = True
		Me.cmdBegin.Name = "cmdBegin"
		Me.txtWords.AutoSize = False
		Me.txtWords.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWords.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtWords.Size = New System.Drawing.Size(441, 25)
		Me.txtWords.Location = New System.Drawing.Point(8, 192)
		Me.txtWords.TabIndex = 4
		Me.txtWords.AcceptsReturn = True
		Me.txtWords.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtWords.BackColor = System.Drawing.SystemColors.Window
		Me.txtWords.CausesValidation = True
		Me.txtWords.Enabled = True
		Me.txtWords.HideSelection = True
		Me.txtWords.ReadOnly = False
		Me.txtWords.MaxLength = 0
		Me.txtWords.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWords.Multiline = False
		Me.txtWords.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWords.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtWords.TabStop = True
		Me.txtWords.Visible = True
		Me.txtWords.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtWords.Name = "txtWords"
		Me.fraOpciones.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraOpciones.Text = "Search by"
		Me.fraOpciones.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraOpciones.ForeColor = System.Drawing.Color.Black
		Me.fraOpciones.Size = New System.Drawing.Size(441, 113)
		Me.fraOpciones.Location = New System.Drawing.Point(8, 48)
		Me.fraOpciones.TabIndex = 1
		Me.fraOpciones.Enabled = True
		Me.fraOpciones.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraOpciones.Visible = True
		Me.fraOpciones.Name = "fraOpciones"
		Me._optTypeSearch_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optTypeSearch_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._optTypeSearch_1.Text = "Title"
		Me._optTypeSearch_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTypeSearch_1.ForeColor = System.Drawing.Color.Black
		Me._optTypeSearch_1.Size = New System.Drawing.Size(57, 24)
		Me._optTypeSearch_1.Location = New System.Drawing.Point(104, 16)
		Me._optTypeSearch_1.TabIndex = 3
		Me._optTypeSearch_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optTypeSearch_1.CausesValidation = True
		Me._optTypeSearch_1.Enabled = True
		Me._optTypeSearch_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTypeSearch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTypeSearch_1.Appearance = System.Windows.Forms.Appearance.Normal
		Me._optTypeSearch_1.TabStop = True
		Me._optTypeSearch_1.Checked = False
		Me._optTypeSearch_1.Visible = True
		Me._optTypeSearch_1.Name = "_optTypeSearch_1"
		Me._optTypeSearch_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optTypeSearch_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._optTypeSearch_0.Text = "Author"
		Me._optTypeSearch_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optTypeSearch_0.ForeColor = System.Drawing.Color.Black
		Me._optTypeSearch_0.Size = New System.Drawing.Size(73, 18)
		Me._optTypeSearch_0.Location = New System.Drawing.Point(16, 20)
		Me._optTypeSearch_0.TabIndex = 2
		Me._optTypeSearch_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optTypeSearch_0.CausesValidation = True
		Me._optTypeSearch_0.Enabled = True
		Me._optTypeSearch_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optTypeSearch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optTypeSearch_0.Appearance = System.Windows.Forms.Appearance.Normal
		Me._optTypeSearch_0.TabStop = True
		Me._optTypeSearch_0.Checked = False
		Me._optTypeSearch_0.Visible = True
		Me._optTypeSearch_0.Name = "_optTypeSearch_0"
		Me.lblExplanation.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.lblExplanation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblExplanation.ForeColor = System.Drawing.Color.Black
		Me.lblExplanation.Size = New System.Drawing.Size(424, 65)
		Me.lblExplanation.Location = New System.Drawing.Point(8, 40)
		Me.lblExplanation.TabIndex = 11
		Me.lblExplanation.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblExplanation.Enabled = True
		Me.lblExplanation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblExplanation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblExplanation.UseMnemonic = True
		Me.lblExplanation.Visible = True
		Me.lblExplanation.AutoSize = False
		Me.lblExplanation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblExplanation.Name = "lblExplanation"
		Me.ListResult.Font = New System.Drawing.Font("Verdana", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ListResult.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.ListResult.Size = New System.Drawing.Size(441, 147)
		Me.ListResult.Location = New System.Drawing.Point(8, 288)
		Me.ListResult.TabIndex = 9
		Me.ListResult.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ListResult.BackColor = System.Drawing.SystemColors.Window
		Me.ListResult.CausesValidation = True
		Me.ListResult.Enabled = True
		Me.ListResult.IntegralHeight = True
		Me.ListResult.Cursor = System.Windows.Forms.Cursors.Default
		Me.ListResult.SelectionMode = System.Windows.Forms.SelectionMode.One
		Me.ListResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ListResult.Sorted = False
		Me.ListResult.TabStop = True
		Me.ListResult.Visible = True
		Me.ListResult.MultiColumn = False
		Me.ListResult.Name = "ListResult"
		Me.lblResult.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblResult.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblResult.ForeColor = System.Drawing.Color.Black
		Me.lblResult.Size = New System.Drawing.Size(441, 25)
		Me.lblResult.Location = New System.Drawing.Point(8, 264)
		Me.lblResult.TabIndex = 10
		Me.lblResult.Enabled = True
		Me.lblResult.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblResult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblResult.UseMnemonic = True
		Me.lblResult.Visible = True
		Me.lblResult.AutoSize = False
		Me.lblResult.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblResult.Name = "lblResult"
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.Text = "Enter your search. Type the words in upper or lower case."
		Me.Label2.Font = New System.Drawing.Font("Verdana", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Size = New System.Drawing.Size(433, 17)
		Me.Label2.Location = New System.Drawing.Point(8, 168)
		Me.Label2.TabIndex = 5
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label2.Enabled = True
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.LblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.LblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.LblTitle.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LblTitle.ForeColor = System.Drawing.Color.Black
		Me.LblTitle.Size = New System.Drawing.Size(441, 33)
		Me.LblTitle.Location = New System.Drawing.Point(8, 8)
		Me.LblTitle.TabIndex = 0
		Me.LblTitle.Enabled = True
		Me.LblTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblTitle.UseMnemonic = True
		Me.LblTitle.Visible = True
		Me.LblTitle.AutoSize = False
		Me.LblTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LblTitle.Name = "LblTitle"
		Me.Controls.Add(cmdQuit)
		Me.Controls.Add(cmdNewSearch)
		Me.Controls.Add(cmdBegin)
		Me.Controls.Add(txtWords)
		Me.Controls.Add(fraOpciones)
		Me.Controls.Add(ListResult)
		Me.Controls.Add(lblResult)
		Me.Controls.Add(Label2)
		Me.Controls.Add(LblTitle)
		Me.fraOpciones.Controls.Add(_optTypeSearch_1)
		Me.fraOpciones.Controls.Add(_optTypeSearch_0)
		Me.fraOpciones.Controls.Add(lblExplanation)
		Me.optTypeSearch.SetIndex(_optTypeSearch_1, CType(1, Short))
		Me.optTypeSearch.SetIndex(_optTypeSearch_0, CType(0, Short))
		CType(Me.optTypeSearch, System.ComponentModel.ISupportInitialize).EndInit()
	End Sub
#End Region 
End Class
