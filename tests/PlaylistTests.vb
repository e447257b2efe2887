''' <summary>
''' Checks the report library's playlists end to end on a UI thread: making and naming a playlist,
''' dropping reports onto it, saving their rules to playlistdetails.txt, reloading after a restart,
''' running or saving a whole playlist, and removing entries. The private helpers act for the user:
''' NewPlaylist types a name and clicks add, Drop and PressAndDrop select grid rows and call the
''' tree's drop handler, and SaveRules fills the rules form a drop opens. A dialog's answer must be
''' registered with Dialogs before the action that shows it, since each answer is taken by the first
''' dialog of its class.
''' </summary>
Public Class PlaylistTests

    Private Shared Function Playlist(ByVal sel As SelectionForm, ByVal name As String) As TreeNode
        ' Searches only the top-level nodes, by exact text, so it finds playlists but not reports,
        ' and gives Nothing when no playlist has that name, which the removal test relies on.
        Return sel.LibraryTree.Nodes.Cast(Of TreeNode)().FirstOrDefault(Function(n) n.Text = name)
    End Function

    Private Shared Function NewPlaylist(ByVal sel As SelectionForm, ByVal name As String) As TreeNode
        sel.NewPlayList.Text = name
        sel.BtnAddPlaylist.PerformClick()
        ' Returns the last top-level node whether or not the add was accepted; after a refused
        ' name that is an older playlist, so callers that test refusals ignore the result.
        Return sel.LibraryTree.Nodes(sel.LibraryTree.Nodes.Count - 1)
    End Function

    ''' <summary>Drags a report of the grid onto a node of the playlist tree.</summary>
    Private Shared Sub Drop(ByVal sel As SelectionForm, ByVal file As String, ByVal target As TreeNode)
        ' Clearing first leaves the named report as the only selected row, so exactly that report
        ' is dropped and no row left selected by an earlier step goes with it.
        sel.ReportList.ClearSelection()
        sel.ReportList.Rows(RowOf(sel, file)).Selected = True
        DropOn(sel, target)
    End Sub

    ''' <summary>Drops the grid's selected reports onto a node of the playlist tree.</summary>
    Private Shared Sub DropOn(ByVal sel As SelectionForm, ByVal target As TreeNode)
        ' Two pixels in from the node's top-left corner keeps the point inside its bounds, so the
        ' handler's hit test lands on this node and not on a neighbour or on empty space.
        DropAt(sel, New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + 2))
    End Sub

    ''' <summary>Drops the grid's selected reports at a point of the playlist tree.</summary>
    Private Shared Sub DropAt(ByVal sel As SelectionForm, ByVal point As Drawing.Point)
        ' DragEventArgs carry screen coordinates, so the tree-relative point is converted before
        ' the handler gets it.
        Dim at As Drawing.Point = sel.LibraryTree.PointToScreen(point)
        ' The handler is called directly with an empty DataObject; what gets dropped comes from
        ' the grid's selection, not from the event data.
        CallPrivate(sel, "LibraryTree_DragDrop", sel.LibraryTree, New DragEventArgs(New DataObject(), 0, at.X, at.Y, DragDropEffects.Copy, DragDropEffects.Copy))
        ' The short pump lets forms the drop shows, such as the rules form, appear before the
        ' caller looks for them.
        Pump(100)
    End Sub

    ''' <summary>
    ''' Presses the left button on a report of the grid, which starts the program's drag, and drops
    ''' the report on a node of the playlist tree. An Escape key message waiting in the window's queue
    ''' ends the runtime's drag loop, as no real button is held.
    ''' </summary>
    Private Shared Sub PressAndDrop(ByVal sel As SelectionForm, ByVal file As String, ByVal target As TreeNode)
        ' The key message is posted before the press, so it is already waiting when the drag
        ' starts on mouse-down; the drag loop reads it and returns, and DropOn then makes the drop
        ' itself.
        Post(sel.ReportList.Handle, &H100, Keys.Escape)
        MouseOnGrid(sel, RowOf(sel, file), MouseButtons.Left)
        DropOn(sel, target)
    End Sub

    ''' <summary>The rules form that the last drop opened.</summary>
    Private Shared Function OpenRulesForm() As SaveParameters
        ' Forms of other threads report InvokeRequired and are skipped, and of this thread's rules
        ' forms the last one listed is taken.
        Return Application.OpenForms.OfType(Of SaveParameters)().Last(Function(f) Not f.InvokeRequired)
    End Function

    ''' <summary>Fills the rules form that a drop opens and saves it.</summary>
    Private Shared Sub SaveRules(ByVal fileType As String, ByVal ParamArray values As String())
        Dim rules As SaveParameters = OpenRulesForm()
        For i As Integer = 0 To values.Length - 1
            ' Inputs sit at every second control from index 2, so values 0, 1 and 2 go to controls
            ' 2, 4 and 6; a ComboBox takes its value as the selected item, so the value must match
            ' one of its items, and any other control takes it as text.
            Dim input As Control = rules.Controls(2 + 2 * i)
            If TypeOf input Is ComboBox Then CType(input, ComboBox).SelectedItem = values(i) Else input.Text = values(i)
        Next
        ' The output type is set after the rule values and is not part of values, so a call with
        ' only a file type, as for CustomerList, fills no inputs.
        rules.filetype.SelectedItem = fileType
        rules.BtnSave.PerformClick()
    End Sub

    ''' <summary>"Monthly Sales": SalesByDate with rules, as Excel, then CustomerList, as PDF.</summary>
    Private Shared Function MonthlySales(ByVal sel As SelectionForm) As TreeNode
        Dim node As TreeNode = NewPlaylist(sel, "Monthly Sales")
        Drop(sel, "SalesByDate.rpt", node)
        ' The three values fill SalesByDate's three inputs in order; the run tests expect them
        ' back as StartDate on last week's Monday, EndDate today and Region West.
        SaveRules("Microsoft Excel", "Monday Of Last Week", "Current Date", "West")
        Drop(sel, "CustomerList.rpt", node)
        SaveRules("PDF")
        Return node
    End Function

    Private Shared Function Rules(ByVal data As TestData) As DataTable
        Dim ds As New DataSet
        ' The rules file is DataSet XML with one row per report in a playlist: reportname holds
        ' the report's full path, playlist the playlist name, outputtype the format, and
        ' parameter1 onward the rule values.
        ds.ReadXml(Path.Combine(data.Folder, "playlistdetails.txt"))
        ' A file with no rows left reads as no tables, so a new empty table is returned and its
        ' Rows are empty once every rule is removed.
        Return If(ds.Tables.Count = 0, New DataTable(), ds.Tables(0))
    End Function

    <Fact>
    Public Sub CreatePlaylistProperCasedRefusingBlankAndDuplicateNames()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   ' The typed name is proper-cased, each word getting a capital first letter.
                   Assert.Equal("Monthly Sales", NewPlaylist(sel, "monthly sales").Text)
                   ' A blank name, a name differing only in case from an existing playlist, and
                   ' the header's own name in lower case are each refused with a message and add
                   ' no node.
                   For Each name As String In {"", "MONTHLY SALES", "my playlists"}
                       NewPlaylist(sel, name)
                   Next
                   ' The My Playlists header stays first, and only the one accepted playlist
                   ' follows it.
                   Assert.Equal({"My Playlists", "Monthly Sales"}, sel.LibraryTree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                   Assert.Equal({"MessageBoxForm: Playlist cannot be blank",
                                 "MessageBoxForm: This Playlist Already Exists - Please select a different name",
                                 "MessageBoxForm: This Playlist Already Exists - Please select a different name"}, d.Messages())
               End Sub)
    End Sub

    <Fact>
    Public Sub DroppedReportsAreSavedWithTheirRulesAndComeBackAtStart()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   Dim node As TreeNode = MonthlySales(sel)
                   ' Expanding shows the playlist's report nodes, so they have bounds on the tree
                   ' to drop onto.
                   node.Expand()
                   ' Node 1 is CustomerList; dropping on a report node adds to the playlist
                   ' holding it, and SalesByDate is there already, so this gives the Already
                   ' Exists message and adds nothing.
                   Drop(sel, "SalesByDate.rpt", node.Nodes(1))
                   ' Node 0 is the My Playlists header, which refuses reports with the second
                   ' message.
                   Drop(sel, "StockLevels.rpt", sel.LibraryTree.Nodes(0))
                   ' Below the last node there is no playlist to drop on.
                   DropAt(sel, New Drawing.Point(5, sel.LibraryTree.ClientSize.Height - 5))
                   Assert.Equal(2, node.Nodes.Count)
                   Assert.Equal({"MessageBoxForm: The Report Already Exists In The Playlist",
                                 "MessageBoxForm: You cannot add reports to the My Playlists Header, Create a New List"}, d.Messages())

                   ' Rules are keyed by the report's full path in the test's report folder, not by
                   ' its file name.
                   Dim sales As String = data.Reports & "\SalesByDate.rpt"
                   Dim row As DataRow = Rules(data).Select("reportname = '" & sales & "'").Single()
                   Assert.Equal({"Monthly Sales", "Microsoft Excel", "Monday Of Last Week", "Current Date", "West"},
                                {row("playlist"), row("outputtype"), row("parameter1"), row("parameter2"), row("parameter3")})
                   ' Two rows, one per report: none of the refused drops wrote a rule.
                   Assert.Equal(2, Rules(data).Rows.Count)

                   main.Close()
                   ' Starting again rebuilds the tree from the saved files, and the reloaded
                   ' report nodes show full paths.
                   sel = Library(Start())
                   Assert.Equal({sales, data.Reports & "\CustomerList.rpt"},
                                Playlist(sel, "Monthly Sales").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub TypedRuleValuesAreSavedAndARulesFileThatCannotBeWrittenIsShown()
        Dim data As New TestData()
        ' The report file declares a connection and two parameters, a date and a string, which
        ' become the rules form's inputs at controls 2 and 4.
        File.WriteAllText(data.Report("Invoices.rpt"), "<report><connection database=""AccountsDB"" user=""reports"" password=""reports"" />" &
                          "<parameter name=""AsAt"" type=""DateField"" /><parameter name=""CustomerGroup"" type=""StringField"" /></report>")
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   Dim node As TreeNode = NewPlaylist(sel, "Month End")
                   ' CustomerGroup has no default values: its list is empty and its value typed.
                   Drop(sel, "Invoices.rpt", node)
                   Dim rulesForm As SaveParameters = OpenRulesForm()
                   ' Typed key by key because SelectedItem cannot pick a value from an empty list;
                   ' the first input is typed the same way.
                   TypeInto(CType(rulesForm.Controls(2), ComboBox), "3/2/2026")
                   TypeInto(CType(rulesForm.Controls(4), ComboBox), "Trade")
                   rulesForm.BtnSave.PerformClick()
                   ' The playlist holds one report, so the rules file has exactly one row.
                   Dim row As DataRow = Rules(data).Rows.Cast(Of DataRow)().Single()
                   Assert.Equal({"3/2/2026", "Trade"}, {row("parameter1"), row("parameter2")})

                   ' A rules file that cannot be written is shown, and the form stays for another try.
                   File.Delete(Path.Combine(data.Folder, "playlistdetails.txt"))
                   ' A directory with the rules file's name makes the next save fail when it
                   ' writes to that path.
                   Directory.CreateDirectory(Path.Combine(data.Folder, "playlistdetails.txt"))
                   Drop(sel, "CustomerList.rpt", node)
                   rulesForm = OpenRulesForm()
                   rulesForm.BtnSave.PerformClick()
                   ' Exactly one message: the failed write is reported and nothing else in this
                   ' test showed a message box.
                   Assert.Single(d.Messages())
                   Assert.True(rulesForm.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub RunPlaylistOpensAViewerPerReportWithTheSavedRules()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   ' Running uses the selected node, so the playlist is selected first, and the
                   ' logon answer is registered before the run asks for it.
                   sel.LibraryTree.SelectedNode = MonthlySales(sel)
                   Logon(d)
                   sel.RunPlaylistToolStripMenuItem.PerformClick()
                   Pump()
                   ' (DayOfWeek + 6) Mod 7 counts days since this week's Monday and 7 more go back
                   ' a week: on a Wednesday, 3 gives (3 + 6) Mod 7 = 2, so nine days back; on a
                   ' Sunday, 0 gives 6, so thirteen days back.
                   Dim lastMonday As Date = Today.AddDays(-7 - (Today.DayOfWeek + 6) Mod 7)
                   Dim shown As String() = Texts(main)
                   Assert.Equal(2, shown.Length)
                   ' The saved rule words become real dates when the playlist runs, and the viewer
                   ' shows them as Convert.ToString formats them.
                   Assert.Contains("StartDate: " & Convert.ToString(lastMonday) & vbCrLf, shown(0))
                   Assert.Contains("EndDate: " & Convert.ToString(Today) & vbCrLf, shown(0))
                   Assert.Contains("Region: West", shown(0))
                   ' Viewers come in the playlist's order: SalesByDate first, CustomerList second.
                   Assert.Contains("Report: Customer List", shown(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub RunAndSaveWritesEveryReportInItsRuleFormat()
        Dim data As New TestData()
        Dim target As String = TestData.NewFolder()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   sel.LibraryTree.SelectedNode = MonthlySales(sel)
                   ChooseFolder(d, target)
                   Logon(d)
                   sel.RunSaveToolStripMenuItem.PerformClick()
                   Pump()
                   ' A saved file is named by the report, the date as yyyyMMdd and an extension
                   ' from its rule, Excel giving .Xls and PDF .Pdf; sorting makes the check
                   ' independent of directory order.
                   Dim stamp As String = Today.ToString("yyyyMMdd")
                   Assert.Equal({"CustomerList" & stamp & ".Pdf", "SalesByDate" & stamp & ".Xls"},
                                Directory.GetFiles(target).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
                   Dim sales As String = File.ReadAllText(Path.Combine(target, "SalesByDate" & stamp & ".Xls"))
                   Assert.Contains("Format: Excel", sales)
                   Assert.Contains("Region: West", sales)
                   Assert.Empty(d.Messages())
               End Sub)
    End Sub

    <Fact>
    Public Sub PressedReportIsDroppedItsRuleInputsShowAndRunPlaylistAsksForMissingRules()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   Dim node As TreeNode = NewPlaylist(sel, "Weekly Sales")
                   ' CustomerList is selected first so the test shows that pressing on StockLevels
                   ' moves the selection and only the pressed report is dropped.
                   sel.ReportList.Rows(RowOf(sel, "CustomerList.rpt")).Selected = True
                   PressAndDrop(sel, "StockLevels.rpt", node)
                   Assert.Equal({data.Reports & "\StockLevels.rpt"}, node.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))

                   ' Every label and input of the rules form is inside it, covers no other control, and a label shows its whole text.
                   Dim rules As SaveParameters = OpenRulesForm()
                   Dim shown As Control() = rules.Controls.Cast(Of Control)().ToArray()
                   ' StockLevels has one parameter, and its rules form holds five controls in all.
                   Assert.Equal(5, shown.Length)
                   For Each c As Control In shown
                       Assert.True(rules.ClientRectangle.Contains(c.Bounds), c.Text)
                       Assert.DoesNotContain(shown, Function(o) o IsNot c AndAlso o.Bounds.IntersectsWith(c.Bounds))
                       If TypeOf c Is Label Then Assert.True(c.Width >= c.PreferredSize.Width, c.Text)
                   Next
                   ' Quitting closes the form without saving, so StockLevels gets no rules row.
                   rules.BtnQuit.PerformClick()

                   ' StockLevels has no saved rules: first no rules file at all, then no row in it.
                   Logon(d)
                   ' Each run answers the parameter prompt with its own minimum and looks for it
                   ' in a viewer, which proves the prompt came for StockLevels.
                   Dim runWith = Sub(minimum As String)
                                     d.Answer("GetParameters", Sub(f)
                                                                   Dialogs.Find(f, "MinQty").Text = minimum
                                                                   CType(Dialogs.Find(f, "Button1"), Button).PerformClick()
                                                               End Sub)
                                     sel.LibraryTree.SelectedNode = node
                                     sel.RunPlaylistToolStripMenuItem.PerformClick()
                                     Pump()
                                     Assert.Contains(Texts(main), Function(t) t.Contains("MinQty: " & minimum & vbCrLf))
                                 End Sub
                   ' Nothing has been saved yet, so there is no rules file and StockLevels is
                   ' prompted for.
                   runWith("5")
                   ' Saving SalesByDate's rules creates the file, but it has no row for
                   ' StockLevels, which is prompted for again.
                   Drop(sel, "SalesByDate.rpt", node)
                   SaveRules("PDF", "Current Date", "Current Date", "West")
                   runWith("7")
                   ' One viewer from the first run and two from the second, SalesByDate taking its
                   ' Region from the saved rules.
                   Assert.Equal(3, Viewers(main).Length)
                   Assert.Contains(Texts(main), Function(t) t.Contains("Region: West"))
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveFromListTakesOutAReportThenAWholePlaylist()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   Dim node As TreeNode = MonthlySales(sel)
                   ' Each playlist also has a file of its own in the data folder, named from
                   ' Playlist_ and the playlist name.
                   Dim file As String = Path.Combine(data.Folder, "Playlist_Monthly Sales.txt")
                   sel.LibraryTree.SelectedNode = node.Nodes(0)
                   ' With a report node selected only that report goes, from the playlist file and
                   ' from the rules, while CustomerList's row stays.
                   sel.RemoveFromListToolStripMenuItem.PerformClick()
                   Assert.DoesNotContain("SalesByDate", IO.File.ReadAllText(file))
                   Assert.Equal({data.Reports & "\CustomerList.rpt"}, Rules(data).Rows.Cast(Of DataRow)().Select(Function(r) r("reportname")))

                   sel.LibraryTree.SelectedNode = node
                   ' With the playlist node selected the whole playlist goes: its file is deleted
                   ' and its remaining rules row removed.
                   sel.RemoveFromListToolStripMenuItem.PerformClick()
                   Assert.False(IO.File.Exists(file))
                   Assert.Empty(Rules(data).Rows)
                   main.Close()
                   Assert.Null(Playlist(Library(Start()), "Monthly Sales"))
               End Sub)
    End Sub

End Class
