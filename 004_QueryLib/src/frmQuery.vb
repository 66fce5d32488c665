Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Friend Class frmQuery
	Inherits System.Windows.Forms.Form
	
	Private Shared m_vb6FormDefInstance As frmQuery
	Private Shared m_InitializingDefInstance As Boolean
	
	Private Const BY_AUTHOR As String = " Use the author search to search names of persons, government bodies, organizations or conferences responsible for a work.  Search a person's name as author by typing the last name, then the first name or initial if known."
	Private Const BY_TITLE As String = " Use the title search to search titles of books, journals, series,  government documents, etc.  Type either a complete title or the first part of it. Omit the first word if it is an article (e.g., a, an, the, le, la, las, etc.)."
	Private Const MAX_ROW As Short = 20
	
	Public Sync As AxQuadator.AxRenviniaXSync
	Public ConOk As Boolean
	Public windowTitle As String
	Private strSearchType As String
	Private fBookDetails As Collection
	
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' Set only while DefInstance is constructing the form.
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
	
	Public Shared Property DefInstance() As frmQuery
		Get
			' A new default instance is created when none exists or the old one was disposed.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmQuery()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmQuery)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	Private Sub LoadDetails()
		Dim strDetails As String
		Dim strLoc As String
		
		' Or is not short-circuit, so both 100 ms waits always run.
		If frmLogin.DefInstance.Sync.WaitFor("No Author Entries Found", 100) Or frmLogin.DefInstance.Sync.WaitFor("No Title Entries Found", 100) Then
			'No Author Entries Found
			ListResult.Items.Clear()
			MsgBox("No Entries Found, please retry.")
			ListResult.Items.Clear()
			lblResult.Text = ""
			Me.Enabled = True
			With txtWords
				.Text = ""
				.Focus()
			End With
			Exit Sub
		End If
		'Check is we are in long view by searching for the footnote in bottom of screen
		If frmLogin.DefInstance.Sync.WaitFor("LONg view", 100) Then frmLogin.DefInstance.Sync.SendKeys("LON@E@W")
		
		Dim isFirstPage As Boolean = True
		fBookDetails = New Collection
		' Every page is appended to fBookDetails before any text is built.
		While frmLogin.DefInstance.Sync.WaitFor("<F8>  FORward page", 100)
			' If this is the first page then we start from fourth row
			' If this is not the first page then we start from fifth row
			FillBookDetails(isFirstPage)
			' Set the first page flag
			isFirstPage = False
			frmLogin.DefInstance.Sync.SendKeys("@8@W")
		End While
		FillBookDetails(isFirstPage)
		
		' Now build details and locations text
		BuildDetails(strDetails, strLoc)

		' Display them
		frmDetails.DefInstance.txtDetails.Text = strDetails
		frmDetails.DefInstance.txtLocation.Text = strLoc
		frmDetails.DefInstance.ShowDialog()
		' Back to the list view
		With frmLogin.DefInstance.Telnet
			' Typing "IND" in the row 24, column 16 field and pressing Enter returns the host to
			' the list view.
			.EditFields.get_Items("R24C16").Data = "IND"
			.SendAid("ENTER")
		End With
		
	End Sub
	
	Private Function LoadList(ByRef NextId As Short, ByRef IsAList As Boolean) As Short
		
		Dim i As Short
		Dim Value As String
		Dim IdPref As Short
		
		If frmLogin.DefInstance.Sync.WaitFor("No Author Entries Found", 100) Or frmLogin.DefInstance.Sync.WaitFor("No Title Entries Found", 100) Then
			'No Author Entries Found
			Exit Function
		End If
		
		i = 4
		IdPref = -1
		' Reads screen rows 4 to 20 and stops once an entry number reaches NextId, so entries from
		' NextId onward are never listed.
		While i <= MAX_ROW And (IdPref < NextId Or NextId = 0)
			Value = Trim(frmLogin.DefInstance.Telnet.get_ScreenRow(i))
			
			If InStr(Value, " ") <> 0 Then
				' The number before the first space is the entry number, e.g. "12 SMITH, JOHN"
				' gives 12. Rows without a leading number get -1 and are not listed.
				If IsNumeric(VB.Left(Value, InStr(Value, " ") - 1)) Then
					IdPref = CShort(VB.Left(Value, InStr(Value, " ") - 1))
				Else
					IdPref = -1
				End If
			Else
				IdPref = -1
			End If
			
			If StrComp(Value, "") <> 0 And IdPref >= 0 Then
				If IdPref < NextId Or NextId = 0 Then
					' The list is cleared only when the first numbered row arrives. A screen with
					' no numbered rows leaves IsAList False, and the caller then reads it as a
					' details screen.
					If Not IsAList Then
						IsAList = True
						ListResult.Items.Clear()
					End If
					' ItemData keeps the host entry number, which the double-click typed into
					' R24C16 to open the entry.
					ListResult.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem(Value, IdPref))
				End If
			End If
			i = i + 1
		End While
		
		' Returns the number from the last row read, or -1 if that row had none. The caller
		' compares it with NextId to decide whether to page on.
		LoadList = IdPref
		
	End Function
	
	Private Sub WaitAndGetInfo(ByRef NextId As Short)
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Me.EnableControls(False)
		Dim IsAList As Boolean = False
		Dim LastId As Short
		With frmLogin.DefInstance
			.Sync.Wait(0)
			.Trace.Trace("STEP 4 - cmdBegin_Click")
			' From here on, runtime errors resume at the next statement, so the cursor and
			' controls are always restored at the end.
			On Error Resume Next
			If Err.Number = 0 Then
				LastId = -1
				' Keep paging while the host shows the F8 footer and the last entry number read is
				' still below NextId. NextId = 0 means read every page.
				While .Sync.WaitFor("<F8>  FORward page", 100) And (LastId < NextId Or NextId = 0)
					LastId = LoadList(NextId, IsAList)
					.Sync.SendKeys("@8@W")
				End While
				''
				''Read last page of the list
				''
				LoadList(NextId, IsAList)
				lblResult.Text = "Total Items: " & CStr(ListResult.Items.Count)
			Else
				lblResult.Text = "Total items: 0"
			End If
			''
			''Read all the detail information
			''
			If Not IsAList Then
				LoadDetails()
			End If
		End With
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.EnableControls(True)
	End Sub
	
	Private Sub EnableControls(ByRef Value As Boolean)
		cmdBegin.Enabled = Value
		cmdNewSearch.Enabled = Value
		cmdQuit.Enabled = Value
		txtWords.Enabled = Value
		ListResult.Enabled = Value
		optTypeSearch(0).Enabled = Value
		optTypeSearch(1).Enabled = Value
	End Sub
	
	Private Sub FillBookDetails(ByRef IsFirstPage As Boolean)
		
		Dim StartRow
		Dim Index As Object = 0
		Dim tmpRow As Short
		Dim Hi As HeaderItem
		Dim li As LocationItem
		Dim FieldValue As String
		
		' The first page starts at the fourth row, the following pages at the fifth row
		If IsFirstPage Then
			StartRow = 4
		Else
			StartRow = 5
		End If
		
		' Skip the fields above the starting row
		Do While frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Row < StartRow
			Index = Index + 1
		Loop
		
		' Build the details portion (read all information until first blank line)
		Hi = Nothing
		li = Nothing
		
		' The header section ends at row 19 or at a field whose trimmed text is 78 characters or
		' longer.
		While frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Row < 19 And Len(Trim(frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Data)) < 78
			FieldValue = frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Data
			' Blank lines means: We are reading two data in the same columns
			' so it is just a speration or it is end of details part
			If StrComp(FieldValue, "") <> 0 Then
				' Quit if we found data in column 2 (which means this is a Title or name)
				' column 2 means: Bibliographic data wiht its field names in column 1 and its data in column 2
				If frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Col = 2 Then
					' If this is a Tag number (2 numbers) then this means: Add this Header Item to the collection
					If StrComp(VB.Mid(FieldValue, 1, 1), " ") <> 0 Then
						' There is a new Header Item
						If Not Hi Is Nothing Then fBookDetails.Add((Hi))
						Hi = New HeaderItem
						Hi.Title = Trim(FieldValue)
						' The value is the next host field. Index moves past it so it is not read
						' again as a new item.
						Index = Index + 1
						Hi.Value = Trim(frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Data)
					Else
						' It is part of the same title
						FieldValue = Trim(frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Data)
						If StrComp(FieldValue, "") <> 0 Then
							Hi.Value = Hi.Value & vbNewLine & FieldValue
						End If
					End If
				Else
					' We are working in the same Header Item
					If Not Hi Is Nothing And StrComp(FieldValue, "") <> 0 Then Hi.Value = Hi.Value & vbNewLine & Chr(9) & Trim(FieldValue)
				End If
			End If
			
			Index = Index + 1
		End While
		
		' Add the last one if any
		If Not Hi Is Nothing Then fBookDetails.Add((Hi))
		
		' Now it is time to analyze location part
		' Check for location section (we start looking from the line following the last index
		Index = Index + 1
		FieldValue = Trim(frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Data)
		
		While frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Row < 19
			
			FieldValue = frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Data
			
			' If this is location tag then skip this line
			If StrComp(FieldValue, "LOCATION:") = 0 Then
				' Next line is a location information but it has information just for location
				' It will not repeat any location information before the "CALL NUMBER" field
				tmpRow = frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Row
				' Skips every remaining field on the same row as the "LOCATION:" label.
				Do
					Index = Index + 1
				Loop While tmpRow = frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Row
			End If
			
			FieldValue = frmLogin.DefInstance.Telnet.HostFields.get_Items(Index).Data
			
			If StrComp(Trim(FieldValue), "") <> 0 Then
				If Not li Is Nothing Then fBookDetails.Add((li))
				li = New LocationItem
				' Fixed columns: location 3-24, call number 26-50, status 52-79.
				li.Location = Trim(VB.Mid(FieldValue, 3, 22))
				li.CallNumber = Trim(VB.Mid(FieldValue, 26, 25))
				li.Status = Trim(VB.Mid(FieldValue, 52, 28))
			End If
			
			Index = Index + 1
		End While
		
		' Add last element if any
		If Not li Is Nothing Then fBookDetails.Add((li))
	End Sub
	
	Private Sub BuildDetails(ByRef Details As String, ByRef Locations As String)
		
		Dim BookInfo As Object
		Dim i As Short
		
		Dim TempTitle
		Dim Temp As String
		
		TempTitle = ""
		
		' First do a loop with title or author information
		' Second do a loop to build the Location information
		' Loop for all items inside collection
		i = 1
		Temp = ""
		' Header items are read only up to the first non-header item. Every item after that is
		' treated as a LocationItem, so all headers must come before any location.
		Do While i <= fBookDetails.Count AndAlso TypeName(fBookDetails.Item(i)) = "HeaderItem"
			
			BookInfo = fBookDetails.Item(i)
			
			' Print the bar if there is a new title
			If TempTitle <> BookInfo.Title Then
				TempTitle = BookInfo.Title
			End If
			
			' Then print the values
			If StrComp(Temp, "") = 0 Then
				Temp = TempTitle & vbNewLine
			Else
				Temp = Temp & vbNewLine & TempTitle & vbNewLine
			End If
			
			Temp = Temp & vbTab & Trim(BookInfo.Value) & vbNewLine
			
			i = i + 1
			
		Loop 
		
		Details = Temp
		
		' Now build  all location information
		Temp = Mid("LOCATION" & Space(28), 1, 28) & Mid("CALL NUMBER" & Space(28), 1, 28) & Mid("STATUS" & Space(20), 1, 20) & vbNewLine
		
		
		' Loop for all items inside collection
		Do While i <= fBookDetails.Count
			
			BookInfo = fBookDetails.Item(i)
			' Location and call number are padded and cut to 28 characters, status to 20. For
			' example, "MAIN" becomes "MAIN" plus 24 spaces.
			Temp = Temp & VB.Left(BookInfo.Location & Space(28), 28) & VB.Left(BookInfo.CallNumber & Space(28), 28) & VB.Left(BookInfo.Status & Space(28), 20) & vbNewLine
			
			i = i + 1
		Loop 
		
		Locations = Temp
		
		' Clean all items in the collection
		fBookDetails = Nothing
	End Sub
	
	'-----------------------------------------
	' Command button event
	'-----------------------------------------
	Private Sub cmdBegin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBegin.Click
		If StrComp(txtWords.Text, "") = 0 Then
			MsgBox("Please Enter the search string before searching")
			Exit Sub
		End If
		
		With frmLogin.DefInstance
			' Any error jumps to ErrorHandler, which skips the remaining trace calls and shows the error.
			On Error GoTo ErrorHandler
			If Me.ConOk Then
				' Sends the search type letter ("A" or "T"), a space and the trimmed words.
				.Telnet.SendKeys(strSearchType & " " & Trim(txtWords.Text) & "@E")
				.Trace.Trace("STEP 3 - cmdBegin_Click")
				Me.WaitAndGetInfo(0)
				.Trace.Trace("SEARCH END")
			End If
		End With
		
