' A Windows Forms front end for a terminal session. On load it links the emulator, status bar,
' macro, trace, file-transfer and key-hook components to one shared Telnet control and to their
' profile stores, then fills popup menus with saved connection and macro names. Toolbar clicks are
' dispatched by comparing the clicked button by reference. Button states follow component events:
' connect, disconnect and failure events reset the connect button and switch the session buttons,
' and macro start and stop events switch the record, run and stop buttons.
Option Strict Off
Option Explicit On 
Public Class Renvinia3270

    Const Title As String = "TN Bridge Integration Pack Demo"

    <System.STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Renvinia3270())
    End Sub

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
    End Sub

#Region " Menu operations  "

    Private Sub LoadConnections()
        ' Clearing first keeps repeated calls, such as the one after the connection editor closes,
        ' from duplicating entries.
        pmConnections.MenuItems.Clear()

        Dim i As Integer
        Dim Conns As Object

        ' Conns is typed Object, so Count and indexing are resolved at run time, which Option
        ' Strict Off allows.
        Conns = RenviniaXProfilesC.Items(Telnet.SubKey)

        For i = 0 To Conns.Count - 1
            ' Every entry shares one handler, which tells entries apart by their text.
            pmConnections.MenuItems.Add(Conns(i), AddressOf miConnection_Click)
        Next
    End Sub

    Private Sub LoadMacros()
        pmMacros.MenuItems.Clear()

        Dim i As Integer
        Dim Macros As Object

        ' Called again when recording stops, so a newly saved macro shows up.
        Macros = RenviniaXProfilesM.Items(Telnet.SubKey)

        For i = 0 To Macros.Count - 1
            pmMacros.MenuItems.Add(Macros(i), AddressOf miMacro_Click)
        Next
    End Sub

#End Region

#Region "  Button enabling  "
    ''' <summary>
    ''' Covers only the buttons that need a live session; tbConnect and tbStopMacro are set by their
    ''' own events.
    ''' </summary>
    Private Sub SetButtonState(ByVal Value As Boolean)
        tbCopy.Enabled = Value
        tbPaste.Enabled = Value
        tbRecordMacro.Enabled = Value
        tbRunMacro.Enabled = Value
        tbPrint.Enabled = Value
    End Sub

#End Region

