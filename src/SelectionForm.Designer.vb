<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectionForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectionForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.LibraryTree = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RunPlaylistReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveFromListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RunPlaylistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RunSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BtnSearch = New System.Windows.Forms.Button
        Me.FolderDiag = New System.Windows.Forms.FolderBrowserDialog
        Me.ReportList = New System.Windows.Forms.DataGridView
        Me.BtnAddReport = New System.Windows.Forms.Button
        Me.newRepDiag = New System.Windows.Forms.OpenFileDialog
        Me.reportfolder = New System.Windows.Forms.FolderBrowserDialog
        Me.BtnAddPlaylist = New System.Windows.Forms.Button
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RunReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewDetails = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExecuteAndSaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddDescriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TxtLabel = New System.Windows.Forms.ToolStripTextBox
        Me.ToolSBox = New System.Windows.Forms.ToolStripTextBox
        Me.BtnClearFilter = New System.Windows.Forms.Button
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ButtonStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Lblsearch = New System.Windows.Forms.Label
        Me.OpenPDFFile = New System.Windows.Forms.OpenFileDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.SearchWorker = New System.ComponentModel.BackgroundWorker
        Me.Progress = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.StripBtnSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.TSBtnClear = New System.Windows.Forms.ToolStripButton
        Me.NewPlayList = New System.Windows.Forms.TextBox
        Me.PlayListHelp = New System.Windows.Forms.PictureBox
        Me.Panel_Help = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ReportList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ButtonStrip.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PlayListHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Help.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LibraryTree
        '
        Me.LibraryTree.AllowDrop = True
        Me.LibraryTree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.LibraryTree.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LibraryTree.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LibraryTree.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LibraryTree.ImageIndex = 0
        Me.LibraryTree.ImageList = Me.ImageList1
        Me.LibraryTree.LineColor = System.Drawing.Color.WhiteSmoke
        Me.LibraryTree.Location = New System.Drawing.Point(14, 99)
        Me.LibraryTree.Margin = New System.Windows.Forms.Padding(4)
        Me.LibraryTree.Name = "LibraryTree"
        Me.LibraryTree.SelectedImageIndex = 0
        Me.LibraryTree.Size = New System.Drawing.Size(208, 556)
        Me.LibraryTree.TabIndex = 76
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ac0005-16.ico")
        Me.ImageList1.Images.SetKeyName(1, "ac0033-16.ico")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunPlaylistReportToolStripMenuItem, Me.RemoveFromListToolStripMenuItem, Me.RunPlaylistToolStripMenuItem, Me.RunSaveToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(197, 100)
        '
        'RunPlaylistReportToolStripMenuItem
        '
        Me.RunPlaylistReportToolStripMenuItem.Name = "RunPlaylistReportToolStripMenuItem"
        Me.RunPlaylistReportToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.RunPlaylistReportToolStripMenuItem.Text = "Run Report"
        '
        'RemoveFromListToolStripMenuItem
        '
        Me.RemoveFromListToolStripMenuItem.Name = "RemoveFromListToolStripMenuItem"
        Me.RemoveFromListToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.RemoveFromListToolStripMenuItem.Text = "Remove From List"
        '
        'RunPlaylistToolStripMenuItem
        '
        Me.RunPlaylistToolStripMenuItem.Name = "RunPlaylistToolStripMenuItem"
        Me.RunPlaylistToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.RunPlaylistToolStripMenuItem.Text = "Run Playlist"
        '
        'RunSaveToolStripMenuItem
        '
        Me.RunSaveToolStripMenuItem.Name = "RunSaveToolStripMenuItem"
        Me.RunSaveToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.RunSaveToolStripMenuItem.Text = "Run And Save"
        '
        'BtnSearch
        '
        Me.BtnSearch.Location = New System.Drawing.Point(262, 39)
        Me.BtnSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(88, 26)
        Me.BtnSearch.TabIndex = 89
        Me.BtnSearch.Text = "Search"
        Me.BtnSearch.UseVisualStyleBackColor = True
        Me.BtnSearch.Visible = False
        '
        'ReportList
        '
        Me.ReportList.AllowUserToAddRows = False
        Me.ReportList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReportList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.None
        Me.ReportList.BackgroundColor = System.Drawing.Color.White
        Me.ReportList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReportList.CausesValidation = False
        Me.ReportList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(171, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ReportList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReportList.DefaultCellStyle = DataGridViewCellStyle2
        Me.ReportList.EnableHeadersVisualStyles = False
        Me.ReportList.GridColor = System.Drawing.Color.LightGray
        Me.ReportList.Location = New System.Drawing.Point(41, 42)
        Me.ReportList.Margin = New System.Windows.Forms.Padding(4)
        Me.ReportList.Name = "ReportList"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportList.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ReportList.RowHeadersVisible = False
        Me.ReportList.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportList.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.ReportList.RowTemplate.Height = 20
        Me.ReportList.RowTemplate.ReadOnly = True
        Me.ReportList.ShowCellToolTips = False
        Me.ReportList.Size = New System.Drawing.Size(1057, 458)
        Me.ReportList.TabIndex = 91
        '
        'BtnAddReport
        '
        Me.BtnAddReport.Location = New System.Drawing.Point(357, 39)
        Me.BtnAddReport.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAddReport.Name = "BtnAddReport"
        Me.BtnAddReport.Size = New System.Drawing.Size(88, 26)
        Me.BtnAddReport.TabIndex = 92
        Me.BtnAddReport.Text = "Add Report"
        Me.BtnAddReport.UseVisualStyleBackColor = True
        Me.BtnAddReport.Visible = False
        '
        'newRepDiag
        '
        Me.newRepDiag.Filter = "Cystal Reports (*.rpt)|*.rpt"
        '
        'BtnAddPlaylist
        '
        Me.BtnAddPlaylist.BackColor = System.Drawing.Color.White
        Me.BtnAddPlaylist.Location = New System.Drawing.Point(172, 74)
        Me.BtnAddPlaylist.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAddPlaylist.Name = "BtnAddPlaylist"
        Me.BtnAddPlaylist.Size = New System.Drawing.Size(50, 24)
        Me.BtnAddPlaylist.TabIndex = 99
        Me.BtnAddPlaylist.Text = "Add"
        Me.BtnAddPlaylist.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunReportToolStripMenuItem, Me.ViewDetails, Me.RemoveReportToolStripMenuItem, Me.ExecuteAndSaveToolStripMenuItem, Me.AddDescriptionToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(196, 100)
        '
        'RunReportToolStripMenuItem
        '
        Me.RunReportToolStripMenuItem.Name = "RunReportToolStripMenuItem"
        Me.RunReportToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.RunReportToolStripMenuItem.Text = "Run Report"
        '
        'ViewDetails
        '
        Me.ViewDetails.Name = "ViewDetails"
        Me.ViewDetails.Size = New System.Drawing.Size(195, 24)
        Me.ViewDetails.Text = "View Details"
        '
        'RemoveReportToolStripMenuItem
        '
        Me.RemoveReportToolStripMenuItem.Name = "RemoveReportToolStripMenuItem"
        Me.RemoveReportToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.RemoveReportToolStripMenuItem.Text = "Remove Report"
        '
        'ExecuteAndSaveToolStripMenuItem
        '
        Me.ExecuteAndSaveToolStripMenuItem.Name = "ExecuteAndSaveToolStripMenuItem"
        Me.ExecuteAndSaveToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.ExecuteAndSaveToolStripMenuItem.Text = "Execute And Save"
        '
        'AddDescriptionToolStripMenuItem
        '
        Me.AddDescriptionToolStripMenuItem.Name = "AddDescriptionToolStripMenuItem"
        Me.AddDescriptionToolStripMenuItem.Size = New System.Drawing.Size(195, 24)
        Me.AddDescriptionToolStripMenuItem.Text = "Add Description"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TxtLabel, Me.ToolSBox})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(161, 62)
        '
        'TxtLabel
        '
        Me.TxtLabel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.TxtLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtLabel.Name = "TxtLabel"
        Me.TxtLabel.ReadOnly = True
        Me.TxtLabel.Size = New System.Drawing.Size(100, 27)
        Me.TxtLabel.Text = "Add Search Text"
        '
        'ToolSBox
        '
        Me.ToolSBox.BackColor = System.Drawing.Color.Cornsilk
        Me.ToolSBox.Name = "ToolSBox"
        Me.ToolSBox.Size = New System.Drawing.Size(100, 27)
        Me.ToolSBox.ToolTipText = "Enter Text press Enter"
        '
        'BtnClearFilter
        '
        Me.BtnClearFilter.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClearFilter.ForeColor = System.Drawing.Color.Red
        Me.BtnClearFilter.Location = New System.Drawing.Point(974, 41)
        Me.BtnClearFilter.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnClearFilter.Name = "BtnClearFilter"
        Me.BtnClearFilter.Size = New System.Drawing.Size(108, 26)
        Me.BtnClearFilter.TabIndex = 100
        Me.BtnClearFilter.Text = "Clear Filter"
        Me.BtnClearFilter.UseVisualStyleBackColor = True
        Me.BtnClearFilter.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ButtonStrip
        '
        Me.ButtonStrip.BackColor = System.Drawing.Color.Black
        Me.ButtonStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.ToolStripButton2, Me.ToolStripSeparator5, Me.ToolStripButton5})
        Me.ButtonStrip.Location = New System.Drawing.Point(0, 0)
        Me.ButtonStrip.Name = "ButtonStrip"
        Me.ButtonStrip.Size = New System.Drawing.Size(1432, 27)
        Me.ButtonStrip.TabIndex = 101
        Me.ButtonStrip.Text = "ToolStrip1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(153, 24)
        Me.ToolStripButton3.Text = "Search For Reports"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(162, 24)
        Me.ToolStripButton4.Text = "Add Specific Report"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(144, 24)
        Me.ToolStripButton2.Text = "Open Documents"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 27)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(148, 24)
        Me.ToolStripButton5.Text = "Clear Search Filter"
        Me.ToolStripButton5.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ProgressBar1.Location = New System.Drawing.Point(605, 38)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(336, 26)
        Me.ProgressBar1.TabIndex = 104
        Me.ProgressBar1.Visible = False
        '
        'Lblsearch
        '
        Me.Lblsearch.AutoSize = True
        Me.Lblsearch.BackColor = System.Drawing.Color.Transparent
        Me.Lblsearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblsearch.ForeColor = System.Drawing.Color.White
        Me.Lblsearch.Location = New System.Drawing.Point(494, 38)
        Me.Lblsearch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lblsearch.Name = "Lblsearch"
        Me.Lblsearch.Size = New System.Drawing.Size(90, 24)
        Me.Lblsearch.TabIndex = 105
        Me.Lblsearch.Text = "Searching"
        Me.Lblsearch.Visible = False
        '
        'OpenPDFFile
        '
        Me.OpenPDFFile.Filter = "PDF Files (*.pdf)|*.pdf|Spreadsheer (*.xls)|*.xls|Word (*.doc)|*.doc|Crystal Repo" & _
            "rt (*.rpt)|*.rpt"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 51)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 21)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "New Playlist Name"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusStrip1.BackgroundImage = My.Resources.Resources.BackLayer
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 663)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 17, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(202, 22)
        Me.StatusStrip1.TabIndex = 107
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(141, 18)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Visible = False
        '
        'SearchWorker
        '
        Me.SearchWorker.WorkerReportsProgress = True
        '
        'Progress
        '
        Me.Progress.AutoSize = True
        Me.Progress.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Progress.Location = New System.Drawing.Point(948, 39)
        Me.Progress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(0, 24)
        Me.Progress.TabIndex = 109
        Me.Progress.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = My.Resources.Resources.BlueRoundBackground32
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.ReportList)
        Me.Panel1.Location = New System.Drawing.Point(255, 99)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1140, 556)
        Me.Panel1.TabIndex = 110
        '
        'StripBtnSearch
        '
        Me.StripBtnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.StripBtnSearch.Image = CType(resources.GetObject("StripBtnSearch.Image"), System.Drawing.Image)
        Me.StripBtnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.StripBtnSearch.Name = "StripBtnSearch"
        Me.StripBtnSearch.Size = New System.Drawing.Size(23, 22)
        Me.StripBtnSearch.Text = "ToolStripButton1"
        Me.StripBtnSearch.ToolTipText = "Search For Reports"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Add A Specific File"
        '
        'TSBtnClear
        '
        Me.TSBtnClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TSBtnClear.Image = CType(resources.GetObject("TSBtnClear.Image"), System.Drawing.Image)
        Me.TSBtnClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBtnClear.Name = "TSBtnClear"
        Me.TSBtnClear.Size = New System.Drawing.Size(23, 22)
        Me.TSBtnClear.Text = "ToolStripButton2"
        Me.TSBtnClear.ToolTipText = "Clear Filter"
        '
        'NewPlayList
        '
        Me.NewPlayList.Location = New System.Drawing.Point(14, 75)
        Me.NewPlayList.Name = "NewPlayList"
        Me.NewPlayList.Size = New System.Drawing.Size(151, 23)
        Me.NewPlayList.TabIndex = 111
        '
        'PlayListHelp
        '
        Me.PlayListHelp.BackColor = System.Drawing.Color.Transparent
        Me.PlayListHelp.Image = My.Resources.Resources.help
        Me.PlayListHelp.Location = New System.Drawing.Point(177, 39)
        Me.PlayListHelp.Name = "PlayListHelp"
        Me.PlayListHelp.Size = New System.Drawing.Size(39, 31)
        Me.PlayListHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PlayListHelp.TabIndex = 112
        Me.PlayListHelp.TabStop = False
        '
        'Panel_Help
        '
        Me.Panel_Help.BackgroundImage = My.Resources.Resources.BlueRoundBackground32WB
        Me.Panel_Help.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Help.Controls.Add(Me.PictureBox1)
        Me.Panel_Help.Controls.Add(Me.Label6)
        Me.Panel_Help.Controls.Add(Me.Label5)
        Me.Panel_Help.Controls.Add(Me.Label4)
        Me.Panel_Help.Controls.Add(Me.Label3)
        Me.Panel_Help.Controls.Add(Me.Label2)
        Me.Panel_Help.ForeColor = System.Drawing.Color.White
        Me.Panel_Help.Location = New System.Drawing.Point(177, 72)
        Me.Panel_Help.Name = "Panel_Help"
        Me.Panel_Help.Size = New System.Drawing.Size(268, 218)
        Me.Panel_Help.TabIndex = 113
        Me.Panel_Help.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Edit_UndoHS
        Me.PictureBox1.Location = New System.Drawing.Point(229, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(29, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(13, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 21)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Right Click on the playlist to run it"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(13, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 21)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "over to the playlist"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(13, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(246, 21)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "You can drag reports from the list"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(13, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(228, 21)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "After you have added a playlist"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(13, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Playlist Help"
        '
        'SelectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.BackLayer
        Me.ClientSize = New System.Drawing.Size(1432, 684)
        Me.Controls.Add(Me.Panel_Help)
        Me.Controls.Add(Me.NewPlayList)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.PlayListHelp)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Lblsearch)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LibraryTree)
        Me.Controls.Add(Me.BtnAddReport)
        Me.Controls.Add(Me.BtnSearch)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnClearFilter)
        Me.Controls.Add(Me.ButtonStrip)
        Me.Controls.Add(Me.BtnAddPlaylist)
        Me.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "SelectionForm"
        Me.Text = "SelectionForm"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ReportList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip3.PerformLayout()
        Me.ButtonStrip.ResumeLayout(False)
        Me.ButtonStrip.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PlayListHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Help.ResumeLayout(False)
        Me.Panel_Help.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LibraryTree As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RunPlaylistReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFromListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents FolderDiag As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ReportList As System.Windows.Forms.DataGridView
    Friend WithEvents RunPlaylistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnAddReport As System.Windows.Forms.Button
    Friend WithEvents newRepDiag As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RunSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents reportfolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BtnAddPlaylist As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RunReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolSBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BtnClearFilter As System.Windows.Forms.Button
    Friend WithEvents TxtLabel As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ExecuteAndSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripBtnSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBtnClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddDescriptionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Lblsearch As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenPDFFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SearchWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Progress As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NewPlayList As System.Windows.Forms.TextBox
    Friend WithEvents PlayListHelp As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Help As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
