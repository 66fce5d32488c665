' The rules the jobs rest on, in the forms' own code: how the list and the entry screens are read,
' how the details are laid out, and the login's and the query form's other branches.
Public Class RuleTests

    ''' <summary>
    ''' A copy row as the entry screen lays it out: location at 3, call number at 26, status at 52.
    ''' </summary>
    Private Shared Function Copy(location As String, callNumber As String, status As String) As String
        ' Two spaces, then the location padded to 23, so the call number starts at column 26 (3 +
        ' 23) and the status at column 52 (26 + 26). PadRight never cuts, so a location longer
        ' than 23 characters would push both later columns to the right.
        Return "  " & location.PadRight(23) & callNumber.PadRight(26) & status
    End Function

    ''' <summary>
    ''' A row of 79 dashes, used as the divider line above the LOCATION / CALL NUMBER / STATUS
    ''' header on each detail page below.
    ''' </summary>
    Private Shared ReadOnly Rule As String = New String("-"c, 79)

    <Fact>
    Public Sub LoadListTakesTheNumberBeforeTheFirstSpaceSkipsRowsWithoutOneAndStopsAtNextId()
        OnUi(Sub()
                 Dim query = frmQuery.DefInstance
                 ' Rows 4, 6, 8 and 9 start with a number followed by a space. Row 5 starts with a
                 ' word. Row 7 holds only "3", with no space after it, so it has no number before
                 ' a first space and is expected to be skipped.
                 ShowScreens(Screen(Field(2, 2, "AUTHOR SEARCH: X"), Field(4, 1, "  1  ALPHA, ANN"), Field(5, 3, "NOTE without a number"),
                                    Field(6, 1, "  2  BETA, BO"), Field(7, 5, "3"), Field(8, 1, " 4 GAMMA"), Field(9, 1, "  5  DELTA")))
                 Try
                     ' This leftover item is absent from the expected result, so LoadList empties
                     ' the list once it finds numbered rows. The second test shows the opposite
                     ' case, where nothing numbered is found.
                     query.ListResult.Items.Add("from before")
                     ' The second element starts False and is read back after the call, so
                     ' LoadList writes that argument back into this array.
                     Dim args As Object() = {CShort(0), False}
                     ' With 0 as the first argument nothing stops the scan and -1 comes back,
                     ' while the flag turns True because numbered rows were found. Leading spaces
                     ' are dropped, so " 4 GAMMA" is listed as "4 GAMMA".
                     Assert.Equal(CShort(-1), CallPrivate(query, "LoadList", args))
                     Assert.True(CBool(args(1)))
                     Assert.Equal({"1  ALPHA, ANN", "2  BETA, BO", "4 GAMMA", "5  DELTA"}, Items(query.ListResult))
                     ' Each item's data holds the number parsed from its row.
                     Assert.Equal({1, 2, 4, 5}, Enumerable.Range(0, 4).Select(Function(i) VB6.GetItemData(query.ListResult, i)))

                     ' With 4 as the stop id, rows 1 and 2 are added, and the row starting with 4
                     ' ends the scan and is returned. The four earlier items are gone, so the list
                     ' is emptied again first.
                     args = {CShort(4), False}
                     Assert.Equal(CShort(4), CallPrivate(query, "LoadList", args))
                     Assert.Equal({"1  ALPHA, ANN", "2  BETA, BO"}, Items(query.ListResult))
                 Finally
                     ' frmQuery.DefInstance is one shared form, so its list is emptied here to
                     ' keep items from reaching later tests.
                     LoginForm.Telnet.Disconnect()
                     query.ListResult.Items.Clear()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub LoadListLeavesTheListAloneOnAScreenWithoutNumberedRowsOrWithNoEntriesFound()
        OnUi(Sub()
                 Dim query = frmQuery.DefInstance
                 ' The first screen has labels but no numbered rows; the second, reached with
                 ' ENTER, reports no entries at row 23.
                 ShowScreens(Screen(Field(4, 2, "AUTHOR:"), Field(4, 14, "Doe, Jane")), Screen(Field(23, 2, "No Author Entries Found")))
                 Try
                     query.ListResult.Items.Add("kept")
                     Dim args As Object() = {CShort(0), False}
                     ' Nothing numbered on either screen leaves the flag False. The return is -1
                     ' on the label screen and 0 on the no-entries screen.
                     Assert.Equal(CShort(-1), CallPrivate(query, "LoadList", args))
                     Assert.False(CBool(args(1)))
                     LoginForm.Telnet.SendAid("ENTER")
                     Assert.Equal(CShort(0), CallPrivate(query, "LoadList", args))
                     Assert.False(CBool(args(1)))
                     ' "kept" survives both calls, so the list is emptied only when numbered rows
                     ' are found.
                     Assert.Equal({"kept"}, Items(query.ListResult))
                 Finally
                     LoginForm.Telnet.Disconnect()
                     query.ListResult.Items.Clear()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub FillBookDetailsReadsLabelsAndValuesThenTheCopiesOfEveryPage()
        OnUi(Sub()
                 Dim query = frmQuery.DefInstance
                 ' Labels sit at column 2 and values at column 14. A value continued at column 14
                 ' on the next row joins with a newline and a tab. Text at column 2 with no colon
                 ' ("  bridges") joins with a newline only and is trimmed. The second page repeats
                 ' the title under CONTINUED: and carries one more copy row.
                 ShowScreens(Screen(Field(1, 2, "FULL RECORD"), Field(4, 2, "AUTHOR:"), Field(4, 14, "Doe, Jane"),
                                    Field(5, 2, "TITLE:"), Field(5, 14, "Rivers and"), Field(6, 14, "their towns"), Field(7, 2, "  bridges"), Field(7, 14, "", "-", 66),
                                    Field(8, 1, Rule), Field(9, 3, "LOCATION:"), Field(9, 26, "CALL NUMBER:"), Field(9, 52, "STATUS:"),
                                    Field(10, 1, Copy("Main Library", "F277 .D6 2005", "Available")),
                                    Field(11, 1, Copy("Annex", "F277 .D6 2005 c.2", "Checked out")), Field(21, 2, "<F8>  FORward page")),
                             Screen(Field(4, 2, "CONTINUED:"), Field(4, 14, "Rivers and their towns"), Field(5, 1, Rule),
                                    Field(6, 3, "LOCATION:"), Field(6, 26, "CALL NUMBER:"), Field(6, 52, "STATUS:"),
                                    Field(7, 1, Copy("Archives", "F277 .D6 2005 c.3", "Library use only"))))
                 Try
                     ' FillBookDetails adds to whatever collection this field holds, and
                     ' BuildDetails leaves it Nothing, so a fresh one is set first.
                     FieldOf(query, "fBookDetails").SetValue(query, New Collection)
                     ' True reads the label/value pairs and then the copies; False, used for the
                     ' later page, reads only its copies. That is why CONTINUED: never becomes a
                     ' header.
                     CallPrivate(query, "FillBookDetails", True)
                     ' PF8 moves to the next page, as the row 21 hint on the first screen offers.
                     LoginForm.Telnet.SendAid("PF8")
                     CallPrivate(query, "FillBookDetails", False)

                     Dim book = CType(FieldOf(query, "fBookDetails").GetValue(query), Collection).Cast(Of Object).ToList()
                     Assert.Equal({"AUTHOR:|Doe, Jane", "TITLE:|Rivers and" & vbNewLine & vbTab & "their towns" & vbNewLine & "bridges"},
                                  book.OfType(Of HeaderItem).Select(Function(h) h.Title & "|" & h.Value))
                     ' The two headers come first, then the copies in page order, so skipping two
                     ' leaves exactly the three copies.
                     Assert.Equal({"Main Library|F277 .D6 2005|Available", "Annex|F277 .D6 2005 c.2|Checked out", "Archives|F277 .D6 2005 c.3|Library use only"},
                                  book.Skip(2).Cast(Of LocationItem).Select(Function(l) l.Location & "|" & l.CallNumber & "|" & l.Status))
                 Finally
                     LoginForm.Telnet.Disconnect()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub BuildDetailsListsEachLabelAboveItsIndentedValueAndPadsTheLocationTable()
        OnUi(Sub()
                 Dim query = frmQuery.DefInstance
                 Dim book As New Collection
                 book.Add(New HeaderItem With {.Title = "AUTHOR:", .Value = " Doe, Jane "})
                 book.Add(New HeaderItem With {.Title = "TITLE:", .Value = "Rivers and" & vbNewLine & vbTab & "their towns"})
                 book.Add(New LocationItem With {.Location = "Main Library", .CallNumber = "F277 .D6 2005", .Status = "Available"})
                 book.Add(New LocationItem With {.Location = "The special collections reading room", .CallNumber = "X", .Status = "Checked out - due 2024-05-12"})
                 FieldOf(query, "fBookDetails").SetValue(query, book)
                 Dim args As Object() = {Nothing, Nothing}
                 ' Both elements start as Nothing and receive the two texts BuildDetails writes
                 ' back: the header text in the first and the copy table in the second.
                 CallPrivate(query, "BuildDetails", args)

                 ' Each label stands on its own line with its trimmed value indented by a tab, one
                 ' tab per value line. Entries are separated by a blank line, and only a single
                 ' newline ends the last one.
                 Assert.Equal("AUTHOR:" & vbNewLine & vbTab & "Doe, Jane" & vbNewLine & vbNewLine &
                              "TITLE:" & vbNewLine & vbTab & "Rivers and" & vbNewLine & vbTab & "their towns" & vbNewLine, args(0))
                 ' Columns are 28, 28 and 20 wide, and each cell is padded or cut to that width.
                 ' The 36-character location keeps its first 28 characters ("The special
                 ' collections read"), and the status keeps its first 20.
                 Assert.Equal("LOCATION".PadRight(28) & "CALL NUMBER".PadRight(28) & "STATUS".PadRight(20) & vbNewLine &
                              "Main Library".PadRight(28) & "F277 .D6 2005".PadRight(28) & "Available".PadRight(20) & vbNewLine &
                              "The special collections read" & "X".PadRight(28) & "Checked out - due 20" & vbNewLine, args(1))
                 ' The collection is cleared after the text is built.
                 Assert.Null(FieldOf(query, "fBookDetails").GetValue(query))
             End Sub)
    End Sub

    <Fact>
    Public Sub ASingleHitOpensItsEntryAtOnceWithTheCopiesOfEveryPage()
        OnUi(Sub()
                 Try
                     LogInTo(LoginForm.opClem)
                     Assert.Equal({"Details"}, Search("okafor"))
                     ' A single hit opens the entry directly, so the result list stays empty and
                     ' the count reads 0.
                     Assert.Equal("Total Items: 0", frmQuery.DefInstance.lblResult.Text)
                     Assert.Contains("> FIELD 24 16 LON", TraceLines())
                     Dim copies = frmDetails.DefInstance.txtLocation.Text.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
                     ' Fifteen non-empty lines: the column header plus fourteen copies, gathered
                     ' across every detail page, from index 1 to index 14.
                     Assert.Equal(15, copies.Length)
                     Assert.StartsWith("Cooper Library", copies(1))
                     Assert.StartsWith("Distance Learning", copies(14))
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub AnUnexpectedScreenOnTheWayToClemsonDropsTheSessionAndEnablesTheLoginAgain()
        OnUi(Sub()
                 Try
                     PointHosts(ScreenHost({Screen(Field(2, 26, "INTRO")), Screen(Field(1, 2, "KLSVSEL1"))}))
                     ' The screen after INTRO is not the expected one, so navigation stops with
                     ' this message.
                     Assert.Equal({"Unexpected screen. Navegation failed!"}, LogInTo(LoginForm.opClem))
                     Assert.False(LoginForm.Telnet.IsConnected())
                     Assert.False(frmQuery.DefInstance.Visible)
                     ' And on Booleans is True only if the form and both of its buttons are
                     ' enabled again.
                     Assert.True(LoginForm.Enabled And LoginForm.cmdEnter.Enabled And LoginForm.cmdExit.Enabled)
                 Finally
                     RestoreHosts()
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub BeginWithoutWordsAsksForThemAndSendsNothing()
        OnUi(Sub()
                 Try
                     LogInTo(LoginForm.opClem)
                     ' A first search leaves the query form ready, with Begin enabled.
                     Search("zzzz")
                     Assert.True(frmQuery.DefInstance.cmdBegin.Enabled)
                     ' AID lines in the trace before the empty search; the count must be unchanged
                     ' afterwards, so an empty search sends no key to the host.
                     Dim sent = TraceLines().Where(Function(line) line.StartsWith("> AID")).Count()
                     Assert.Equal({"Please Enter the search string before searching"}, Search(""))
                     Assert.Equal(sent, TraceLines().Where(Function(line) line.StartsWith("> AID")).Count())
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheQueryFormQuitsTheSearchInstead()
        OnUi(Sub()
                 Try
                     LogInTo(LoginForm.opClem)
                     Dim query = frmQuery.DefInstance
                     ' Close does not dispose the form. It hides it, shows the login form and
                     ' drops the session, as QuitSearch would.
                     query.Close()
                     Assert.False(query.IsDisposed)
                     Assert.False(query.Visible)
                     Assert.True(LoginForm.Visible)
                     Assert.False(LoginForm.Telnet.IsConnected())
                 Finally
                     QuitSearch()
                 End Try
             End Sub)
    End Sub
End Class