#Region " Form initialization "
    ''' <summary>
    ''' Components are linked before the menus are loaded and before Telnet.ConnectionName is read
    ''' for the title.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Link the objects together
        RenviniaXMacro1.ProfilesControl = RenviniaXProfilesM

        RenviniaXEmulator1.ProfilesControl = RenviniaXProfilesS
        Telnet.ProfilesControl = RenviniaXProfilesC
        RenviniaXIndFile1.ProfilesControl = RenviniaXProfilesF

        RenviniaXEmulator1.TelnetControl = Telnet
        RenviniaXStatusBar1.TelnetControl = Telnet
        RenviniaXMacro1.TelnetControl = Telnet
        RenviniaXTrace1.TelnetControl = Telnet
        RenviniaXIndFile1.TelnetControl = Telnet

        RenviniaXStatusBar1.EmulatorControl = RenviniaXEmulator1

        With RenviniaXEmulator1
            .AidHookControl = RenviniaXAidHook1
            .EnableSelection = True
        End With

        LoadMacros()

        ' An empty name gives the bare title; a connection named Host1 gives "TN Bridge
        ' Integration Pack Demo - Host1".
        If Telnet.ConnectionName = "" Then Me.Text = Title Else Me.Text = Title & " - " & Telnet.ConnectionName

        LoadConnections()

        RenviniaXTrace1.Visible = True
        ' Keeps the toggle button's pushed state matching the trace panel's visibility.
        tbTrace.Pushed = RenviniaXTrace1.Visible

        ' The form starts disconnected, so the session buttons stay off until OnConnect fires.
        SetButtonState(False)
    End Sub
#End Region

#Region " Toolbar operations "

    Private Function GetMacroFilename() As String
        ' Cancelling the prompt yields an empty string, which is passed on as the macro name.
        GetMacroFilename = InputBox("Macro name: ", "New Macro")
    End Function

    Private Sub ToolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        If e.Button Is tbConnect Then
            ' One button both connects and disconnects, depending on the current state. It stays
            ' disabled until the Telnet events enable it again.
            e.Button.Enabled = False
            If Telnet.IsConnected() Then
                Telnet.Disconnect()
            Else
                Telnet.Connect()
            End If
        ElseIf e.Button Is tbCopy Then
            RenviniaXEmulator1.Copy()
        ElseIf e.Button Is tbPaste Then
            RenviniaXEmulator1.Paste()
        ElseIf e.Button Is tbPrint Then
            RenviniaXEmulator1.PrintScreen()
        ElseIf e.Button Is tbRecordMacro Then
            RenviniaXMacro1.StartRecording()
        ElseIf e.Button Is tbStopMacro Then
            ' The name is asked for only when recording stops.
            RenviniaXMacro1.StopRecording(GetMacroFilename)
        ElseIf e.Button Is tbRunMacro Then
            RenviniaXMacro1.StartPlaying(GetMacroFilename)
        ElseIf e.Button Is tbReceive Then
            RenviniaXIndFile1.Receive()
        ElseIf e.Button Is tbSend Then
            RenviniaXIndFile1.Send()
        ElseIf e.Button Is tbConnSettings Then
            Telnet.ShowEditor(0)
            ' The menu is rebuilt because the editor may have added or removed connections.
            LoadConnections()
        ElseIf e.Button Is tbScreenSettings Then
            RenviniaXEmulator1.ShowEditor()
        ElseIf e.Button Is tbKbdSettings Then
            RenviniaXAidHook1.ShowEditor()
        ElseIf e.Button Is tbTrace Then
            ' The button toggles the panel and then shows its new state.
            RenviniaXTrace1.Visible = Not RenviniaXTrace1.Visible
            e.Button.Pushed = RenviniaXTrace1.Visible
        End If
    End Sub
#End Region

#Region " Telnet events "
    ''' <summary>
    ''' Re-enables the button disabled on click; Pushed marks it as connected, so the next click
    ''' disconnects.
    ''' </summary>
    Private Sub Telnet_OnConnect(ByVal sender As Object, ByVal e As System.EventArgs) Handles Telnet.OnConnect
        With tbConnect
            .Enabled = True
            .Pushed = True
        End With

        SetButtonState(True)
    End Sub

    Private Sub Telnet_OnConnectionFail(ByVal sender As Object, ByVal e As System.EventArgs) Handles Telnet.OnConnectionFail
        With tbConnect
            .Enabled = True
            .Pushed = False
        End With

        SetButtonState(False)

        ' Buttons are reset before the modal message, and the text comes from Telnet.LastErrMsg.
        MsgBox("Connection failed: " & Telnet.LastErrMsg, MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical)
    End Sub

    Private Sub Telnet_OnDisconnect(ByVal sender As Object, ByVal e As System.EventArgs) Handles Telnet.OnDisconnect
        With tbConnect
            .Enabled = True
            .Pushed = False
        End With

        SetButtonState(False)
    End Sub
#End Region

#Region " Macro events "
    ''' <summary>
    ''' Run stays disabled while playing; OnStopPlaying turns it back on.
    ''' </summary>
    Private Sub RenviniaXMacro1_OnStartPlaying(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenviniaXMacro1.OnStartPlaying
        With tbRunMacro
            .Enabled = False
            .Pushed = True
        End With
    End Sub

    Private Sub RenviniaXMacro1_OnStartRecording(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenviniaXMacro1.OnStartRecording
        With tbRecordMacro
            .Enabled = False
            .Pushed = True
        End With

        ' Stop is only usable during a recording and is disabled again in OnStopRecording.
        tbStopMacro.Enabled = True
    End Sub

    Private Sub RenviniaXMacro1_OnStopPlaying(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenviniaXMacro1.OnStopPlaying
        With tbRunMacro
            .Enabled = True
            .Pushed = False
        End With
    End Sub

    Private Sub RenviniaXMacro1_OnStopRecording(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenviniaXMacro1.OnStopRecording
        With tbRecordMacro
            .Enabled = True
            .Pushed = False
        End With

        tbStopMacro.Enabled = False
        LoadMacros()
    End Sub

#End Region

    ''' <summary>
    ''' Picking a connection sets its name, updates the title and connects at once; unlike the
    ''' toolbar path, tbConnect is not disabled first.
    ''' </summary>
    Private Sub miConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With CType(sender, MenuItem)
            Telnet.ConnectionName = .Text
            Me.Text = Title & " - " & Telnet.ConnectionName
            Telnet.Connect()
        End With
    End Sub

    ''' <summary>
    ''' The clicked item's text names the stored macro to play.
    ''' </summary>
    Private Sub miMacro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RenviniaXMacro1.StartPlaying(CType(sender, MenuItem).Text)
    End Sub


End Class
