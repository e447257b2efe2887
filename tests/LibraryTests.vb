Public Class LibraryTests

    Private Shared Function Names(ByVal sel As SelectionForm) As String()
        Return sel.ReportList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("reportname").Value)).OrderBy(Function(n) n).ToArray()
    End Function

    Private Shared Function LibraryFile(ByVal data As TestData) As String
        Return File.ReadAllText(Path.Combine(data.Folder, "mylibrary.txt"))
    End Function

    <Fact>
    Public Sub FolderScanFillsTheLibraryAndRestartReloadsItWithColumnWidths()
        Dim data As New TestData()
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
                   Assert.Equal(Path.Combine(data.Reports, "sub"), CStr(sel.ReportList.Rows(RowOf(sel, "Stock2.rpt")).Cells("reportpath").Value))

                   ' The grid fills its width, so the widths saved are the ones it laid out, not the shipped ones.
                   Dim widths As Object() = data.Settings().Tables(1).Rows(0).ItemArray
                   Assert.Equal(sel.ReportList.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) CStr(c.Width)), widths.Cast(Of String)())
                   Assert.NotEqual("180", widths(0))
                   main.Close()
                   main = Start()
                   sel = Library(main)
                   Assert.Equal(4, sel.ReportList.Rows.Count)
                   Assert.Equal({colwidth0, colwidth1, colwidth2, colwidth3, colwidth4, colwidth5}, widths.Select(Function(w) CInt(w)))
                   Assert.Equal(widths.Select(Function(w) CInt(w)), sel.ReportList.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Width))
                   Assert.Single(d.Seen, Function(s) s.StartsWith("TipScreen"))
               End Sub)
    End Sub

    <Fact>
    Public Sub AddSpecificReportAndRefuseItAgain()
        Dim data As New TestData()
        Dim other As String = TestData.NewFolder()
        File.Move(data.Report("StockLevels.rpt"), Path.Combine(other, "StockLevels.rpt"))
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   For i As Integer = 1 To 2
                       ChooseFile(d, sel.newRepDiag, Path.Combine(other, "StockLevels.rpt"))
                       sel.ToolStripButton4.PerformClick()
                       Pump()
                   Next
                   Assert.Equal(3, sel.ReportList.Rows.Count)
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
                       d.Answer("ChgDescription", Sub(f)
                                                      Dialogs.Find(f, "TxtDescription").Text = text
                                                      CType(Dialogs.Find(f, "ChkUpdateReport"), CheckBox).Checked = answer
                                                      CType(Dialogs.Find(f, "OK_Button"), Button).PerformClick()
                                                  End Sub)
                       MouseOnGrid(sel, RowOf(sel, "StockLevels.rpt"), MouseButtons.Right)
                       sel.AddDescriptionToolStripMenuItem.PerformClick()
                       Assert.Equal(text, sel.ReportList.Rows(RowOf(sel, "StockLevels.rpt")).Cells("reportdescription").Value)
                       Assert.Contains(text, LibraryFile(data))
                       Assert.Equal(answer, File.ReadAllText(data.Report("StockLevels.rpt")).Contains(text))
                   Next
                   d.Click("ChgDescription", "Cancel_Button")
                   MouseOnGrid(sel, RowOf(sel, "StockLevels.rpt"), MouseButtons.Right)
                   sel.AddDescriptionToolStripMenuItem.PerformClick()
                   Assert.Equal("Weekly figures True", sel.ReportList.Rows(RowOf(sel, "StockLevels.rpt")).Cells("reportdescription").Value)
               End Sub)
    End Sub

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
                   For Each text As String In {"%", "*", "[a-z]", "it's"}
                       Search(sel, 0, text)
                       Assert.Empty(Names(sel))
                   Next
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
                   MouseOnGrid(sel, RowOf(sel, "CustomerList.rpt"), MouseButtons.Right)
                   sel.ViewDetails.PerformClick()
                   Pump()
                   Dim details As ReportDetails = main.MdiChildren.OfType(Of ReportDetails)().Single()
                   Assert.Equal({"Customer List", "Sales Office", "{Customers.Active} = true"},
                                {details.RepName.Text, details.Author.Text, details.Selcriteria.Text})
                   Dim tables As String() = details.TablesView.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
                   Assert.Equal({"Customers", "Towns"}, tables)
               End Sub)
    End Sub

End Class