ErrorHandler: 
		If Err.Number <> 0 Then MsgBox(Err.Description)
		On Error GoTo 0
	End Sub
	
	'-----------------------------------------
	' Command button event
	'-----------------------------------------
	Public Sub cmdNewSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewSearch.Click
		' Set the cursor to the default state
		Me.Cursor = System.Windows.Forms.Cursors.Default
		' Clean req. items
		ListResult.Items.Clear()
		lblResult.Text = ""
		Me.Enabled = True
		With txtWords
			.Text = ""
			.Focus()
		End With
	End Sub
	
	'-----------------------------------------
	' Command button event
	'-----------------------------------------
	Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
		' Perform a clean search
		Me.cmdNewSearch.PerformClick()
		frmLogin.DefInstance.Sync.Disconnect(0)
		frmLogin.DefInstance.Sync.TraceControl.HideTrace()
		Me.Hide()
		frmLogin.DefInstance.Trace.ShowTrace()
		frmLogin.DefInstance.Show()
		frmLogin.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Normal
		frmLogin.DefInstance.cmdEnter.Enabled = True
		frmLogin.DefInstance.cmdExit.Enabled = True
		frmLogin.DefInstance.Enabled = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub frmQuery_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		LblTitle.Text = windowTitle
		' Set default search, unless the title search is checked: then its type stays
		If Not optTypeSearch(1).Checked Then
			strSearchType = "A"
			lblExplanation.Text = BY_AUTHOR
		End If
		txtWords.Focus()
	End Sub
	
	Private Sub frmQuery_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Cancel is always set, so the form is never closed here. Quit hides it instead, and the
		' default instance stays in use.
		Dim Cancel As Short = eventArgs.Cancel
		Cancel = 1
		cmdQuit.PerformClick()
		eventArgs.Cancel = Cancel <> 0
	End Sub
	
	Private Sub ListResult_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListResult.DoubleClick
		Dim n As Short
		' Find the first check item
		n = 0
		While n < ListResult.Items.Count AndAlso Not ListResult.GetSelected(n)
			n = n + 1
		End While
		
		If n < ListResult.Items.Count Then
			' Check if this is a redirection to another search
			If InStr(VB6.GetItemString(ListResult, n), "*Search Under:") <> 0 Then
				MsgBox("Cannot display details for this item")
				Exit Sub
			End If
			' Get the long info
			With frmLogin.DefInstance.Telnet
				.EditFields.get_Items("R24C16").Data = CStr(VB6.GetItemData(ListResult, n))
				.SendAid("ENTER")
			End With
			' Get the tag type search
			' check eof tag not present and next line is a Next page situation
			If n < ListResult.Items.Count - 1 Then
				Me.WaitAndGetInfo(VB6.GetItemData(ListResult, n + 1))
			Else
				Me.WaitAndGetInfo(0)
			End If
		End If
	End Sub
	
	Private Sub optTypeSearch_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTypeSearch.CheckedChanged
		If eventSender.Checked Then
			Select Case optTypeSearch.GetIndex(eventSender)
				Case 0
					strSearchType = "A"
					lblExplanation.Text = BY_AUTHOR
				Case 1
					strSearchType = "T"
					lblExplanation.Text = BY_TITLE
			End Select
			txtWords.Focus()
		End If
	End Sub
	
	Private Sub txtWords_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtWords.TextChanged
		If StrComp(txtWords.Text, "") = 0 Then
			cmdBegin.Enabled = False
		Else
			cmdBegin.Enabled = True
		End If
	End Sub
End Class
