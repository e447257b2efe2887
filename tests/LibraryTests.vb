''' <summary>
''' Exercises the report library window: each test makes its own TestData folder, runs inside Ui.Run
''' and reaches the SelectionForm through Library. Checks read the grid through Names and RowOf and
''' the saved library through LibraryFile, so they cover both what is shown and what is written to
''' mylibrary.txt. Dialogs are answered ahead of time with d.Answer or ChooseFile. Search and
''' Describe replay the right-click, menu and key steps a user takes, in the order the form needs
''' them.
''' </summary>
Public Class LibraryTests

    ''' <summary>
    ''' Sorts the names so that assertions hold whatever order a sort or a filter leaves the grid
    ''' in.
    ''' </summary>
    Private Shared Function Names(ByVal sel As SelectionForm) As String()
        Return sel.ReportList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("reportname").Value)).OrderBy(Function(n) n).ToArray()
    End Function

    ''' <summary>
    ''' Reads the saved library as raw text, so Contains only shows that a name or description
    ''' appears somewhere in it.
    ''' </summary>
    Private Shared Function LibraryFile(ByVal data As TestData) As String
        Return File.ReadAllText(Path.Combine(data.Folder, "mylibrary.txt"))
    End Function

    <Fact>
    Public Sub FolderScanFillsTheLibraryAndRestartKeepsItAndAChangedColumnWidth()
        Dim data As New TestData()
        ' A copy in a subfolder and a file with the .rpt extension that is no report: the scan
        ' must go into subfolders and skip the file that fails to load, giving four names, not
        ' five.
        Directory.CreateDirectory(Path.Combine(data.Reports, "sub"))
        File.Copy(data.Report("StockLevels.rpt"), Path.Combine(data.Reports, "sub", "Stock2.rpt"))
        File.WriteAllText(Path.Combine(data.Reports, "notes.rpt"), "not a report")
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   Assert.Equal({"CustomerList.rpt", "SalesByDate.rpt", "Stock2.rpt", "StockLevels.rpt"}, Names(sel))
                   Dim row As DataGridViewRow = sel.ReportList.Rows(RowOf(sel, "SalesByDate.rpt"))
                   Assert.Equal({"Finance", "SalesDB", "Sales between two dates for one region"},
                                {row.Cells("reportauthor").Value, row.Cells("reportdatabase").Value, row.Cells("reportdescription").Value})
                   Assert.Contains("Stock2.rpt", LibraryFile(data))
                   ' reportpath holds the report's folder, not the full file name.
                   Assert.Equal(Path.Combine(data.Reports, "sub"), CStr(sel.ReportList.Rows(RowOf(sel, "Stock2.rpt")).Cells("reportpath").Value))

                   Dim widths = Function() sel.ReportList.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Width)
                   ' The default widths of the six columns, in grid order.
                   Assert.Equal({180, 260, 120, 120, 140, 300}, widths())
                   ' Changing a width is written at once, as text, to row 0 of settings table 1,
                   ' with no separate save step.
                   sel.ReportList.Columns(2).Width = 155
                   Assert.Equal("155", data.Settings().Tables(1).Rows(0)(2))
                   main.Close()
                   ' Restarting reads the library and the widths back from the files, so the four
                   ' rows and the width of 155 must survive.
                   main = Start()
                   sel = Library(main)
                   Assert.Equal(4, sel.ReportList.Rows.Count)
                   Assert.Equal({180, 260, 155, 120, 140, 300}, widths())
                   ' Only one tip screen is seen over both starts.
                   Assert.Single(d.Seen, Function(s) s.StartsWith("TipScreen"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddSpecificReportAndRefuseItAgain()
        Dim data As New TestData()
        Dim other As String = TestData.NewFolder()
        ' With StockLevels moved out of the scanned folder the library starts with two reports, so
        ' adding it from elsewhere makes three.
        File.Move(data.Report("StockLevels.rpt"), Path.Combine(other, "StockLevels.rpt"))
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   ' The same file is chosen twice; the second attempt is refused with a message,
                   ' and the count stays at three.
                   For i As Integer = 1 To 2
                       ChooseFile(d, sel.newRepDiag, Path.Combine(other, "StockLevels.rpt"))
                       sel.ToolStripButton4.PerformClick()
                       Pump()
                   Next
                   Assert.Equal(3, sel.ReportList.Rows.Count)
                   ' The author is read from the added report file itself.
                   Assert.Equal("Warehouse", sel.ReportList.Rows(RowOf(sel, "StockLevels.rpt")).Cells("reportauthor").Value)
                   Assert.Equal({"MessageBoxForm: This report already exists in the library"}, d.Messages())
                   Assert.Contains("StockLevels.rpt", LibraryFile(data))
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveReport()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   MouseOnGrid(sel, RowOf(sel, "CustomerList.rpt"), MouseButtons.Right)
                   sel.RemoveReportToolStripMenuItem.PerformClick()
                   Assert.Equal({"SalesByDate.rpt", "StockLevels.rpt"}, Names(sel))
                   Assert.DoesNotContain("CustomerList.rpt", LibraryFile(data))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddDescriptionChangesGridLibraryAndReportFile()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   For Each answer As Boolean In {False, True}
                       Dim text As String = "Weekly figures " & answer.ToString()
                       Describe(d, sel, "StockLevels.rpt", text, answer)
                       Assert.Equal(text, sel.ReportList.Rows(RowOf(sel, "StockLevels.rpt")).Cells("reportdescription").Value)
                       Assert.Contains(text, LibraryFile(data))
                       ' The text goes into the .rpt file only when the update box is ticked; the
                       ' grid and the library file change either way.
                       Assert.Equal(answer, File.ReadAllText(data.Report("StockLevels.rpt")).Contains(text))
                   Next
                   ' The next dialog is cancelled, so the grid must keep the text from the last
                   ' OK.
                   d.Click("ChgDescription", "Cancel_Button")
                   MouseOnGrid(sel, RowOf(sel, "StockLevels.rpt"), MouseButtons.Right)
                   sel.AddDescriptionToolStripMenuItem.PerformClick()
                   Assert.Equal("Weekly figures True", sel.ReportList.Rows(RowOf(sel, "StockLevels.rpt")).Cells("reportdescription").Value)
               End Sub)
    End Sub

    ''' <summary>
    ''' Sets up the ChgDescription answer first, then right-clicks the report's row and picks Add
    ''' Description, so the menu acts on that row.
    ''' </summary>
    Private Shared Sub Describe(ByVal d As Dialogs, ByVal sel As SelectionForm, ByVal file As String, ByVal text As String, ByVal intoReport As Boolean)
        d.Answer("ChgDescription", Sub(f)
                                       Dialogs.Find(f, "TxtDescription").Text = text
                                       CType(Dialogs.Find(f, "ChkUpdateReport"), CheckBox).Checked = intoReport
                                       CType(Dialogs.Find(f, "OK_Button"), Button).PerformClick()
                                   End Sub)
        MouseOnGrid(sel, RowOf(sel, file), MouseButtons.Right)
        sel.AddDescriptionToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Reorders the grid's rows in place, so a row's index no longer follows the order of the
    ''' library; the test below relies on this to show that the clicked row is the one acted on.
    ''' </summary>
    Private Shared Sub Sort(ByVal sel As SelectionForm, ByVal column As String)
        sel.ReportList.Sort(sel.ReportList.Columns(column), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    <Fact>
    Public Sub RemoveAndDescribeTheClickedReportAfterASortOrASearchAndClearTheSearch()
        Dim data As New TestData()
        Dim other As String = TestData.NewFolder()
        For Each file As String In {"SalesByDate.rpt", "StockLevels.rpt"}
            IO.File.Move(data.Report(file), Path.Combine(other, file))
        Next
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   ' The library holds CustomerList, SalesByDate, StockLevels in this order.
                   For Each file As String In {"SalesByDate.rpt", "StockLevels.rpt"}
                       ChooseFile(d, sel.newRepDiag, Path.Combine(other, file))
                       sel.ToolStripButton4.PerformClick()
                       Pump()
                   Next

                   ' The new text moves StockLevels from the middle to the end of the sorted grid.
                   Sort(sel, "reportdescription")
                   ' Sorted by description, StockLevels sits at another index than in the library,
                   ' so text landing in its file and not in SalesByDate's shows the clicked row
                   ' was used.
                   Describe(d, sel, "StockLevels.rpt", "Zero stock", True)
                   Assert.Contains("Zero stock", File.ReadAllText(Path.Combine(other, "StockLevels.rpt")))
                   Assert.DoesNotContain("Zero stock", File.ReadAllText(Path.Combine(other, "SalesByDate.rpt")))

                   Sort(sel, "reportauthor")
                   ' Sorted by author, SalesByDate again sits at another index than in the
                   ' library.
                   MouseOnGrid(sel, RowOf(sel, "SalesByDate.rpt"), MouseButtons.Right)
                   sel.RemoveReportToolStripMenuItem.PerformClick()
                   Assert.Equal({"CustomerList.rpt", "StockLevels.rpt"}, Names(sel))

                   ' With the filter on, only StockLevels is shown; the library file must still
                   ' hold the hidden CustomerList after the edit.
                   Search(sel, 0, "Stock")
                   Describe(d, sel, "StockLevels.rpt", "Low stock", False)
                   Assert.Contains("CustomerList.rpt", LibraryFile(data))
                   Assert.Contains("Low stock", LibraryFile(data))
                   Search(sel, 0, "Stock")
                   ' Under the filter, row 0 is StockLevels, so removing it must drop only that
                   ' report and leave the hidden CustomerList in the file.
                   MouseOnGrid(sel, 0, MouseButtons.Right)
                   sel.RemoveReportToolStripMenuItem.PerformClick()
                   Assert.Contains("CustomerList.rpt", LibraryFile(data))
                   Assert.DoesNotContain("StockLevels.rpt", LibraryFile(data))

                   ' A search that matches nothing, then the clear button, must bring back every
                   ' remaining row, the header texts and the widths held in the shared colwidth
                   ' fields.
                   Search(sel, 0, "zzz")
                   sel.ToolStripButton5.PerformClick()
                   Assert.Equal({"CustomerList.rpt"}, Names(sel))
                   Assert.Equal({"Report Name", "Report Description", "Report Author", "Report Database", "Added Date", "Report Path"},
                                sel.ReportList.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
                   Assert.Equal({colwidth0, colwidth1, colwidth2, colwidth3, colwidth4, colwidth5},
                                sel.ReportList.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Width))
               End Sub)
    End Sub

    ''' <summary>
    ''' Right-clicks the header of the chosen column (row -1), closes the menu that opens, types the
    ''' text and sends Return to the private key handler, which runs the search on that column.
    ''' </summary>
    Private Shared Sub Search(ByVal sel As SelectionForm, ByVal column As Integer, ByVal text As String)
        MouseOnGrid(sel, -1, MouseButtons.Right, column:=column)
        sel.ContextMenuStrip3.Close()
        sel.ToolSBox.Text = text
        CallPrivate(sel, "ToolSBox_KeyDown", sel.ToolSBox, New KeyEventArgs(Keys.Return))
    End Sub

    <Fact>
    Public Sub ColumnSearchAndClearingTheFilter()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   ' Column 2 is the author: "ware" matches inside "Warehouse" despite the capital
                   ' W, so the match is by part of the text and ignores case.
                   Search(sel, 2, "ware")
                   Assert.Equal({"StockLevels.rpt"}, Names(sel))
                   Assert.True(sel.ToolStripButton5.Visible)
                   sel.ToolStripButton5.PerformClick()
                   Assert.Equal(3, sel.ReportList.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ColumnSearchTakesWildcardsAndQuotesLiterally()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   ' Each has a special meaning as a wildcard, a character range or a quote, and
                   ' none appears in any name, so an empty grid shows they are matched as plain
                   ' text.
                   For Each text As String In {"%", "*", "[a-z]", "it's"}
                       Search(sel, 0, text)
                       Assert.Empty(Names(sel))
                   Next
                   ' Column 4 is the added date; all three reports were added during this run, so
                   ' the current year matches each of them.
                   Search(sel, 4, CStr(Now.Year))
                   Assert.Equal(3, sel.ReportList.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ViewDetailsShowsTheClickedReport()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   ' Skips the grid's blank new row and takes the text of the first cell.
                   Dim lines = Function(view As DataGridView) view.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value))
                   MouseOnGrid(sel, RowOf(sel, "CustomerList.rpt"), MouseButtons.Right)
                   sel.ViewDetails.PerformClick()
                   Pump()
                   ' Exactly one details window exists after the first click.
                   Dim details As ReportDetails = main.MdiChildren.OfType(Of ReportDetails)().Single()
                   Assert.Equal({"Customer List", "Sales Office", "{Customers.Active} = true"},
                                {details.RepName.Text, details.Author.Text, details.Selcriteria.Text})
                   Assert.Equal({"Customers", "Towns"}, lines(details.TablesView))
                   Assert.Empty(lines(details.ParamView))

                   MouseOnGrid(sel, RowOf(sel, "SalesByDate.rpt"), MouseButtons.Right)
                   sel.ViewDetails.PerformClick()
                   Pump()
                   details = main.MdiChildren.OfType(Of ReportDetails)().Last()
                   ' The parameters of SalesByDate appear in the order the report file lists them.
                   Assert.Equal({"StartDate", "EndDate", "Region"}, lines(details.ParamView))
               End Sub)
    End Sub

End Class
