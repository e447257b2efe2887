' Keeps a library of Crystal Reports files and user playlists, and runs or exports those reports.
' The library is saved as DataSet XML in mylibrary.txt, which readxml loads into Reportdt and
' binds to the ReportList grid. Folder scans (getfiledetails, then addfiletolibrary, then
' addtodataset) add rows, and writexml saves and reloads the file. Playlists are Playlist_ files
' shown as top-level tree nodes whose children hold full report paths; dropping grid rows on a
' playlist adds nodes, opens rule entry and rewrites the file. Running, saving and exporting go
' through the shared creport document: checkreportsecurity logs it on, and parameters come from
' GetParameters or from rule rows in playlistdetails.txt. Steps pass work along through shared
' values such as reportname, fullpath, saveplaylist, runreport and selfolders, so each must be set
' before the step that reads it.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel


Public Class SelectionForm

    Private datatable1 As DataTable

    ''' <summary>
    ''' Double-clicking the form's own surface, not a child control, maximizes it.
    ''' </summary>
    Private Sub SelectionForm_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub SelectionForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Load runs in one of two modes, chosen by passedreport. With a report passed in, the form
    ''' only prepares that report and stays minimized. Otherwise it sets up the grid, the playlist
    ''' tree and the library for interactive use.
    ''' </summary>
    Private Sub SelectionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' For a String, "<> Nothing" compares against the empty string in Visual Basic, so both
        ' Nothing and "" select the interactive mode.
        If passedreport <> Nothing Then
            Me.WindowState = FormWindowState.Minimized

            ' runthereport reads the shared reportname, so it is set first. "param" sets
            ' filenoshow to 0 and asks GetParameters for values when the report has parameters,
            ' but opens no viewer. The viewer opens later in SelectionForm_Shown if runreport ends
            ' as 1.
            reportname = passedreport
            runthereport("param")

        Else

            ' One full row is selected per click; the drag in ReportList_MouseDown and the
            ' playlist drop both work on ReportList.SelectedRows.
            With ReportList
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .BorderStyle = BorderStyle.Fixed3D
                .RowHeadersDefaultCellStyle.BackColor = Color.Aqua
            End With


            Me.MaximizeBox = True
            Me.WindowState = FormWindowState.Maximized

            Dim treenode As TreeNode
            ' The header is the first top-level node, and getplaylists appends one top-level node
            ' per playlist file after it. LibraryTree_DragDrop recognizes the header only by the
            ' text "My Playlists", so the two must keep the same text.
            treenode = LibraryTree.Nodes.Add("My Playlists")
            treenode.NodeFont = New Font("Arial", 10, FontStyle.Bold)
            ' readxml comes first because, when no library file exists, it shows the tip screen
            ' and starts a folder search before the playlists are listed.
            readxml()
            getplaylists()


            ' The clear button appears only after a search in ToolSBox_KeyDown has bound the grid
            ' to search results.
            TSBtnClear.Visible = False

            ToolStripStatusLabel1.Visible = True
            ToolStripStatusLabel1.Text = licstatus

        End If
    End Sub

    ''' <summary>
    ''' Started with passedreport, the viewer of the report that was run opens once this form is
    ''' shown, so that the form, minimized, stays behind it.
    ''' </summary>
    Private Sub SelectionForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Both tests are evaluated, because And does not short-circuit. runthereport sets
        ' runreport to 1 itself for a report without parameters; for one with parameters the value
        ' is left to GetParameters.
        If passedreport <> Nothing And runreport = 1 Then
            Dim frm As New ShowReport()

            frm.MdiParent = MDIParent1
            frm.Show()
            ' TopMost is set after Show, keeping the viewer above other windows while this form
            ' stays minimized behind it.
            frm.TopMost = True
        End If

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text fits inside a single-quoted literal of a
    ''' DataTable.Select expression: it's becomes it''s and cannot end the literal early. Nothing is
    ''' returned unchanged. Every Select in this form builds its literals through this function or
    ''' liketext.
    ''' </summary>
    Private Function filtertext(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Prepares text for a LIKE pattern. filtertext doubles the quotes first, then each [, ], * and
    ''' % is wrapped in brackets so it matches itself instead of acting as a wildcard. For example,
    ''' 50%'s becomes 50[%]''s, which ToolSBox_KeyDown places between % wildcards.
    ''' </summary>
    Private Function liketext(ByVal value As String) As String
        If value Is Nothing Then Return value
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In filtertext(value)
            If ch = "["c Or ch = "]"c Or ch = "*"c Or ch = "%"c Then
                sb.Append("[").Append(ch).Append("]")
            Else
                sb.Append(ch)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Loads the library into ReportDS and Reportdt and binds it to ReportList, with three
    ''' outcomes. A file that yields a table is shown through showlibrary. A file that yields no
    ''' table gets the six-column schema built here. A missing file gets the same schema, then the
    ''' tip screen and a folder search. writexml calls this after every save, so it is also the
    ''' reload step.
    ''' </summary>
    Sub readxml()

        If File.Exists(datafolder & "\mylibrary.txt") = True Then

            ' Clear empties every table of ReportDS but keeps the tables, so rows read from the
            ' file do not pile onto rows from an earlier load.
            ReportDS.Clear()
            ReportDS.ReadXml(datafolder & "\mylibrary.txt")

            ' writexml saves the table as "Reports"; the lower-case lookup still finds it, because
            ' DataSet table names match without regard to case when no two differ only by case.
            Reportdt = ReportDS.Tables("reports")

            ' The grid is bound before the table check. When the file holds no table, Reportdt is
            ' Nothing at this point and is replaced below.
            ReportList.DataSource = Reportdt

            If ReportDS.Tables.Count = 0 Then
                Reportdt = New DataTable("Reports")

                ' Keep the column order reportname, reportdescription, reportauthor,
                ' reportdatabase, addeddate, reportpath. Grid captions and widths are set by index
                ' 0 to 5, writexml copies indexes 2 to 4 by position, and ToolSBox_KeyDown copies
                ' search rows by position.
                Dim column As DataColumn = New DataColumn("reportname")
                column.DataType = Type.GetType("System.String")
                Reportdt.Columns.Add(column)

                Dim column5 As DataColumn = New DataColumn("reportdescription")
                column5.DataType = Type.GetType("System.String")
                Reportdt.Columns.Add(column5)


                Dim column1 As DataColumn = New DataColumn("reportauthor")
                column1.DataType = Type.GetType("System.String")
                Reportdt.Columns.Add(column1)

                Dim column2 As DataColumn = New DataColumn("reportdatabase")
                column2.DataType = Type.GetType("System.String")
                Reportdt.Columns.Add(column2)

                Dim column3 As DataColumn = New DataColumn("addeddate")
                column3.DataType = Type.GetType("System.String")
                Reportdt.Columns.Add(column3)

                Dim column4 As DataColumn = New DataColumn("reportpath")
                column4.DataType = Type.GetType("System.String")
                Reportdt.Columns.Add(column4)


                ' ReportDS had no table, so the new one becomes Tables(0), which is the table
                ' addtodataset inserts into when it is given ReportDS.
                ReportDS.Tables.Add(Reportdt)
                ReportList.DataSource = Reportdt

                ReportList.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
                ReportList.Columns(0).HeaderText = "Report Name"
                ReportList.Columns(1).HeaderText = "Report Description"
                ReportList.Columns(2).HeaderText = "Report Author"
                ReportList.Columns(3).HeaderText = "Report Database"
                ReportList.Columns(4).HeaderText = "Added Date"
                ReportList.Columns(5).HeaderText = "Report Path"

                ' Widths come from the shared colwidth values that ReportList_ColumnWidthChanged
                ' keeps and saves in crystaldt.txt, so a resized column keeps its width across
                ' runs.
                ReportList.Columns(1).Width = colwidth1
                ReportList.Columns(0).Width = colwidth0
                ReportList.Columns(2).Width = colwidth2
                ReportList.Columns(3).Width = colwidth3
                ReportList.Columns(4).Width = colwidth4
                ReportList.Columns(5).Width = colwidth5

                ' Header captions are centred, as showlibrary does when the file already has data.
                Dim i As Integer
                For i = 0 To 5
                    ReportList.Columns.Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next

                ReportList.Refresh()

            Else

                ' EnableResizing lets the user drag the row-header width; showlibrary does not set
                ' this itself.
                ReportList.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
                showlibrary()

            End If
        Else
            ' No library file exists, as on a first run. The same empty schema is created so that
            ' a scan has a table to add rows to.
            Reportdt = New DataTable("Reports")

            Dim column As DataColumn = New DataColumn("reportname")
            column.DataType = Type.GetType("System.String")
            Reportdt.Columns.Add(column)

            Dim column5 As DataColumn = New DataColumn("reportdescription")
            column5.DataType = Type.GetType("System.String")
            Reportdt.Columns.Add(column5)


            Dim column1 As DataColumn = New DataColumn("reportauthor")
            column1.DataType = Type.GetType("System.String")
            Reportdt.Columns.Add(column1)

            Dim column2 As DataColumn = New DataColumn("reportdatabase")
            column2.DataType = Type.GetType("System.String")
            Reportdt.Columns.Add(column2)

            Dim column3 As DataColumn = New DataColumn("addeddate")
            column3.DataType = Type.GetType("System.String")
            Reportdt.Columns.Add(column3)

            Dim column4 As DataColumn = New DataColumn("reportpath")
            column4.DataType = Type.GetType("System.String")
            Reportdt.Columns.Add(column4)


            ReportDS.Tables.Add(Reportdt)
            ReportList.DataSource = Reportdt

            ReportList.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            ReportList.Columns(0).HeaderText = "Report Name"
            ReportList.Columns(1).HeaderText = "Report Description"
            ReportList.Columns(2).HeaderText = "Report Author"
            ReportList.Columns(3).HeaderText = "Report Database"
            ReportList.Columns(4).HeaderText = "Added Date"
            ReportList.Columns(5).HeaderText = "Report Path"

            ReportList.Columns(1).Width = colwidth1
            ReportList.Columns(0).Width = colwidth0
            ReportList.Columns(2).Width = colwidth2
            ReportList.Columns(3).Width = colwidth3
            ReportList.Columns(4).Width = colwidth4
            ReportList.Columns(5).Width = colwidth5

            ReportList.Refresh()
            ' TipScreen is shown modally, then searchthedatabase lets the user pick a folder to
            ' scan. Cancelling the folder dialog leaves the library empty, and no file is written.
            TipScreen.ShowDialog()
            searchthedatabase()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the playlist nodes from the data folder. Each file whose path contains Playlist_
    ''' becomes a bold top-level node, and each row of its table becomes a child node holding a full
    ''' report path.
    ''' </summary>
    Sub getplaylists()

        Dim qfile As String

        Dim strArray() As String
        strArray = Directory.GetFiles(datafolder)

        For Each qfile In strArray

            ' The test runs on the whole path, not just the file name, and InStr below takes the
            ' first Playlist_ it finds.
            If qfile.Contains("Playlist_") Then

                Dim locnum As Integer
                locnum = InStr(qfile, "Playlist_")


                Dim dset As New DataSet()
                Dim ptable As New DataTable()

                dset.ReadXml(qfile)
                ptable = dset.Tables("playlist")

                Dim treenode As TreeNode
                ' The playlist name is the text after Playlist_, minus a four-character extension.
                ' For C:\Data\Playlist_Weekly.txt, InStr gives 9, so Mid starts at 18 and takes 27
                ' - 9 - 12 = 6 characters, giving Weekly.
                treenode = LibraryTree.Nodes.Add(Mid(qfile, locnum + 9, qfile.Length - locnum - 12))
                treenode.NodeFont = New Font("Arial", 10, FontStyle.Bold)

                ' A file that yields no table leaves ptable Nothing, so the playlist appears with
                ' no reports.
                If dset.Tables.Count > 0 Then
                    For Each row As DataRow In ptable.Rows
                        Dim rnode As TreeNode
                        ' Column 0 holds the full report path written by writeplaylist. The run
                        ' and save menu handlers load this text as a file path, and the duplicate
                        ' check in LibraryTree_DragDrop compares against it.
                        rnode = treenode.Nodes.Add(row(0).ToString)
                        rnode.NodeFont = New Font("Arial", 8, FontStyle.Regular)
                        ' Image index 1 marks report nodes; playlist nodes keep the default image.
                        rnode.ImageIndex = 1
                    Next

                End If

            End If
        Next

    End Sub


    ''' <summary>
    ''' Level 0 nodes are playlists (or the "My Playlists" header) and get Run Playlist. Level 1
    ''' nodes hold full report paths and get Run Report. reportname takes the node text, which is
    ''' the path RunPlaylistReportToolStripMenuItem_Click opens.
    ''' </summary>
    Private Sub LibraryTree_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LibraryTree.MouseUp

        Dim mymenu As New ContextMenu()

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim mytreenode As TreeNode
            mytreenode = LibraryTree.GetNodeAt(e.X, e.Y)


            If mytreenode IsNot Nothing Then
                LibraryTree.SelectedNode = mytreenode
                ' reportname takes the node text even for a top-level node, where it is a playlist
                ' name rather than a path; only the report-level menu item uses it as a path.
                LibraryTree.Text = mytreenode.Text
                reportname = mytreenode.Text

                If mytreenode.Level = 0 Then
                    RunPlaylistToolStripMenuItem.Visible = True
                    RunPlaylistReportToolStripMenuItem.Visible = False
                Else
                    RunPlaylistToolStripMenuItem.Visible = False
                    RunPlaylistReportToolStripMenuItem.Visible = True
                End If

                ' Remove is offered at both levels; RemoveFromListToolStripMenuItem_Click tells
                ' them apart by Level.
                RemoveFromListToolStripMenuItem.Visible = True

            Else
                RunPlaylistToolStripMenuItem.Visible = False
                RunPlaylistReportToolStripMenuItem.Visible = False
                RemoveFromListToolStripMenuItem.Visible = False
            End If

            ' The menu is shown even over empty space, where all three items are hidden.
            ContextMenuStrip1.Show(LibraryTree, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Opens a viewer for one playlist report, using the path LibraryTree_MouseUp left in
    ''' reportname. Unlike runthereport, it loads creport directly, without logging on through
    ''' checkreportsecurity. With parameters, GetParameters decides runreport; without them,
    ''' runreport becomes 1 and the viewer opens at once.
    ''' </summary>
    Private Sub RunPlaylistReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunPlaylistReportToolStripMenuItem.Click

        If File.Exists(reportname) = True Then

            Dim frm As New ShowReport()
            ' filenoshow 0 is the same value runthereport uses for its "run" mode.
            filenoshow = 0

            creport.Load(reportname, OpenReportMethod.OpenReportByTempCopy)
            Dim paramcount As Integer
            paramcount = creport.DataDefinition.ParameterFields.Count

            If paramcount <> 0 Then

                ' crParameterFieldDefinitions is set before GetParameters is shown, the same order
                ' runthereport uses.
                crParameterFieldDefinitions = creport.DataDefinition.ParameterFields

                GetParameters.ShowDialog()

            Else
                runreport = 1

            End If


            If runreport = 1 Then


                frm.MdiParent = MDIParent1
                frm.Show()
            End If

        Else
            ' A deleted or moved report file stays in the playlist; only this message is shown.
            MessageBox.Show("The Report File No Longer Exists")

        End If


    End Sub

    ''' <summary>
    ''' Scans a chosen folder tree for reports, then writexml saves the library and reloads the
    ''' grid. The progress bar is visible only while the scan runs.
    ''' </summary>
    Private Sub BtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSearch.Click
        Dim folder As Integer = FolderDiag.ShowDialog()
        If folder = DialogResult.OK Then
            ProgressBar1.Visible = True
            getfiledetails(FolderDiag.SelectedPath)
            writexml()

            ProgressBar1.Visible = False


        End If
    End Sub

    ''' <summary>
    ''' Walks a folder tree depth first: every subfolder is scanned before the files of the folder
    ''' itself, and each file whose path contains .rpt goes to addfiletolibrary. A failure inside a
    ''' subfolder, such as a folder that cannot be listed, is caught in the parent's loop and the
    ''' walk goes on. A failure listing the starting folder reaches the caller.
    ''' </summary>
    Sub getfiledetails(ByVal subdirect As String)
        Dim i As Integer = 0
        Dim fcounter As Integer
        Dim allFolders As String() = Directory.GetDirectories(subdirect)
        Dim numFolders As Integer = allFolders.Length
        Dim numFiles As Integer

        Dim folders As String
        For Each folders In allFolders

            ' The label shows the number of subfolders at the level being scanned, so it changes
            ' as the walk enters and leaves folders.
            Progress.Text = CStr(numFolders) & " Folders found"
            i = i + 1

            Try

                getfiledetails(folders)

            Catch ex As Exception

            End Try

            ' The / operator gives a Double that is rounded into the Integer: with 3 of 8 folders
            ' done, 37.5 rounds to 38, because banker's rounding goes to the even neighbour. The
            ' loop runs only when there is at least one folder, so the divisor is never zero. The
            ' bar restarts at each folder level rather than showing the whole walk.
            fcounter = (i / numFolders) * 100
            ProgressBar1.Value = fcounter
            ProgressBar1.Refresh()
        Next

        ' The parent window's search bar is made visible here; this method does not hide it again.
        MDIParent1.SearchProgressBar.Visible = True

        Dim strArray() As String
        Dim sfile As String
        strArray = Directory.GetFiles(subdirect)
        i = 0

        numFiles = strArray.Length

        For Each sfile In strArray

            i = i + 1
            ' Files use the same percentage as folders, so file 1 of 4 gives 25. The bar reaches
            ' 100 for each folder's files.
            fcounter = (i / numFiles) * 100
            ProgressBar1.Value = fcounter
            ProgressBar1.Refresh()
            ' Any path containing .rpt is tried; a file that fails to load as a report is skipped
            ' inside addfiletolibrary.
            If sfile.Contains(".rpt") Then

                addfiletolibrary(sfile)

            End If

        Next

    End Sub


    ''' <summary>
    ''' Keeps the six shared widths current and writes them, with the rest of systemds, to
    ''' crystaldt.txt after every change. systemds must already have a second table whose row 0 has
    ''' at least six columns. Width changes made by code, as in showlibrary, also fire this handler
    ''' and rewrite the file.
    ''' </summary>
    Private Sub ReportList_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles ReportList.ColumnWidthChanged

        Select Case e.Column.Index
            Case 0
                colwidth0 = e.Column.Width
            Case 1
                colwidth1 = e.Column.Width
            Case 2
                colwidth2 = e.Column.Width
            Case 3
                colwidth3 = e.Column.Width
            Case 4
                colwidth4 = e.Column.Width
            Case 5
                colwidth5 = e.Column.Width
        End Select

        systemds.Tables(1).Rows(0)(0) = colwidth0
        systemds.Tables(1).Rows(0)(1) = colwidth1
        systemds.Tables(1).Rows(0)(2) = colwidth2
        systemds.Tables(1).Rows(0)(3) = colwidth3
        systemds.Tables(1).Rows(0)(4) = colwidth4
        systemds.Tables(1).Rows(0)(5) = colwidth5

        systemds.WriteXml(datafolder & "\crystaldt.txt")


    End Sub

    Private Sub ReportList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ReportList.MouseDoubleClick

    End Sub

    ''' <summary>
    ''' Handles presses on the report grid. Any press over a row first sets reportname to the
    ''' folder\file of that row. A single left press starts a drag, a double press runs the report,
    ''' a right press on a cell opens the report menu, and a right press elsewhere records the
    ''' column for searching.
    ''' </summary>
    Private Sub ReportList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ReportList.MouseDown


        Dim ht As Windows.Forms.DataGridView.HitTestInfo = ReportList.HitTest(e.X, e.Y)


        If ht.RowIndex >= 0 Then
            reportname = ReportList.Rows(ht.RowIndex).Cells("reportpath").Value & "\" & _
                    ReportList.Rows(ht.RowIndex).Cells("reportname").Value
        End If

        If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 1 Then

            If ht.RowIndex >= 0 Then

                ' A single left press on a row selects it and starts dragging it to a playlist.
                ' DoDragDrop returns only when the drag ends, and the drop handler reads
                ' ReportList.SelectedRows directly.
                ReportList.ClearSelection()
                ReportList.Rows(ht.RowIndex).Selected = True
                ReportList.DoDragDrop(ReportList.SelectedRows, DragDropEffects.Copy)

            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 2 And ht.RowIndex >= 0 Then

            ' A double press arrives as a MouseDown with Clicks = 2. rowindex is kept for later
            ' menu actions, and runthereport opens the viewer.
            reportname = ReportList.Rows(ht.RowIndex).Cells("reportpath").Value & "\" & _
                      ReportList.Rows(ht.RowIndex).Cells("reportname").Value

            rowindex = ht.RowIndex
            runthereport("run")

        ElseIf e.Button = Windows.Forms.MouseButtons.Left And ht.RowIndex >= 0 Then
            ' A left press with more than two clicks on a row does nothing.
            Exit Sub

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then


            ' On a cell, only that row is selected, so the report menu's actions, which read the
            ' selection or rowindex, act on the row under the mouse.
            If ht.Type = DataGridViewHitTestType.Cell And Not ht.Type = DataGridViewHitTestType.RowHeader Then
                reportname = ReportList.Rows(ht.RowIndex).Cells("reportpath").Value & "\" & _
                                       ReportList.Rows(ht.RowIndex).Cells("reportname").Value

                rowindex = ht.RowIndex
                ReportList.ClearSelection()
                ReportList.Rows(rowindex).Selected = True
                ContextMenuStrip2.Show(ReportList, New Point(e.X, e.Y))
            Else

                ' For a hit that is not a cell, such as a column header, colindex records the
                ' column that ToolSBox_KeyDown searches in. Right-clicking the Report Author
                ' header sets colindex to 2, so the next search matches reportauthor.
                ' ContextMenuStrip3 opens only when the hit has a column index.
                colindex = ht.ColumnIndex
                rowindex = ht.RowIndex

                If colindex > -1 Then

                    ContextMenuStrip3.Location = ReportList.PointToScreen(e.Location)
                    ContextMenuStrip3.Show(ReportList, e.X, e.Y)

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The drag carries the selected node's text and allows copy or move. With no node selected,
    ''' the resulting exception is caught and the user is asked to reselect.
    ''' </summary>
    Private Sub LibraryTree_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles LibraryTree.ItemDrag

        Try

            LibraryTree.DoDragDrop(LibraryTree.SelectedNode.Text, _
                        DragDropEffects.Copy Or DragDropEffects.Move)
        Catch ex As Exception
            MessageBox.Show("Please reselect your report")
        End Try

    End Sub


    ''' <summary>
    ''' Every drag entering the tree is accepted as a copy, whatever data it carries.
    ''' </summary>
    Private Sub LibraryTree_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LibraryTree.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Adds the grid's selected reports to the playlist under the drop point. The dragged data in e
    ''' is not read; the reports come from ReportList.SelectedRows. Each one is added as a child
    ''' node holding folder\file, rule entry is opened for it, and the playlist file is rewritten.
    ''' </summary>
    Private Sub LibraryTree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LibraryTree.DragDrop

        Dim tv As TreeView = sender
        ' Drop coordinates are in screen space; PointToClient converts them before GetNodeAt.
        Dim dropLocation As Point = tv.PointToClient(New Point(e.X, e.Y))
        Dim pnode As TreeNode
        Dim nnode As TreeNode
        Dim checker As Integer


        checker = 0
        pnode = LibraryTree.GetNodeAt(dropLocation)
        ' A drop below the last node lands on no playlist.
        If pnode Is Nothing Then Exit Sub

        ' Dropping on a report node targets its playlist, since the parent replaces it. A
        ' top-level node has no parent and is used as it is.
        nnode = pnode.Parent

        If nnode Is Nothing Then

        Else
            pnode = nnode
        End If

        ' The header cannot hold reports, and it is recognized only by its text.
        If pnode.Text <> "My Playlists" Then

            For Each currreports As DataGridViewRow In ReportList.SelectedRows

                For Each playlistnode As TreeNode In pnode.Nodes

                    ' A report counts as already present when a child has the same folder\file
                    ' text, compared exactly, including case.
                    If playlistnode.Text = (currreports.Cells("reportpath").Value & "\" & _
                                        currreports.Cells("reportname").Value) Then
                        checker = 1
                    End If
                Next

                If checker = 1 Then
                    MessageBox.Show("The Report Already Exists In The Playlist")
                Else

                    ' The node is added before writeplaylist runs, so the rewritten file includes
                    ' the new report.
                    Dim repnode As TreeNode = pnode.Nodes.Add(currreports.Cells("reportpath").Value _
                        & "\" & currreports.Cells("reportname").Value)
                    repnode.NodeFont = New Font("Arial", 8, FontStyle.Regular)
                    repnode.ImageIndex = 1


                    ' checkreportparameters loads the report and opens SaveParameters with Show,
                    ' which does not wait, so writeplaylist below runs while that form is still
                    ' open.
                    checkreportparameters(currreports.Cells("reportpath").Value _
                         & "\" & currreports.Cells("reportname").Value, pnode)

                    writeplaylist(currreports.Cells("reportpath").Value _
                         & "\" & currreports.Cells("reportname").Value, pnode)

                End If

            Next

        Else
            MessageBox.Show("You cannot add reports to the My Playlists Header, Create a New List")
        End If

    End Sub

    ''' <summary>
    ''' Writes Playlist_&lt;name&gt;.txt with one "reportname" row per child node, in tree order, as
    ''' getplaylists reads it back. Write errors, such as characters not allowed in a file name, are
    ''' shown.
    ''' </summary>
    Sub writeplaylist(ByVal Plistname As String, ByVal playlist As TreeNode)

        Dim dds As New DataSet
        Dim reportcolumn As DataColumn
        ' getplaylists looks this table up as "playlist"; the lookup matches without regard to
        ' case.
        Dim playlistdt As New DataTable("Playlist")

        reportcolumn = New DataColumn("reportname")
        reportcolumn.DataType = Type.GetType("System.String")

        playlistdt.Columns.Add(reportcolumn)


        Dim dr As DataRow
        For Each playlistreport As TreeNode In playlist.Nodes

            dr = playlistdt.NewRow()
            dr("reportname") = playlistreport.Text
            playlistdt.Rows.Add(dr)


        Next

        dds.Tables.Add(playlistdt)

        Try

            ' The whole file is replaced each time, so a node removed from the tree before this
            ' call is also gone from the file.
            dds.WriteXml(datafolder & "\Playlist" & "_" & _
                                        playlist.Text & ".txt")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Opens a viewer for each report of the selected playlist, in tree order. Each report is
    ''' loaded into a fresh creport and logged on through checkreportsecurity. Its parameters come
    ''' from its saved rule row in playlistdetails.txt when one exists, or from GetParameters
    ''' otherwise. All viewers are then cascaded in the parent window.
    ''' </summary>
    Private Sub RunPlaylistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunPlaylistToolStripMenuItem.Click

        filenoshow = 0

        Dim currnode As TreeNode
        currnode = LibraryTree.SelectedNode

        For Each srn As TreeNode In currnode.Nodes


            Dim frm As New ShowReport()
            Dim ii As Integer

            ' fullpath, saveplaylist and reportname are the shared values that the rule lookup
            ' below and other steps read, so all three are set for each report.
            fullpath = srn.Text
            saveplaylist = LibraryTree.SelectedNode.Text
            reportname = srn.Text
            filenoshow = 0

            ' A new ReportDocument for each report means the parameter values applied to one
            ' report are not present on the next.
            creport = New ReportDocument
            creport.Load(reportname, OpenReportMethod.OpenReportByTempCopy)

            ' checkreportsecurity loads the same file again and applies logon details before the
            ' parameter count is read.
            checkreportsecurity(reportname)
            Dim paramcount As Integer


            paramcount = creport.DataDefinition.ParameterFields.Count

            If paramcount <> 0 Then

                Dim playlistds As New DataSet
                Dim playlistparams As DataTable
                Dim paramrow() As DataRow = Nothing


                ' A report dropped with "Dont Set" has no rule row, and before the first rule is
                ' saved there is no rules file.
                If File.Exists(datafolder & "\playlistdetails.txt") Then
                    playlistds.ReadXml(datafolder & "\playlistdetails.txt")
                End If

                If playlistds.Tables.Count > 0 Then
                    playlistparams = playlistds.Tables(0)

                    ' The lookup must use exactly the playlist name and full report path that were
                    ' saved.
                    paramrow = playlistparams.Select("playlist='" & filtertext(saveplaylist) & _
                                   "' and reportname = '" & filtertext(fullpath) & "'")
                End If

                crParameterFieldDefinitions = creport.DataDefinition.ParameterFields

                If paramrow Is Nothing OrElse paramrow.Length = 0 Then

                    ' Without saved rules the values are asked as Run Report asks them.
                    GetParameters.ShowDialog()
                    ' When GetParameters leaves runreport at 0, this report's viewer is skipped
                    ' and the loop goes on to the next report.
                    If runreport = 0 Then Continue For

                ElseIf creport.ParameterFields.Count > 0 Then

                    ' Position ii + 3 of the rule row holds the rule for parameter ii, so
                    ' parameter 0 uses position 3, parameter 1 uses position 4, and so on. Three
                    ' positions come before the rules, and producereportsave reads position 2 as
                    ' the export type.
                    For ii = 0 To creport.ParameterFields.Count - 1

                        ' Only definitions with an empty ReportName are filled. In the Crystal
                        ' Reports object model these belong to the main report; subreport
                        ' parameters carry the subreport's name.
                        If crParameterFieldDefinitions.Item(ii).ReportName = "" Then

                            Dim crparameterFielddefinition As ParameterFieldDefinition


                            crparameterFielddefinition = crParameterFieldDefinitions.Item(crParameterFieldDefinitions.Item(ii).Name)


                            Dim crparametervalues As ParameterValues = crparameterFielddefinition.CurrentValues


                            Dim parameterdiscretevalue As New CrystalDecisions.Shared.ParameterDiscreteValue()

                            parameterdiscretevalue.Value = Nothing


                            ' A rule is either a date keyword, turned by the helpers below into a
                            ' date relative to Today, or literal text. Run on a Wednesday, "Monday
                            ' Of Last Week" calls getlastmonday, which steps nine days back.
                            Select Case paramrow(0)(ii + 3)

                                Case "Monday Of Last Week"
                                    parameterdiscretevalue.Value = getlastmonday(Today)

                                Case "Sunday Of Last Week"
                                    parameterdiscretevalue.Value = getlastsunday(Today)

                                Case "Monday Of Current Week"
                                    parameterdiscretevalue.Value = getcurrmonday(Today)

                                Case "Sunday Of Current Week"
                                    parameterdiscretevalue.Value = getcurrsunday(Today)

                                Case "Day 1 Of Current Month"
                                    parameterdiscretevalue.Value = getmonthfirstday(Today)

                                Case "Last Day Of Current Month"
                                    parameterdiscretevalue.Value = getmonthlastday(Today)

                                Case "Current Date"
                                    parameterdiscretevalue.Value = Today

                            End Select

                            ' The value is still Nothing only when no keyword matched; then the
                            ' stored rule text itself becomes the value.
                            If parameterdiscretevalue.Value = Nothing Then
                                parameterdiscretevalue.Value = paramrow(0)(ii + 3)
                            End If

                            crparametervalues.Add(parameterdiscretevalue)
                            ' ApplyCurrentValues stores the collection in the report, so the
                            ' report uses these values when it runs.
                            crparameterFielddefinition.ApplyCurrentValues(crparametervalues)

                        End If

                    Next

                End If
            Else
                ' A report without parameters needs no values, so runreport is set for it
                ' directly.
                runreport = 1
            End If

            frm.MdiParent = MDIParent1
            frm.Show()

        Next

        ' Cascade arranges every child window of the parent, including those opened earlier.
        MDIParent1.LayoutMdi(MdiLayout.Cascade)

    End Sub

    ''' <summary>
    ''' Removes the selected tree node. A top-level node takes its playlist file and the rule rows
    ''' of its reports with it. A report node loses its rule rows, and the playlist file is
    ''' rewritten without it.
    ''' </summary>
    Private Sub RemoveFromListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFromListToolStripMenuItem.Click

        Dim mytreenode As TreeNode
        Dim targetparentnode As TreeNode


        mytreenode = LibraryTree.SelectedNode
        ' The parent is read before Remove, because a removed node no longer has a parent.
        targetparentnode = LibraryTree.SelectedNode.Parent

        If mytreenode IsNot Nothing Then
            LibraryTree.SelectedNode = mytreenode
            LibraryTree.Text = mytreenode.Text
            reportname = mytreenode.Text

        End If

        If mytreenode.Level = 0 Then
            ' Deleting a file that does not exist, as for the header node, raises no error.
            File.Delete(datafolder & "\Playlist_" & mytreenode.Text & ".txt")


            ' Rules are removed before the node, while its children can still be walked.
            For Each srn As TreeNode In mytreenode.Nodes
                removeparams(srn.Text, mytreenode)
            Next

            mytreenode.Remove()


        Else
            removeparams(mytreenode.Text, targetparentnode)
            mytreenode.Remove()
            ' writeplaylist is given the former parent, whose children no longer include the
            ' removed report.
            writeplaylist(mytreenode.Text, targetparentnode)

        End If
    End Sub

    ''' <summary>
    ''' Deletes the rule rows for one report in one playlist from playlistdetails.txt and writes the
    ''' file back; with no file, nothing happens. The reportname parameter hides the shared value of
    ''' the same name, so the shared value is untouched.
    ''' </summary>
    Sub removeparams(ByVal reportname As String, ByVal parentnode As TreeNode)

        Dim drow() As DataRow
        Dim pds As New DataSet
        Dim ii As Integer

        If (File.Exists(datafolder & "\playlistdetails.txt")) Then

            pds.ReadXml(datafolder & "\playlistdetails.txt")
            Dim ptable As DataTable

            ' The rules table is looked up as playlistparams before the count check, and the
            ' Select runs only when the file yielded a table.
            ptable = pds.Tables("playlistparams")


            If pds.Tables.Count > 0 Then

                drow = ptable.Select("reportname ='" & filtertext(reportname) & _
                                    "' AND Playlist = '" & filtertext(parentnode.Text) & "'")


                For ii = 0 To drow.Length - 1
                    pds.Tables(0).Rows.Remove(drow(ii))

                Next


                ' The whole rules file is rewritten, even when no row matched.
                pds.WriteXml(datafolder & "\playlistdetails.txt")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Adds one chosen report file and saves; writexml reloads the grid so the new row shows.
    ''' </summary>
    Private Sub BtnAddReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddReport.Click
        Dim repstatus As Integer = newRepDiag.ShowDialog()
        If repstatus = DialogResult.OK Then


            addfiletolibrary(newRepDiag.FileName)

            writexml()

        End If

    End Sub

    ''' <summary>
    ''' Reads a report's summary information and its first data source to add one library row. The
    ''' report is opened from a temporary copy. Any failure while loading it or reading its
    ''' properties, such as a file that is not a report, is caught, and the file is left out without
    ''' a message.
    ''' </summary>
    Sub addfiletolibrary(ByVal filepath As String)

        Dim acount As Integer

        Dim parent As String
        Dim cmprstring As String = Nothing

        Dim newrep As ReportDocument
        Dim crdescription As String
        Dim datetimevar As String
        Dim userinfovar As String
        Dim filename As String
        Dim databasevar As String

        acount = filepath.Length
        newrep = New ReportDocument

        Try

            newrep.Load(filepath, OpenReportMethod.OpenReportByTempCopy)

            ' Scans back from the end of the path to the last backslash or slash. acount finishes one
            ' position to the left of it.
            While cmprstring <> "\" And cmprstring <> "/"
                cmprstring = Mid(filepath, acount, 1)
                acount = acount - 1

            End While


            ' For C:\R\Sales.rpt (14 characters), the scan stops after reading the backslash at
            ' position 5, leaving acount at 4. Mid from 6 asks for 11 characters but returns only
            ' the 9 left, Sales.rpt. Mid from 1 for 4 characters gives the folder C:\R, with no
            ' trailing separator. A path with no separator reaches Mid at position 0, which raises
            ' an error caught below.
            filename = Mid(filepath, acount + 2, filepath.Length - acount + 1)
            parent = Mid(filepath, 1, acount)
            userinfovar = newrep.SummaryInfo.ReportAuthor
            ' The added date is kept as text in the current culture's format, so searching it in
            ' ToolSBox_KeyDown is a text match.
            datetimevar = Now.ToString
            ' Only the first data source connection's database name is recorded.
            databasevar = newrep.DataSourceConnections(0).DatabaseName
            crdescription = newrep.SummaryInfo.ReportComments

            ' addtodataset checks for duplicates in Reportdt and inserts the row into
            ' ReportDS.Tables(0).
            addtodataset(filename, crdescription, userinfovar, databasevar, datetimevar, parent, ReportDS, Reportdt)

        Catch ex As Exception

        End Try

        ' The document is released whether or not loading succeeded.
        newrep.Dispose()
        newrep.Close()


    End Sub

    ''' <summary>
    ''' Adds a row unless one with the same name and folder exists.
    ''' </summary>
    Sub addtodataset(ByVal repname As String, ByVal repdescription As String, ByVal repauthor As String, _
                     ByVal repdatabase As String, ByVal repdate As String, ByVal reppath As String, _
                     ByVal targetds As DataSet, ByVal repdt As DataTable)



        Dim dr2 As DataRow


        Dim findstring As String
        ' For repname Sales.rpt and reppath C:\R, the filter is reportname ='Sales.rpt' AND
        ' reportpath = 'C:\R'. The match is exact apart from case, since DataTable comparisons
        ' ignore case by default.
        findstring = "reportname ='" & filtertext(repname) & _
                           "' AND reportpath = '" & filtertext(reppath) & "'"
        Dim i As Integer = repdt.Select(findstring).Length

        If i = 0 Then
            ' The new row goes into targetds.Tables(0), while the duplicate check ran on repdt.
            ' Callers therefore pass a data set whose first table is repdt, as ToolSBox_KeyDown
            ' does with repds and searchdt.
            dr2 = targetds.Tables(0).NewRow()
            dr2("reportname") = repname

            ' For strings, = Nothing is also true for "", so both a missing field and an empty one
            ' are stored as a single space.
            If repdescription = Nothing Then
                repdescription = " "
            End If

            dr2("reportdescription") = repdescription

            If repauthor = Nothing Then
                repauthor = " "
            End If

            If repdate = Nothing Then
                repdate = " "
            End If

            If repdatabase = Nothing Then
                repdatabase = " "
            End If

            dr2("reportauthor") = repauthor
            dr2("reportdatabase") = repdatabase
            dr2("addeddate") = repdate
            dr2("reportpath") = reppath

            targetds.Tables(0).Rows.Add(dr2)

            ' Update only repaints the grid; it does not reload data.
            ReportList.Update()

        Else
            ' The duplicate message is shown only in interactive mode, when no report was passed
            ' in.
            If passedreport = Nothing Then
                MessageBox.Show("This report already exists in the library")
                passedreport = Nothing
            End If

        End If

    End Sub


    Private Sub BtnRunRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim frm As New ShowReport()

        reportname = ReportList.CurrentRow.Cells("reportpath").Value _
        & "\" & ReportList.CurrentRow.Cells("reportname").Value


        frm.MdiParent = MDIParent1
        frm.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        runexecsave()

    End Sub

    ''' <summary>
    ''' Exports the report at fullpath to selfolders, using the saved rules for playlist
    ''' saveplaylist and the format in typeselection. The output name comes from the grid's current
    ''' row, so that row must be the same report.
    ''' </summary>
    Sub producereport()
        Dim rday As String
        Dim rmonth As String
        Dim ryear As String

        Dim reportrow() As DataRow = Nothing

        Dim filename As String

        Dim repfds As New DataSet
        Dim repdatatable As DataTable


        ' playlistdetails.txt is read before the Try, so a missing file raises an error in the
        ' caller; runexecsave catches it without a message.
        repfds.ReadXml(datafolder & "\playlistdetails.txt")
        repdatatable = repfds.Tables(0)
        reportrow = repdatatable.Select("playlist='" & filtertext(saveplaylist) & _
                           "' and reportname = '" & filtertext(fullpath) & "'")

        ' Day and month are padded to two digits, so month 3 and day 7 become "03" and "07" and
        ' the name gets a yyyymmdd stamp: Sales.rpt exports as Sales, the year, 0307 and .Pdf.
        rday = Today.Day
        rmonth = Today.Month
        ryear = Today.Year

        If rmonth.Length = 1 Then
            rmonth = "0" + rmonth
        End If

        If rday.Length = 1 Then
            rday = "0" + rday
        End If

        Dim exportdestination As String

        ' With no folder chosen, nothing is exported.
        If selfolders Is Nothing Then

        Else

            filename = ReportList.CurrentRow.Cells("reportname").Value
            ' lengthnum drops the last four characters, the .rpt extension: Sales.rpt gives 5, and
            ' Mid keeps Sales.
            Dim lengthnum As Integer = filename.Length - 4

            Try
                ' creport is loaded again from fullpath, and every connection is then switched to
                ' integrated security.
                creport.Load(fullpath, OpenReportMethod.OpenReportByTempCopy)
                Dim diskfile As New DiskFileDestinationOptions()

                Dim lc As Integer = creport.DataSourceConnections.Count
                Dim ii As Integer

                For ii = 0 To lc - 1
                    creport.DataSourceConnections.Item(ii).IntegratedSecurity = True
                Next ii

                crParameterFieldDefinitions = creport.DataDefinition.ParameterFields

                If creport.ParameterFields.Count > 0 Then

                    For ii = 0 To creport.ParameterFields.Count - 1

                        If crParameterFieldDefinitions.Item(ii).ReportName = "" Then

                            Dim crparameterFielddefinition As ParameterFieldDefinition

                            crparameterFielddefinition = crParameterFieldDefinitions.Item(crParameterFieldDefinitions.Item(ii).Name)

                            Dim crparametervalues As ParameterValues = crparameterFielddefinition.CurrentValues


                            Dim parameterdiscretevalue As New CrystalDecisions.Shared.ParameterDiscreteValue()

                            parameterdiscretevalue.Value = Nothing


                            ' With no matching rule row, reportrow(0) raises an error that the
                            ' Catch shows as a message, and nothing is exported.
                            Select Case reportrow(0)(ii + 3)

                                Case "Monday Of Last Week"
                                    parameterdiscretevalue.Value = getlastmonday(Today)

                                Case "Sunday Of Last Week"
                                    parameterdiscretevalue.Value = getlastsunday(Today)

                                Case "Monday Of Current Week"
                                    parameterdiscretevalue.Value = getcurrmonday(Today)

                                Case "Sunday Of Current Week"
                                    parameterdiscretevalue.Value = getcurrsunday(Today)

                                Case "Day 1 Of Current Month"
                                    parameterdiscretevalue.Value = getmonthfirstday(Today)

                                Case "Last Day Of Current Month"
                                    parameterdiscretevalue.Value = getmonthlastday(Today)

                                Case "Current Date"
                                    parameterdiscretevalue.Value = Today

                            End Select

                            If parameterdiscretevalue.Value = Nothing Then
                                parameterdiscretevalue.Value = reportrow(0)(ii + 3)
                            End If

                            crparametervalues.Add(parameterdiscretevalue)
                            crparameterFielddefinition.ApplyCurrentValues(crparametervalues)

                        End If

                    Next

                End If

                ' runreport must already be 1; otherwise the report is loaded and its parameters
                ' applied, but nothing is written.
                If runreport = 1 Then

                    Dim cexportoptions As ExportOptions

                    cexportoptions = creport.ExportOptions
                    cexportoptions.ExportDestinationType = ExportDestinationType.DiskFile

                    exportdestination = Nothing

                    ' typeselection picks the format and extension. A value matching none of the
                    ' four cases leaves exportdestination Nothing, and the FileInfo call below
                    ' then fails into the Catch.
                    Select Case typeselection

                        Case Is = "PDF"
                            cexportoptions.ExportFormatType = ExportFormatType.PortableDocFormat

                            exportdestination = selfolders & "\" & Mid(ReportList.CurrentRow.Cells("reportname").Value, 1, lengthnum) & _
                                            ryear & rmonth & rday & ".Pdf"

                        Case Is = "Microsoft Word"
                            cexportoptions.ExportFormatType = ExportFormatType.WordForWindows

                            exportdestination = selfolders & "\" & Mid(ReportList.CurrentRow.Cells("reportname").Value, 1, lengthnum) & _
                                ryear & rmonth & rday & ".Doc"

                        Case Is = "Microsoft Excel"
                            cexportoptions.ExportFormatType = ExportFormatType.Excel

                            exportdestination = selfolders & "\" & Mid(ReportList.CurrentRow.Cells("reportname").Value, 1, lengthnum) & _
                              ryear & rmonth & rday & ".Xls"

                        Case Is = "HTML"
                            cexportoptions.ExportFormatType = ExportFormatType.HTML40

                            exportdestination = selfolders & "\" & Mid(ReportList.CurrentRow.Cells("reportname").Value, 1, lengthnum) & _
                               ryear & rmonth & rday & ".HTML"
                    End Select


                    With diskfile

                        .DiskFileName = exportdestination
                        Dim fles As New FileInfo(exportdestination)

                        ' A second export on the same day replaces the earlier file of that name,
                        ' since the stamp carries only the date.
                        If fles.Exists = True Then
                            File.Delete(exportdestination)
                        End If

                        cexportoptions.DestinationOptions = diskfile
                        creport.Export()

                    End With
                End If

                creport.Dispose()
                creport.Close()


            Catch ex As Exception

                MessageBox.Show(ex.Message)


            End Try

        End If

    End Sub

    ''' <summary>
    ''' Exports one playlist report for RunSaveToolStripMenuItem_Click. Unlike producereport, it
    ''' takes the output name from fullpath and the format from position 2 of the rule row, so no
    ''' grid row is involved. checkreportsecurity loads and logs on creport before the rules are
    ''' applied.
    ''' </summary>
    Sub producereportsave()

        Dim rday As String
        Dim rmonth As String
        Dim ryear As String

        Dim reportrow() As DataRow = Nothing

        Dim filename As String

        Dim repfds As New DataSet
        Dim repdatatable As DataTable


        repfds.ReadXml(datafolder & "\playlistdetails.txt")
        repdatatable = repfds.Tables(0)
        reportrow = repdatatable.Select("playlist='" & filtertext(saveplaylist) & _
                           "' and reportname = '" & filtertext(fullpath) & "'")

        rday = Today.Day
        rmonth = Today.Month
        ryear = Today.Year

        If rmonth.Length = 1 Then
            rmonth = "0" + rmonth
        End If

        If rday.Length = 1 Then
            rday = "0" + rday
        End If

        Dim exportdestination As String

        If selfolders Is Nothing Then

        Else

            Dim lengthnum As Integer
            Dim tcount As String = Nothing
            Dim tcountstring As String = Nothing
            ' tcountstring holds a number as text; Mid and the subtraction convert it. The scan
            ' looks only for a backslash: for C:\R\Sales.rpt it ends at 4, giving Sales.rpt and
            ' lengthnum 5.
            tcountstring = fullpath.Length

            While tcount <> "\"
                tcount = Mid(fullpath, tcountstring, 1)
                tcountstring = tcountstring - 1
            End While

            filename = Mid(fullpath, tcountstring + 2, fullpath.Length - tcountstring + 1)
            lengthnum = filename.Length - 4

            Dim diskfile As DiskFileDestinationOptions

            Try

                ' checkreportsecurity loads fullpath into creport. When the logon is cancelled,
                ' nothing is exported for this report.
                If checkreportsecurity(fullpath) = True Then


                    crParameterFieldDefinitions = creport.DataDefinition.ParameterFields

                    If creport.ParameterFields.Count > 0 Then

                        Dim ii As Integer

                        For ii = 0 To creport.ParameterFields.Count - 1

                            If crParameterFieldDefinitions.Item(ii).ReportName = "" Then

                                Dim crparameterFielddefinition As ParameterFieldDefinition

                                crparameterFielddefinition = crParameterFieldDefinitions.Item(crParameterFieldDefinitions.Item(ii).Name)

                                Dim crparametervalues As ParameterValues = crparameterFielddefinition.CurrentValues


                                Dim parameterdiscretevalue As New CrystalDecisions.Shared.ParameterDiscreteValue()

                                parameterdiscretevalue.Value = Nothing


                                Select Case reportrow(0)(ii + 3)

                                    Case "Monday Of Last Week"
                                        parameterdiscretevalue.Value = getlastmonday(Today)

                                    Case "Sunday Of Last Week"
                                        parameterdiscretevalue.Value = getlastsunday(Today)

                                    Case "Monday Of Current Week"
                                        parameterdiscretevalue.Value = getcurrmonday(Today)

                                    Case "Sunday Of Current Week"
                                        parameterdiscretevalue.Value = getcurrsunday(Today)

                                    Case "Day 1 Of Current Month"
                                        parameterdiscretevalue.Value = getmonthfirstday(Today)

                                    Case "Last Day Of Current Month"
                                        parameterdiscretevalue.Value = getmonthlastday(Today)

                                    Case "Current Date"
                                        parameterdiscretevalue.Value = Today

                                End Select

                                If parameterdiscretevalue.Value = Nothing Then
                                    parameterdiscretevalue.Value = reportrow(0)(ii + 3)
                                End If

                                crparametervalues.Add(parameterdiscretevalue)
                                crparameterFielddefinition.ApplyCurrentValues(crparametervalues)

                            End If

                        Next

                    End If

                    ' Each report's own rule row decides its format, so reports of one playlist
                    ' can export in different formats.
                    typeselection = reportrow(0)(2)

                    Dim cexportoptions As ExportOptions
                    diskfile = New DiskFileDestinationOptions()
                    cexportoptions = creport.ExportOptions
                    cexportoptions.ExportDestinationType = ExportDestinationType.DiskFile
                    exportdestination = Nothing


                    Select Case typeselection

                        Case Is = "PDF"
                            cexportoptions.ExportFormatType = ExportFormatType.PortableDocFormat

                            exportdestination = selfolders & "\" & Mid(filename, 1, lengthnum) & _
                                            ryear & rmonth & rday & ".Pdf"

                        Case Is = "Microsoft Word"
                            cexportoptions.ExportFormatType = ExportFormatType.WordForWindows

                            exportdestination = selfolders & "\" & Mid(filename, 1, lengthnum) & _
                                ryear & rmonth & rday & ".Doc"

                        Case Is = "Microsoft Excel"
                            cexportoptions.ExportFormatType = ExportFormatType.Excel

                            exportdestination = selfolders & "\" & Mid(filename, 1, lengthnum) & _
                              ryear & rmonth & rday & ".Xls"

                        Case Is = "HTML"
                            cexportoptions.ExportFormatType = ExportFormatType.HTML40

                            exportdestination = selfolders & "\" & Mid(filename, 1, lengthnum) & _
                               ryear & rmonth & rday & ".HTML"

                    End Select

                    diskfile.DiskFileName = exportdestination
                    Dim fles As New FileInfo(exportdestination)

                    If fles.Exists = True Then
                        File.Delete(exportdestination)
                    End If

                    cexportoptions.DestinationOptions = diskfile
                    creport.Export()
                    creport.Dispose()
                    creport.Close()
                    ' The rules data set is read anew on each call and released after the export.
                    repfds.Dispose()
                    repdatatable.Dispose()

                End If

            Catch ex As Exception

                MessageBox.Show(ex.Message)

            End Try

        End If

    End Sub

    Sub exportreport()

        creport.Export()
        creport.Dispose()
        creport.Close()

    End Sub

    ''' <summary>
    ''' Steps back one day at a time to day 1 of the same month; from the 15th that takes 14 steps.
    ''' With no As clause the result is an Object holding a Date, and the time of day passed in is
    ''' kept.
    ''' </summary>
    Public Function getmonthfirstday(ByVal currdate As Date)

        Dim i As Date
        i = currdate

        While i.Day <> 1
            i = i.AddDays(-1)
        End While

        Return i

    End Function

    ''' <summary>
    ''' DaysInMonth gives the last day number, for example 29 for February of a leap year, and the
    ''' loop steps forward to that day within the same month.
    ''' </summary>
    Public Function getmonthlastday(ByVal currdate As Date)

        Dim i As Date = currdate
        Dim j As Integer = 0
        Dim k As Integer = 0

        j = currdate.Year
        k = currdate.Month


        Dim daypointer As Integer = DateTime.DaysInMonth(j, k)

        While i.Day <> daypointer
            i = i.AddDays(1)
        End While

        Return i

    End Function


    ''' <summary>
    ''' Weeks here run Monday to Sunday. From a Monday the result is 7 days back, and each later
    ''' weekday adds one more day, up to 13 for Sunday, so every case lands on the Monday of the
    ''' previous week.
    ''' </summary>
    Public Function getlastmonday(ByVal currdate As Date)


        Dim i As Date = currdate

        Select Case currdate.DayOfWeek
            Case DayOfWeek.Monday
                i = currdate.AddDays(-7)

            Case DayOfWeek.Tuesday
                i = currdate.AddDays(-8)

            Case DayOfWeek.Wednesday
                i = currdate.AddDays(-9)

            Case DayOfWeek.Thursday
                i = currdate.AddDays(-10)

            Case DayOfWeek.Friday
                i = currdate.AddDays(-11)

            Case DayOfWeek.Saturday
                i = currdate.AddDays(-12)

            Case DayOfWeek.Sunday
                i = currdate.AddDays(-13)
        End Select

        Return i

    End Function

    ''' <summary>
    ''' Returns the Sunday just before the current Monday-to-Sunday week: one day back from Monday,
    ''' seven back from Sunday, so a Sunday never returns itself.
    ''' </summary>
    Public Function getlastsunday(ByVal currdate As Date)


        Dim i As Date = currdate

        Select Case currdate.DayOfWeek
            Case DayOfWeek.Monday
                i = currdate.AddDays(-1)

            Case DayOfWeek.Tuesday
                i = currdate.AddDays(-2)

            Case DayOfWeek.Wednesday
                i = currdate.AddDays(-3)

            Case DayOfWeek.Thursday
                i = currdate.AddDays(-4)

            Case DayOfWeek.Friday
                i = currdate.AddDays(-5)

            Case DayOfWeek.Saturday
                i = currdate.AddDays(-6)

            Case DayOfWeek.Sunday
                i = currdate.AddDays(-7)
        End Select

        Return i

    End Function

    ''' <summary>
    ''' Gives the Monday of the current week: no change on a Monday, and 6 days back on a Sunday,
    ''' since Sunday ends the week.
    ''' </summary>
    Public Function getcurrmonday(ByVal currdate As Date)


        Dim i As Date = currdate

        Select Case currdate.DayOfWeek
            Case DayOfWeek.Monday
                i = currdate.AddDays(0)

            Case DayOfWeek.Tuesday
                i = currdate.AddDays(-1)

            Case DayOfWeek.Wednesday
                i = currdate.AddDays(-2)

            Case DayOfWeek.Thursday
                i = currdate.AddDays(-3)

            Case DayOfWeek.Friday
                i = currdate.AddDays(-4)

            Case DayOfWeek.Saturday
                i = currdate.AddDays(-5)

            Case DayOfWeek.Sunday
                i = currdate.AddDays(-6)
        End Select

        Return i

    End Function

    ''' <summary>
    ''' Gives the Sunday that ends the current week: 6 days ahead from a Monday, none on a Sunday.
    ''' Together with getcurrmonday it bounds the same seven days.
    ''' </summary>
    Public Function getcurrsunday(ByVal currdate As Date)


        Dim i As Date = currdate

        Select Case currdate.DayOfWeek
            Case DayOfWeek.Monday
                i = currdate.AddDays(6)

            Case DayOfWeek.Tuesday
                i = currdate.AddDays(5)

            Case DayOfWeek.Wednesday
                i = currdate.AddDays(4)

            Case DayOfWeek.Thursday
                i = currdate.AddDays(3)

            Case DayOfWeek.Friday
                i = currdate.AddDays(2)

            Case DayOfWeek.Saturday
                i = currdate.AddDays(1)

            Case DayOfWeek.Sunday
                i = currdate.AddDays(0)
        End Select

        Return i

    End Function

    ''' <summary>
    ''' Exports every report of the selected playlist to one chosen folder, with filenoshow set to 1
    ''' for saving. Reports whose files no longer exist are skipped without a message. Each
    ''' remaining report goes through producereportsave, with fullpath and saveplaylist set first.
    ''' </summary>
    Private Sub RunSaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunSaveToolStripMenuItem.Click


        Dim foldbox As Integer
        Dim mtn As TreeNode


        filenoshow = 1
        foldbox = reportfolder.ShowDialog()

        If foldbox = DialogResult.OK Then
            selfolders = reportfolder.SelectedPath

            Dim currnode As TreeNode
            currnode = LibraryTree.SelectedNode

            For Each mtn In currnode.Nodes



                If File.Exists(mtn.Text) Then

                    fullpath = mtn.Text
                    saveplaylist = LibraryTree.SelectedNode.Text
                    producereportsave()
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the library file from the library table Reportdt, whatever the grid shows. Columns
    ''' 2 to 4 are read by position and must stay in the order readxml creates. The closing readxml
    ''' reloads the file so Reportdt and the grid match what was saved.
    ''' </summary>
    Sub writexml()
        Dim libraryds As New DataSet

        Dim librarydt As New DataTable("Reports")
        Dim reportcolumn As DataColumn
        Dim dr As DataRow
        Dim reportcolumn2 As DataColumn
        Dim reportcolumn3 As DataColumn
        Dim reportcolumn4 As DataColumn
        Dim reportcolumn5 As DataColumn
        Dim reportcolumn6 As DataColumn

        reportcolumn = New DataColumn("reportname")
        reportcolumn.DataType = Type.GetType("System.String")

        librarydt.Columns.Add(reportcolumn)

        reportcolumn2 = New DataColumn("reportdescription")
        reportcolumn2.DataType = Type.GetType("System.String")

        librarydt.Columns.Add(reportcolumn2)

        reportcolumn3 = New DataColumn("reportauthor")
        reportcolumn3.DataType = Type.GetType("System.String")

        librarydt.Columns.Add(reportcolumn3)

        reportcolumn4 = New DataColumn("reportdatabase")
        reportcolumn4.DataType = Type.GetType("System.String")

        librarydt.Columns.Add(reportcolumn4)

        reportcolumn5 = New DataColumn("addeddate")
        reportcolumn5.DataType = Type.GetType("System.String")

        librarydt.Columns.Add(reportcolumn5)

        reportcolumn6 = New DataColumn("reportpath")
        reportcolumn6.DataType = Type.GetType("System.String")

        librarydt.Columns.Add(reportcolumn6)
        Dim row As Integer

        ' Rows are copied by column name, except positions 2 to 4, and each field is carried
        ' across as stored, including single-space placeholders.
        For row = 0 To Reportdt.Rows.Count - 1
            dr = librarydt.NewRow()
            dr("reportname") = Reportdt.Rows(row)("reportname")
            dr("reportdescription") = Reportdt.Rows(row)("reportdescription")
            dr("reportauthor") = Reportdt.Rows(row)(2)
            dr("reportdatabase") = Reportdt.Rows(row)(3)
            dr("addeddate") = Reportdt.Rows(row)(4)
            dr("reportpath") = Reportdt.Rows(row)("reportpath")

            librarydt.Rows.Add(dr)

        Next
        libraryds.Tables.Add(librarydt)
        ' WriteXml with no mode writes the data without a schema, so readxml infers the columns,
        ' as strings, from the saved elements. An existing file is replaced.
        libraryds.WriteXml(datafolder & "\mylibrary.txt")

        readxml()
    End Sub


    Private Sub SavXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        writexml()
    End Sub

    ''' <summary>
    ''' The details form opens for the row at rowindex, left by the last right press on a grid cell.
    ''' </summary>
    Private Sub ViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewDetails.Click


        Dim frm As New ReportDetails()

        reportname = ReportList.Rows(rowindex).Cells("reportpath").Value _
        & "\" & ReportList.Rows(rowindex).Cells("reportname").Value


        frm.MdiParent = MDIParent1
        frm.Show()
    End Sub


    Private Sub BtnAddPlaylist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddPlaylist.Click
        addnewplaylisttotree()
    End Sub


    ''' <summary>
    ''' Adds a top-level node for a new playlist name. The name is put in proper case, so weekly
    ''' sales becomes Weekly Sales, and refused if blank or equal to any top-level node, the header
    ''' included. No file is written here; writeplaylist creates the Playlist_ file when the first
    ''' report is dropped on the node.
    ''' </summary>
    Sub addnewplaylisttotree()

        Dim checkoff As Integer = 0

        NewPlayList.Text = StrConv(NewPlayList.Text, VbStrConv.ProperCase)

        If NewPlayList.Text = "" Then
            MessageBox.Show("Playlist cannot be blank")

        Else
            Dim playlistnode As TreeNode

            For Each playlistnode In LibraryTree.Nodes

                ' The comparison is exact, but proper-casing makes names typed in other cases
                ' equal.
                If playlistnode.Text = NewPlayList.Text Then
                    checkoff = 1

                End If
            Next

            If checkoff = 1 Then
                MessageBox.Show("This Playlist Already Exists - Please select a different name")
                NewPlayList.Text = ""

            Else

                Dim treenode As TreeNode
                treenode = LibraryTree.Nodes.Add(NewPlayList.Text)
                treenode.NodeFont = New Font("Arial", 10, FontStyle.Bold)

                NewPlayList.Text = ""


            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs each selected report in its own viewer. A new ReportDocument goes into creport for each
    ''' report before runthereport reads it.
    ''' </summary>
    Private Sub RunReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunReportToolStripMenuItem.Click
        Dim repval As DataGridViewRow

        For Each repval In ReportList.SelectedRows

            reportname = repval.Cells("reportpath").Value & "\" & repval.Cells("reportname").Value

            creport = New ReportDocument

            runthereport("run")

        Next

    End Sub

    ''' <summary>
    ''' Loads reportname into creport and logs it on, returning True on success and False when the
    ''' user gives up. Saved credentials are tried first when systemds has a third table; otherwise
    ''' integrated security is tried when integratedsec is set. If that attempt fails, or neither
    ''' applies, getuserdetails is shown again and again until VerifyDatabase succeeds or res comes
    ''' back False. Every success saves the logon through writetocontroller.
    ''' </summary>
    Function checkreportsecurity(ByVal reportname As String)

        ' A third table exists only after writetocontroller has saved a logon, so its row 0 holds
        ' the database name, the user and the encrypted password.
        If systemds.Tables.Count > 2 Then

            Try
                ' A load error here is ignored, and the steps below work on whatever creport then
                ' holds.
                creport.Load(reportname, OpenReportMethod.OpenReportByTempCopy)
            Catch ex As Exception
            End Try


            curruserid = systemds.Tables(2).Rows(0)(1)
            ' The stored password is decrypted through MDIParent1 before use; writetocontroller
            ' encrypts it through MDIParent1 when saving.
            currpassword = MDIParent1.Decrypt(systemds.Tables(2).Rows(0)(2))

            Dim i As Integer

            For i = 0 To creport.DataSourceConnections.Count - 1
                creport.DataSourceConnections.Item(i).SetLogon(curruserid, currpassword)

            Next


            Try
                ' VerifyDatabase throws when the logon fails, and the Catch falls through to the
                ' prompt loop.
                creport.VerifyDatabase()

                writetocontroller()
                ' Assigning to the function name sets the return value, and Exit Function returns
                ' it.
                checkreportsecurity = True
                Exit Function

            Catch ex As Exception

            End Try

        ElseIf integratedsec = True Then

            creport.Load(reportname, OpenReportMethod.OpenReportByTempCopy)
            Dim j As Integer = creport.DataSourceConnections.Count
            Dim i As Integer

            For i = 0 To j - 1
                creport.DataSourceConnections.Item(i).IntegratedSecurity = True

            Next


            Try
                creport.VerifyDatabase()

                writetocontroller()
                checkreportsecurity = True
                Exit Function

            Catch ex As Exception

            End Try

        ElseIf integratedsec = False And systemds.Tables.Count <= 2 Then
            ' Without stored credentials or integrated security, the report is only loaded, and
            ' the prompt loop below asks for a logon at once.
            creport.Load(reportname, OpenReportMethod.OpenReportByTempCopy)
        End If

        res = True
        Dim donesecurity As Boolean

        donesecurity = False


        While res = True And donesecurity = False


            ' The dialog's outcome is read through res. While res stays True, curruserid,
            ' currpassword and integratedsec decide how each connection logs on.
            getuserdetails.ShowDialog()

            If res = True Then

                Dim s As Integer

                If integratedsec = False Then

                    For s = 0 To creport.DataSourceConnections.Count - 1
                        creport.DataSourceConnections.Item(s).SetLogon(curruserid, currpassword)
                    Next

                Else
                    Dim j As Integer = creport.DataSourceConnections.Count
                    Dim i As Integer
                    For i = 0 To j - 1
                        creport.DataSourceConnections.Item(i).IntegratedSecurity = True
                    Next

                End If


            Else

                ' On cancel, creport is released and False is returned, so callers skip the
                ' report.
                creport.Dispose()
                creport.Close()
                Return False

            End If

            Try
                creport.VerifyDatabase()
                writetocontroller()

                checkreportsecurity = True
                Exit Function

            Catch ex As Exception

            End Try


        End While


        creport.Dispose()
        creport.Close()
        Return False


    End Function

    ''' <summary>
    ''' Saves the logon that just passed VerifyDatabase. The first time, a third table named
    ''' databases with one empty row is added to systemds. Row 0 then takes the first connection's
    ''' database name, the user and the encrypted password. The whole data set, column widths
    ''' included, is written to crystaldt.txt, so only one logon is ever kept.
    ''' </summary>
    Sub writetocontroller()

        Dim crow As DataRow = Nothing


        If systemds.Tables.Count = 2 Then

            systemds.Tables.Add("databases")
            systemds.Tables("databases").Columns.Add("databasename")
            systemds.Tables("databases").Columns.Add("user")
            systemds.Tables("databases").Columns.Add("password")
            ' An empty object array adds a row whose columns are all null; the assignments below
            ' fill it.
            systemds.Tables("databases").Rows.Add(New Object() {})

        End If


        systemds.Tables("databases").Rows(0)(0) = creport.DataSourceConnections(0).DatabaseName
        systemds.Tables("databases").Rows(0)(2) = MDIParent1.encrypt(currpassword)
        systemds.Tables("databases").Rows(0)(1) = curruserid

        systemds.WriteXml(datafolder & "\crystaldt.txt")

    End Sub

    ''' <summary>
    ''' Prepares the report in reportname and then acts by reptype. "run" opens a viewer, "save"
    ''' exports to selfolders under a dated name, and "param" only logs on and sets parameters,
    ''' leaving the viewer to SelectionForm_Shown. filenoshow is 0 except for "save". When the file
    ''' is missing, only the message and the row marking below happen.
    ''' </summary>
    Sub runthereport(ByVal reptype As String)

        Dim frm As New ShowReport()

        If File.Exists(reportname) = True Then

            If reptype = "run" Or reptype = "param" Then
                filenoshow = 0
            Else
                filenoshow = 1
            End If

            ' The security check also loads the report, so creport holds it from here on.
            If checkreportsecurity(reportname) = True Then

                Dim paramcount As Integer
                paramcount = creport.DataDefinition.ParameterFields.Count

                If paramcount <> 0 Then

                    crParameterFieldDefinitions = creport.DataDefinition.ParameterFields

                    ' GetParameters is shown in every mode when the report has parameters;
                    ' runreport afterwards decides whether anything runs or is exported.
                    GetParameters.ShowDialog()

                Else
                    runreport = 1
                    ' A report without parameters is asked only for the file type.
                    If reptype = "save" Then GetParameters.ShowDialog()

                End If


                If runreport = 1 And reptype = "run" Then

                    frm.MdiParent = MDIParent1
                    frm.Show()
                ElseIf runreport = 1 And reptype = "save" Then

                    Dim rday As String
                    Dim rmonth As String
                    Dim ryear As String
                    Dim lengthnum As Integer
                    Dim filecounter As String = Nothing
                    Dim fcounterstring As String = Nothing
                    Dim diskfile As New DiskFileDestinationOptions()
                    Dim cexportoptions As New ExportOptions()
                    Dim exportdestination As String
                    Dim filnam As String

                    rday = Today.Day
                    rmonth = Today.Month
                    ryear = Today.Year

                    If rmonth.Length = 1 Then
                        rmonth = "0" + rmonth
                    End If

                    If rday.Length = 1 Then
                        rday = "0" + rday
                    End If

                    ' The name is split as in producereportsave, on a backslash only:
                    ' C:\R\Sales.rpt gives filnam Sales.rpt and lengthnum 5.
                    fcounterstring = reportname.Length

                    While filecounter <> "\"
                        filecounter = Mid(reportname, fcounterstring, 1)
                        fcounterstring = fcounterstring - 1
                    End While

                    filnam = Mid(reportname, fcounterstring + 2, reportname.Length - fcounterstring + 1)
                    lengthnum = filnam.Length - 4

                    With cexportoptions
                        ' The options actually used are creport's own ExportOptions, assigned to
                        ' cexportoptions at the top of the block.
                        cexportoptions = creport.ExportOptions
                        cexportoptions.ExportDestinationType = ExportDestinationType.DiskFile

                        exportdestination = Nothing

                        ' typeselection picks the format and extension; for PDF, Sales.rpt is
                        ' written to selfolders as Sales, the yyyymmdd stamp and .Pdf. An
                        ' unmatched value leaves exportdestination Nothing.
                        Select Case typeselection

                            Case Is = "PDF"
                                cexportoptions.ExportFormatType = ExportFormatType.PortableDocFormat

                                exportdestination = selfolders & "\" & Mid(filnam, 1, lengthnum) & _
                                                ryear & rmonth & rday & ".Pdf"

                            Case Is = "Microsoft Word"
                                cexportoptions.ExportFormatType = ExportFormatType.WordForWindows

                                exportdestination = selfolders & "\" & Mid(filnam, 1, lengthnum) & _
                                    ryear & rmonth & rday & ".Doc"

                            Case Is = "Microsoft Excel"
                                cexportoptions.ExportFormatType = ExportFormatType.Excel

                                exportdestination = selfolders & "\" & Mid(filnam, 1, lengthnum) & _
                                  ryear & rmonth & rday & ".Xls"

                            Case Is = "HTML"
                                cexportoptions.ExportFormatType = ExportFormatType.HTML40

                                exportdestination = selfolders & "\" & Mid(filnam, 1, lengthnum) & _
                                   ryear & rmonth & rday & ".HTML"
                        End Select

                    End With

                    diskfile.DiskFileName = exportdestination

                    Dim fles As New FileInfo(exportdestination)

                    If fles.Exists = True Then
                        File.Delete(exportdestination)
                    End If

                    cexportoptions.DestinationOptions = diskfile
                    ' After the export the document is released, so each export needs a fresh
                    ' ReportDocument; ExecuteAndSaveToolStripMenuItem_Click creates one for each
                    ' row.
                    creport.Export()
                    creport.Dispose()
                    creport.Close()

                End If
            End If
        Else
            MessageBox.Show("The Report File No Longer Exists")
            ' The missing file is flagged on the selected row, when there is one, with "!" and a
            ' red background.
            If ReportList.SelectedRows.Count > 0 Then
                ReportList.SelectedRows(0).HeaderCell.Value = "!"
                ReportList.SelectedRows(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ReportList.SelectedRows(0).DefaultCellStyle.BackColor = Color.Red
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes the library rows behind the selected grid rows, then saves. selectedlibraryrows
    ''' gathers the rows first, so removing rows from the bound table cannot change the selection
    ''' while it is being walked. Because rows are found by name and folder, this also works after a
    ''' search.
    ''' </summary>
    Private Sub RemoveReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveReportToolStripMenuItem.Click

        For Each delrep As DataRow In selectedlibraryrows()
            Reportdt.Rows.Remove(delrep)
        Next

        ReportList.Refresh()
        writexml()

    End Sub

    ''' <summary>
    ''' The library rows of the grid's selected rows, found by name and folder as addtodataset finds
    ''' them, so that they are the same whatever the grid's sort order or search.
    ''' </summary>
    Function selectedlibraryrows() As List(Of DataRow)
        Dim librows As New List(Of DataRow)
        For Each selrow As DataGridViewRow In ReportList.SelectedRows
            librows.AddRange(Reportdt.Select("reportname ='" & filtertext(selrow.Cells("reportname").Value) & _
                             "' AND reportpath = '" & filtertext(selrow.Cells("reportpath").Value) & "'"))
        Next
        Return librows
    End Function

    ''' <summary>
    ''' Enter searches Reportdt in the column chosen by the last right press on a column header
    ''' (colindex), matching text anywhere in the field. Matching rows are copied into a separate
    ''' table that the grid is bound to, so the library table itself is not filtered. TSBtnClear or
    ''' ToolStripButton5 later rebinds the full library.
    ''' </summary>
    Private Sub ToolSBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolSBox.KeyDown

        Dim drow() As DataRow = Nothing

        If e.KeyCode = Keys.Return Then

            Select Case colindex

                Case 0
                    ' Typing ann with colindex 2 builds reportauthor LIKE ('%ann%'). DataTable
                    ' comparisons ignore case by default, so Ann matches too.
                    drow = Reportdt.Select("reportname LIKE ('%" & liketext(ToolSBox.Text) & "%')")

                Case 1
                    drow = Reportdt.Select("reportdescription LIKE ('%" & liketext(ToolSBox.Text) & "%')")


                Case 2
                    drow = Reportdt.Select("reportauthor LIKE ('%" & liketext(ToolSBox.Text) & "%')")

                Case 3
                    drow = Reportdt.Select("reportdatabase LIKE ('%" & liketext(ToolSBox.Text) & "%')")

                Case 4
                    drow = Reportdt.Select("addeddate LIKE ('%" & liketext(ToolSBox.Text) & "%')")

                Case 5
                    drow = Reportdt.Select("reportpath LIKE ('%" & liketext(ToolSBox.Text) & "%')")

            End Select

            ' The search table uses the library's column names, so code that reads cells by name,
            ' such as selectedlibraryrows and the drop handler, still works on search results.
            Dim repds As New DataSet
            repds.Tables.Add("search")
            repds.Tables(0).Columns.Add("reportname")
            repds.Tables(0).Columns.Add("reportdescription")
            repds.Tables(0).Columns.Add("reportauthor")
            repds.Tables(0).Columns.Add("reportdatabase")
            repds.Tables(0).Columns.Add("addeddate")
            repds.Tables(0).Columns.Add("reportpath")
            Dim searchdt As DataTable
            searchdt = repds.Tables("search")


            For Each row As DataRow In drow
                ' Each match is copied by position through addtodataset. Library rows are already
                ' unique by name and folder, so no duplicate message appears.
                addtodataset(row(0).ToString, row(1).ToString, row(2).ToString, row(3).ToString, row(4).ToString, row(5).ToString, repds, searchdt)
            Next

            ' Binding a new source regenerates the grid columns, so captions and widths are
            ' applied again.
            ReportList.DataSource = searchdt

            ReportList.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.EnableResizing
            ReportList.Columns(0).HeaderText = "Report Name"
            ReportList.Columns(1).HeaderText = "Description"
            ReportList.Columns(2).HeaderText = "Report Author"
            ReportList.Columns(3).HeaderText = "Report Database"
            ReportList.Columns(4).HeaderText = "Added Date"
            ReportList.Columns(5).HeaderText = "Report Path"

            ReportList.Columns(1).Width = colwidth1
            ReportList.Columns(0).Width = colwidth0
            ReportList.Columns(2).Width = colwidth2
            ReportList.Columns(3).Width = colwidth3
            ReportList.Columns(4).Width = colwidth4
            ReportList.Columns(5).Width = colwidth5

            ReportList.Update()
            ReportList.Refresh()

            TSBtnClear.Visible = True

            ' The search box is cleared and its menu hidden after each search.
            ToolSBox.Text = ""
            ContextMenuStrip3.Visible = False
            ToolStripButton5.Visible = True
            ToolStripSeparator5.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Binds the grid to the whole library, with its headers and saved widths: when readxml has
    ''' read the library file, and again when a search is cleared.
    ''' </summary>
    Sub showlibrary()

        ReportList.DataSource = Reportdt

        ReportList.Columns(0).HeaderText = "Report Name"
        ReportList.Columns(1).HeaderText = "Report Description"
        ' Column 1 is made editable, so a description typed in the grid goes straight into
        ' Reportdt and is saved by the next writexml.
        ReportList.Columns(1).ReadOnly = False
        ReportList.Columns(2).HeaderText = "Report Author"
        ReportList.Columns(3).HeaderText = "Report Database"
        ReportList.Columns(4).HeaderText = "Added Date"
        ReportList.Columns(5).HeaderText = "Report Path"

        ' Setting a width here fires ReportList_ColumnWidthChanged for each column whose width
        ' actually changes, which rewrites crystaldt.txt.
        ReportList.Columns(0).Width = colwidth0
        ReportList.Columns(1).Width = colwidth1
        ReportList.Columns(2).Width = colwidth2
        ReportList.Columns(3).Width = colwidth3
        ReportList.Columns(4).Width = colwidth4
        ReportList.Columns(5).Width = colwidth5

        For i As Integer = 0 To 5
            ReportList.Columns.Item(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        ReportList.Refresh()

    End Sub

    ''' <summary>
    ''' Hides both filter buttons and rebinds the full library.
    ''' </summary>
    Private Sub BtnClearFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearFilter.Click

        TSBtnClear.Visible = False

        BtnClearFilter.Visible = False

        showlibrary()

    End Sub

    ''' <summary>
    ''' Exports each selected report to one folder, which is asked for once. A cancelled folder
    ''' dialog stops before any report is touched.
    ''' </summary>
    Private Sub ExecuteAndSaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteAndSaveToolStripMenuItem.Click
        Dim foldbox As Integer = reportfolder.ShowDialog

        If foldbox = DialogResult.OK Then
            selfolders = reportfolder.SelectedPath
        Else
            Exit Sub
        End If

        Dim repval As DataGridViewRow

        For Each repval In ReportList.SelectedRows

            reportname = repval.Cells("reportpath").Value & "\" & repval.Cells("reportname").Value

            ' A fresh ReportDocument is needed for each row, because runthereport releases creport
            ' after each export.
            creport = New ReportDocument

            runthereport("save")

        Next

    End Sub

    ''' <summary>
    ''' crystalreptest is loaded first, so a file that does not load as a report is not exported.
    ''' producereport runs on the calling thread, which owns the grid and creport.
    ''' </summary>
    Sub runexecsave()

        filenoshow = 1
        ' fullpath is set from reportname because producereport loads the report and looks up its
        ' rules by fullpath.
        fullpath = reportname

        If File.Exists(fullpath) Then

            Dim foldbox As Integer = reportfolder.ShowDialog

            If foldbox = DialogResult.OK Then
                selfolders = reportfolder.SelectedPath

                Dim crystalreptest As New ReportDocument


                Try
                    ' A load failure, or any error raised in producereport, ends here without a
                    ' message.
                    crystalreptest.Load(fullpath, OpenReportMethod.OpenReportByTempCopy)

                    If checkreportsecurity(reportname) = True Then
                        producereport()
                    End If

                Catch ex As Exception


                End Try

                crystalreptest.Dispose()
                crystalreptest.Close()

            End If
        Else
            MessageBox.Show("Report File Does Not Exist")

        End If

    End Sub


    ''' <summary>
    ''' Prepares SaveParameters for a report just dropped on a playlist. fullpath and playlistname
    ''' name the report and the playlist, and creport and crParameterFieldDefinitions hold its
    ''' parameters. The form is opened with Show, so this method returns at once.
    ''' </summary>
    Sub checkreportparameters(ByVal reportfilename As String, ByVal targetnode As TreeNode)

        fullpath = reportfilename
        playlistname = targetnode.Text

        creport.Load(fullpath, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy)

        crParameterFieldDefinitions = creport.DataDefinition.ParameterFields

        Dim savparams As New SaveParameters()

        savparams.Show()

    End Sub

    ''' <summary>
    ''' Runs the same scan and save as BtnSearch, without showing the progress bar.
    ''' </summary>
    Private Sub StripBtnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripBtnSearch.Click

        Dim folder As Integer = FolderDiag.ShowDialog()

        If folder = DialogResult.OK Then

            getfiledetails(FolderDiag.SelectedPath)
            writexml()

        End If
    End Sub

    Private Sub TSBtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBtnClear.Click
        TSBtnClear.Visible = False

        showlibrary()

    End Sub

    ''' <summary>
    ''' Adds one chosen report file and saves, as BtnAddReport does.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim repstatus As Integer = newRepDiag.ShowDialog()
        If repstatus = DialogResult.OK Then


            addfiletolibrary(newRepDiag.FileName)

            writexml()

        End If



    End Sub

    ''' <summary>
    ''' Enter in the name box adds the playlist, as BtnAddPlaylist does.
    ''' </summary>
    Private Sub NewPlaylist_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NewPlayList.KeyDown

        If e.KeyCode = Keys.Return Then
            addnewplaylisttotree()
        End If

    End Sub

    ''' <summary>
    ''' Sets one description on every selected report. The dialog starts from the description of the
    ''' row at rowindex and leaves the new text in description. When updatereport is "yes", each
    ''' report file is also opened, given the text as its comments and saved over itself, with save
    ''' errors ignored. writexml then stores the library.
    ''' </summary>
    Private Sub AddDescriptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddDescriptionToolStripMenuItem.Click

        description = ReportList.Rows(rowindex).Cells("reportdescription").Value

        ChgDescription.ShowDialog()

        For Each descrow As DataRow In selectedlibraryrows()

            descrow("reportdescription") = description

            If updatereport = "yes" Then
                reportname = descrow("reportpath") & "\" & descrow("reportname")
                ' The report is loaded directly by path, not from a temporary copy, and SaveAs
                ' writes it back to that path.
                creport.Load(reportname)
                creport.SummaryInfo.ReportComments = description

                Try
                    creport.SaveAs(reportname)
                Catch ex As Exception

                End Try

                creport.Dispose()
                creport.Close()
            End If
        Next

        writexml()
    End Sub


    ''' <summary>
    ''' Opens the chosen file with the program registered for its type; when that fails, the error's
    ''' message is shown.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        Dim PDFfile As Integer = OpenPDFFile.ShowDialog

        If PDFfile = DialogResult.OK Then

            Try
                Process.Start(OpenPDFFile.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        searchthedatabase()

    End Sub

    ''' <summary>
    ''' Starts a folder scan from the desktop root. The label and progress bar show only while it
    ''' runs, and writexml saves and reloads afterwards.
    ''' </summary>
    Sub searchthedatabase()

        FolderDiag.RootFolder = Environment.SpecialFolder.Desktop

        Dim folder As Integer = FolderDiag.ShowDialog()

        If folder = DialogResult.OK Then
            Lblsearch.Visible = True
            ProgressBar1.Visible = True
            getfiledetails(FolderDiag.SelectedPath)
            writexml()
            Lblsearch.Visible = False
            ProgressBar1.Visible = False


        End If
    End Sub
    ''' <summary>
    ''' Adds one chosen report file and saves, as BtnAddReport does.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

        Dim repstatus As Integer = newRepDiag.ShowDialog()
        If repstatus = DialogResult.OK Then


            addfiletolibrary(newRepDiag.FileName)

            writexml()

        End If
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click

        ToolStripButton5.Visible = False
        ToolStripSeparator5.Visible = False
        showlibrary()


    End Sub

    ''' <summary>
    ''' Runs the same scan and save as searchthedatabase, for the folder last chosen in FolderDiag.
    ''' </summary>
    Private Sub SearchWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork

        getfiledetails(FolderDiag.SelectedPath)
        writexml()

        ProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Shows the reported percentage on the bar and the text passed as UserState on the label.
    ''' </summary>
    Private Sub SearchWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles SearchWorker.ProgressChanged

        ProgressBar1.Value = e.ProgressPercentage

        Progress.Text = e.UserState
        Progress.Refresh()

    End Sub

    Private Sub PlayListHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayListHelp.Click
        ' Shows the help panel above the other controls until PictureBox1 is clicked.
        Panel_Help.Visible = True
        Panel_Help.BringToFront()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Panel_Help.Visible = False
        Panel_Help.SendToBack()
    End Sub
End Class
