' One test per job of QueryLib, through its forms as the program joins them, against the host
' stand-in's catalog application.
Public Class JobTests

    <Fact>
    Public Sub LogInToClemsonWalksIntroAndSelectionToTheWelcomeAndShowsTheQueryForm()
        ' Every test runs on the shared UI thread; Finally calls QuitSearch so the login form,
        ' which is never closed, is back with its session closed for the next test.
        OnUi(Sub()
                 Try
                     ' An empty list means no message box or details window opened while logging
                     ' in.
                     Assert.Empty(LogInTo(LoginForm.opClem))
                     Assert.False(LoginForm.Visible)
                     Assert.True(frmQuery.DefInstance.Visible)
                     Assert.Equal("Clemson University", frmQuery.DefInstance.LblTitle.Text)
                     Assert.Contains("Welcome to Clemson", LoginForm.Telnet.get_ScreenRow(3))
                     Dim trace = TraceLines()
                     Assert.True(TraceWindow.Visible)
                     ' Sync WaitFor lines record each awaited text with its result, and lines
                     ' starting with > are what the session sent, here s at row 10, column 2.
                     Assert.Contains("Sync WaitFor ""KLSVSEL1"": True", trace)
                     Assert.Contains("> FIELD 10 2 s", trace)
                     Assert.Contains("Sync WaitFor ""Welcome to Clemson"": True", trace)
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub LogInToVcuTypesLThenEnterAtPressTheEnterAndShowsTheQueryForm()
        OnUi(Sub()
                 Try
                     Assert.Empty(LogInTo(LoginForm.opVCU))
                     Assert.False(LoginForm.Visible)
                     Assert.True(frmQuery.DefInstance.Visible)
                     Assert.Equal("Virginia Commonwealth University", frmQuery.DefInstance.LblTitle.Text)
                     Assert.Contains("Welcome to Clemson", LoginForm.Telnet.get_ScreenRow(3))
                     Dim trace = TraceLines()
                     ' VCU's path types L at row 20, column 20 and then waits for the Press the
                     ' ENTER prompt.
                     Assert.Contains("> FIELD 20 20 L", trace)
                     Assert.Contains("Sync WaitFor ""Press the ENTER"": True", trace)
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub AHostThatCannotBeReachedSaysSoAndEnablesEnterAndExitAgain()
        OnUi(Sub()
                 Try
                     ' Clemson's name now points at a refusing port; Finally restores the hosts
                     ' before QuitSearch, so later tests reach the catalog again.
                     PointHosts(RefusingPort())
                     ' Exactly one box is shown, and the login form stays up with both buttons
                     ' usable.
                     Assert.Equal({"Connection with Clemson University failed!"}, LogInTo(LoginForm.opClem))
                     Assert.True(LoginForm.Visible)
                     Assert.False(frmQuery.DefInstance.Visible)
                     Assert.True(LoginForm.cmdEnter.Enabled)
                     Assert.True(LoginForm.cmdExit.Enabled)
                     Assert.False(LoginForm.Telnet.IsConnected())
                 Finally
                     RestoreHosts()
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchByTitleAndByAuthorListsTheHitsOfEveryPageWithTheirCount()
        OnUi(Sub()
                 Try
                     LogInTo(LoginForm.opClem)
                     Dim query = frmQuery.DefInstance
                     ' Index 1 is the title search; Activate raises Activated as when the form
                     ' returns to the front, and the explanation shows that the choice survived
                     ' it.
                     query.optTypeSearch(1).Checked = True
                     ' Coming back to the front, as after a message box, keeps the checked search.
                     Activate(query)
                     Assert.StartsWith(" Use the title search", query.lblExplanation.Text)
                     Assert.Empty(Search("garden"))
                     ' The search goes out as the search-type letter plus the words, in the
                     ' command field at row 24, column 16.
                     Assert.Contains("> FIELD 24 16 T garden", TraceLines())
                     Assert.Equal("Total Items: 4", query.lblResult.Text)
                     ' Hits are numbered from 1, and each entry starts with its number followed by
                     ' two spaces.
                     Assert.StartsWith("1  Garden design in the French manner", Items(query.ListResult)(0))

                     query.optTypeSearch(0).Checked = True
                     Assert.StartsWith(" Use the author search", query.lblExplanation.Text)
                     Assert.Empty(Search("smith"))
                     Assert.Contains("> FIELD 24 16 A smith", TraceLines())
                     ' The form pages with PF8 from the cursor at 24, 16 to collect the following
                     ' page's hits into the one list of 19.
                     Assert.Contains("> AID PF8 24 16", TraceLines())
                     Assert.Equal("Total Items: 19", query.lblResult.Text)
                     Dim hits = Items(query.ListResult)
                     Assert.Equal(19, hits.Count)
                     Assert.StartsWith("1  Smith, Alice", hits(0))
                     Assert.StartsWith("19  Smithson, Clare", hits(18))
                     ' Item data keeps the 1-based hit number, so index 18 carries 19.
                     Assert.Equal(19, VB6.GetItemData(query.ListResult, 18))
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ASearchWithoutHitsSaysNoEntriesFoundAndClearsTheWords()
        OnUi(Sub()
                 Try
                     LogInTo(LoginForm.opClem)
                     ' The only dialog is the no-entries box; the list stays empty and the words
                     ' are cleared for a retry.
                     Assert.Equal({"No Entries Found, please retry."}, Search("zzzz"))
                     Assert.Empty(frmQuery.DefInstance.ListResult.Items)
                     Assert.Equal("", frmQuery.DefInstance.txtWords.Text)
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickingAHitShowsItsDetailsAndLocationsThenCloseReturnsToTheList()
        OnUi(Sub()
                 Try
                     LogInTo(LoginForm.opClem)
                     Search("smith")
                     ' Index 8 is the ninth hit, and the details window counts as one dialog,
                     ' answered with Close Window.
                     Assert.Equal({"Details"}, DoubleClick(8))
                     Dim details = frmDetails.DefInstance
                     ' The details text is a heading line followed by tab-indented values, with
                     ' vbNewLine between lines.
                     Assert.Contains("TITLE:" & vbNewLine & vbTab & "The cotton economy after the war" & vbNewLine, details.txtDetails.Text)
                     Assert.Contains("SUBJECTS:" & vbNewLine & vbTab & "Cotton trade -- History" & vbNewLine & vbTab & "Southern States -- Economic conditions", details.txtDetails.Text)
                     ' Each location row pads the location and the call number to 28 characters
                     ' each, then gives the status.
                     Assert.Contains("Storage Annex".PadRight(28) & "HD9077.A13 S65 1984 c.2".PadRight(28) & "Available", details.txtLocation.Text)
                     Assert.False(details.Visible)
                     ' IND went out in the command field, and the host is back on the author list
                     ' screen, so the 19 hits stay listed and the list stays enabled.
                     Assert.Contains("> FIELD 24 16 IND", TraceLines())
                     Assert.Contains("AUTHOR SEARCH: SMITH", LoginForm.Telnet.get_ScreenRow(2))
                     Assert.Equal(19, frmQuery.DefInstance.ListResult.Items.Count)
                     Assert.True(frmQuery.DefInstance.ListResult.Enabled)

                     ' Index 3 brings a message box instead of details, and -1 (no selection)
                     ' opens nothing.
                     Assert.Equal({"Cannot display details for this item"}, DoubleClick(3))
                     Assert.Empty(DoubleClick(-1))
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub NewSearchClearsTheListAndQuitDisconnectsAndShowsTheLoginFormAgain()
        OnUi(Sub()
                 Try
                     LogInTo(LoginForm.opClem)
                     Dim query = frmQuery.DefInstance
                     Search("smith")
                     Assert.True(query.cmdBegin.Enabled)
                     ' New Search empties the list, the words and the count, and disables Begin.
                     query.cmdNewSearch.PerformClick()
                     Assert.Empty(query.ListResult.Items)
                     Assert.Equal("", query.txtWords.Text)
                     Assert.Equal("", query.lblResult.Text)
                     Assert.False(query.cmdBegin.Enabled)

                     ' Quit closes the session and hands back to the login form with Enter and
                     ' Exit enabled, while the trace window stays up.
                     query.cmdQuit.PerformClick()
                     Assert.False(LoginForm.Telnet.IsConnected())
                     Assert.False(query.Visible)
                     Assert.True(LoginForm.Visible)
                     Assert.True(LoginForm.cmdEnter.Enabled And LoginForm.cmdExit.Enabled)
                     Assert.True(TraceWindow.Visible)
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub
End Class
