Partial Class Renvinia3270
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tbConnSettings As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbKbdSettings As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSend As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbReceive As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbStopMacro As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbRecordMacro As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents tbConnect As System.Windows.Forms.ToolBarButton
    Friend WithEvents RenviniaXAidHook1 As AxQuadator.AxRenviniaXAidHook
    Friend WithEvents tbPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents RenviniaXIndFile1 As AxQuadator.AxRenviniaXIndFile
    Friend WithEvents Telnet As AxQuadator.AxRENVINIA3270X
    Friend WithEvents RenviniaXSync1 As AxQuadator.AxRenviniaXSync
    Friend WithEvents RenviniaXTrace1 As AxQuadator.AxRenviniaXTrace
    Friend WithEvents RenviniaXEmulator1 As AxQuadator.AxRenviniaXEmulator
    Friend WithEvents RenviniaXMacro1 As AxQuadator.AxRenviniaXMacro
    Friend WithEvents RenviniaXProfilesC As AxQuadator.AxRenviniaXProfiles
    Friend WithEvents RenviniaXProfilesF As AxQuadator.AxRenviniaXProfiles
    Friend WithEvents tbCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents RenviniaXProfilesM As AxQuadator.AxRenviniaXProfiles
    Friend WithEvents RenviniaXProfilesS As AxQuadator.AxRenviniaXProfiles
    Friend WithEvents RenviniaXStatusBar1 As AxQuadator.AxRenviniaXStatusBar
    Friend WithEvents tbScreenSettings As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents pmConnections As System.Windows.Forms.ContextMenu
    Friend WithEvents pmMacros As System.Windows.Forms.ContextMenu
    Friend WithEvents tbRunMacro As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbTrace As System.Windows.Forms.ToolBarButton

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Renvinia3270))
        Me.RenviniaXEmulator1 = New AxQuadator.AxRenviniaXEmulator()
        Me.RenviniaXAidHook1 = New AxQuadator.AxRenviniaXAidHook()
        Me.RenviniaXIndFile1 = New AxQuadator.AxRenviniaXIndFile()
        Me.RenviniaXProfilesC = New AxQuadator.AxRenviniaXProfiles()
        Me.RenviniaXStatusBar1 = New AxQuadator.AxRenviniaXStatusBar()
        Me.RenviniaXSync1 = New AxQuadator.AxRenviniaXSync()
        Me.RenviniaXTrace1 = New AxQuadator.AxRenviniaXTrace()
        Me.ToolBar = New System.Windows.Forms.ToolBar()
        Me.tbConnect = New System.Windows.Forms.ToolBarButton()
        Me.pmConnections = New System.Windows.Forms.ContextMenu()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.tbCopy = New System.Windows.Forms.ToolBarButton()
        Me.tbPaste = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.tbPrint = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.tbRecordMacro = New System.Windows.Forms.ToolBarButton()
        Me.tbStopMacro = New System.Windows.Forms.ToolBarButton()
        Me.tbRunMacro = New System.Windows.Forms.ToolBarButton()
        Me.pmMacros = New System.Windows.Forms.ContextMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.tbReceive = New System.Windows.Forms.ToolBarButton()
        Me.tbSend = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.tbConnSettings = New System.Windows.Forms.ToolBarButton()
        Me.tbScreenSettings = New System.Windows.Forms.ToolBarButton()
        Me.tbKbdSettings = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.tbTrace = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RenviniaXMacro1 = New AxQuadator.AxRenviniaXMacro()
        Me.RenviniaXProfilesS = New AxQuadator.AxRenviniaXProfiles()
        Me.RenviniaXProfilesF = New AxQuadator.AxRenviniaXProfiles()
        Me.RenviniaXProfilesM = New AxQuadator.AxRenviniaXProfiles()
        Me.Telnet = New AxQuadator.AxRENVINIA3270X()
        CType(Me.RenviniaXEmulator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXAidHook1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXIndFile1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXProfilesC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXStatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXSync1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXTrace1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXMacro1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXProfilesS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXProfilesF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenviniaXProfilesM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Telnet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RenviniaXEmulator1
        '
        Me.RenviniaXEmulator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RenviniaXEmulator1.Enabled = True
        Me.RenviniaXEmulator1.Location = New System.Drawing.Point(0, 31)
        Me.RenviniaXEmulator1.Name = "RenviniaXEmulator1"
        Me.RenviniaXEmulator1.OcxState = CType(resources.GetObject("RenviniaXEmulator1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXEmulator1.Size = New System.Drawing.Size(664, 330)
        Me.RenviniaXEmulator1.TabIndex = 0
        '
        'RenviniaXAidHook1
        '
        Me.RenviniaXAidHook1.Enabled = True
        Me.RenviniaXAidHook1.Location = New System.Drawing.Point(112, 184)
        Me.RenviniaXAidHook1.Name = "RenviniaXAidHook1"
        Me.RenviniaXAidHook1.OcxState = CType(resources.GetObject("RenviniaXAidHook1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXAidHook1.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXAidHook1.TabIndex = 2
        '
        'RenviniaXIndFile1
        '
        Me.RenviniaXIndFile1.Enabled = True
        Me.RenviniaXIndFile1.Location = New System.Drawing.Point(64, 192)
        Me.RenviniaXIndFile1.Name = "RenviniaXIndFile1"
        Me.RenviniaXIndFile1.OcxState = CType(resources.GetObject("RenviniaXIndFile1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXIndFile1.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXIndFile1.TabIndex = 3
        '
        'RenviniaXProfilesC
        '
        Me.RenviniaXProfilesC.Enabled = True
        Me.RenviniaXProfilesC.Location = New System.Drawing.Point(435, 310)
        Me.RenviniaXProfilesC.Name = "RenviniaXProfilesC"
        Me.RenviniaXProfilesC.OcxState = CType(resources.GetObject("RenviniaXProfilesC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXProfilesC.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXProfilesC.TabIndex = 4
        '
        'RenviniaXStatusBar1
        '
        Me.RenviniaXStatusBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RenviniaXStatusBar1.Enabled = True
        Me.RenviniaXStatusBar1.Location = New System.Drawing.Point(0, 360)
        Me.RenviniaXStatusBar1.Name = "RenviniaXStatusBar1"
        Me.RenviniaXStatusBar1.OcxState = CType(resources.GetObject("RenviniaXStatusBar1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXStatusBar1.Size = New System.Drawing.Size(664, 24)
        Me.RenviniaXStatusBar1.TabIndex = 5
        '
        'RenviniaXSync1
        '
        Me.RenviniaXSync1.Enabled = True
        Me.RenviniaXSync1.Location = New System.Drawing.Point(296, 280)
        Me.RenviniaXSync1.Name = "RenviniaXSync1"
        Me.RenviniaXSync1.OcxState = CType(resources.GetObject("RenviniaXSync1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXSync1.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXSync1.TabIndex = 6
        '
        'RenviniaXTrace1
        '
        Me.RenviniaXTrace1.Enabled = True
        Me.RenviniaXTrace1.Location = New System.Drawing.Point(340, 271)
        Me.RenviniaXTrace1.Name = "RenviniaXTrace1"
        Me.RenviniaXTrace1.OcxState = CType(resources.GetObject("RenviniaXTrace1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXTrace1.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXTrace1.TabIndex = 7
        '
        'ToolBar
        '
        Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbConnect, Me.ToolBarButton1, Me.tbCopy, Me.tbPaste, Me.ToolBarButton2, Me.tbPrint, Me.ToolBarButton3, Me.tbRecordMacro, Me.tbStopMacro, Me.tbRunMacro, Me.ToolBarButton4, Me.tbReceive, Me.tbSend, Me.ToolBarButton5, Me.tbConnSettings, Me.tbScreenSettings, Me.tbKbdSettings, Me.ToolBarButton6, Me.tbTrace})
        Me.ToolBar.DropDownArrows = True
        Me.ToolBar.ImageList = Me.ImageList1
        Me.ToolBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.ShowToolTips = True
        Me.ToolBar.Size = New System.Drawing.Size(664, 28)
        Me.ToolBar.TabIndex = 8
        Me.ToolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbConnect
        '
        Me.tbConnect.DropDownMenu = Me.pmConnections
        Me.tbConnect.ImageIndex = 0
        Me.tbConnect.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbCopy
        '
        Me.tbCopy.ImageIndex = 1
        '
        'tbPaste
        '
        Me.tbPaste.ImageIndex = 2
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbPrint
        '
        Me.tbPrint.ImageIndex = 3
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbRecordMacro
        '
        Me.tbRecordMacro.ImageIndex = 4
        '
        'tbStopMacro
        '
        Me.tbStopMacro.ImageIndex = 5
        '
        'tbRunMacro
        '
        Me.tbRunMacro.DropDownMenu = Me.pmMacros
        Me.tbRunMacro.ImageIndex = 6
        Me.tbRunMacro.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        '
        'pmMacros
        '
        Me.pmMacros.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "sss"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbReceive
        '
        Me.tbReceive.ImageIndex = 7
        '
        'tbSend
        '
        Me.tbSend.ImageIndex = 8
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbConnSettings
        '
        Me.tbConnSettings.ImageIndex = 9
        '
        'tbScreenSettings
        '
        Me.tbScreenSettings.ImageIndex = 10
        '
        'tbKbdSettings
        '
        Me.tbKbdSettings.ImageIndex = 11
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbTrace
        '
        Me.tbTrace.ImageIndex = 12
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'RenviniaXMacro1
        '
        Me.RenviniaXMacro1.Enabled = True
        Me.RenviniaXMacro1.Location = New System.Drawing.Point(157, 300)
        Me.RenviniaXMacro1.Name = "RenviniaXMacro1"
        Me.RenviniaXMacro1.OcxState = CType(resources.GetObject("RenviniaXMacro1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXMacro1.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXMacro1.TabIndex = 9
        '
        'RenviniaXProfilesS
        '
        Me.RenviniaXProfilesS.Enabled = True
        Me.RenviniaXProfilesS.Location = New System.Drawing.Point(520, 314)
        Me.RenviniaXProfilesS.Name = "RenviniaXProfilesS"
        Me.RenviniaXProfilesS.OcxState = CType(resources.GetObject("RenviniaXProfilesS.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXProfilesS.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXProfilesS.TabIndex = 10
        '
        'RenviniaXProfilesF
        '
        Me.RenviniaXProfilesF.Enabled = True
        Me.RenviniaXProfilesF.Location = New System.Drawing.Point(492, 312)
        Me.RenviniaXProfilesF.Name = "RenviniaXProfilesF"
        Me.RenviniaXProfilesF.OcxState = CType(resources.GetObject("RenviniaXProfilesF.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXProfilesF.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXProfilesF.TabIndex = 11
        '
        'RenviniaXProfilesM
        '
        Me.RenviniaXProfilesM.Enabled = True
        Me.RenviniaXProfilesM.Location = New System.Drawing.Point(464, 311)
        Me.RenviniaXProfilesM.Name = "RenviniaXProfilesM"
        Me.RenviniaXProfilesM.OcxState = CType(resources.GetObject("RenviniaXProfilesM.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RenviniaXProfilesM.Size = New System.Drawing.Size(25, 25)
        Me.RenviniaXProfilesM.TabIndex = 12
        '
        'Telnet
        '
        Me.Telnet.Enabled = True
        Me.Telnet.Location = New System.Drawing.Point(186, 220)
        Me.Telnet.Name = "Telnet"
        Me.Telnet.OcxState = CType(resources.GetObject("Telnet.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Telnet.Size = New System.Drawing.Size(25, 25)
        Me.Telnet.TabIndex = 13
        '
        'Renvinia3270
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(664, 384)
        Me.Controls.Add(Me.Telnet)
        Me.Controls.Add(Me.RenviniaXProfilesM)
        Me.Controls.Add(Me.RenviniaXProfilesF)
        Me.Controls.Add(Me.RenviniaXProfilesS)
        Me.Controls.Add(Me.RenviniaXMacro1)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.RenviniaXTrace1)
        Me.Controls.Add(Me.RenviniaXSync1)
        Me.Controls.Add(Me.RenviniaXStatusBar1)
        Me.Controls.Add(Me.RenviniaXProfilesC)
        Me.Controls.Add(Me.RenviniaXIndFile1)
        Me.Controls.Add(Me.RenviniaXAidHook1)
        Me.Controls.Add(Me.RenviniaXEmulator1)
        Me.Name = "Renvinia3270"
        CType(Me.RenviniaXEmulator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXAidHook1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXIndFile1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXProfilesC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXStatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXSync1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXTrace1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXMacro1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXProfilesS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXProfilesF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenviniaXProfilesM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Telnet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
