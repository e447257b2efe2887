<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportDetails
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RepName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Author = New System.Windows.Forms.Label()
        Me.ParamView = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FieldView = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TablesView = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Selcriteria = New System.Windows.Forms.TextBox()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.ParamView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablesView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Report Name"
        '
        'RepName
        '
        Me.RepName.AutoSize = True
        Me.RepName.Location = New System.Drawing.Point(134, 40)
        Me.RepName.Name = "RepName"
        Me.RepName.Size = New System.Drawing.Size(70, 13)
        Me.RepName.TabIndex = 1
        Me.RepName.Text = "Report Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Author"
        '
        'Author
        '
        Me.Author.AutoSize = True
        Me.Author.Location = New System.Drawing.Point(134, 69)
        Me.Author.Name = "Author"
        Me.Author.Size = New System.Drawing.Size(38, 13)
        Me.Author.TabIndex = 3
        Me.Author.Text = "Author"
        '
        'ParamView
        '
        Me.ParamView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ParamView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.ParamView.Location = New System.Drawing.Point(36, 191)
        Me.ParamView.Name = "ParamView"
        Me.ParamView.Size = New System.Drawing.Size(194, 105)
        Me.ParamView.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(78, 175)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Parameters"
        '
        'FieldView
        '
        Me.FieldView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FieldView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3})
        Me.FieldView.Location = New System.Drawing.Point(287, 191)
        Me.FieldView.Name = "FieldView"
        Me.FieldView.Size = New System.Drawing.Size(189, 105)
        Me.FieldView.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(284, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Fields"
        '
        'TablesView
        '
        Me.TablesView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TablesView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.TablesView.Location = New System.Drawing.Point(507, 191)
        Me.TablesView.Name = "TablesView"
        Me.TablesView.Size = New System.Drawing.Size(204, 174)
        Me.TablesView.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(597, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Tables"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(412, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Selection Criteria"
        '
        'Selcriteria
        '
        Me.Selcriteria.Location = New System.Drawing.Point(415, 46)
        Me.Selcriteria.Multiline = True
        Me.Selcriteria.Name = "Selcriteria"
        Me.Selcriteria.Size = New System.Drawing.Size(282, 85)
        Me.Selcriteria.TabIndex = 11
        '
        'Column3
        '
        Me.Column3.HeaderText = "Name"
        Me.Column3.Name = "Column3"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Name"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 150
        '
        'Column1
        '
        Me.Column1.HeaderText = "Name"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 150
        '
        'ReportDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(879, 377)
        Me.Controls.Add(Me.Selcriteria)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TablesView)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FieldView)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ParamView)
        Me.Controls.Add(Me.Author)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RepName)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ReportDetails"
        Me.Text = "ReportDetails"
        CType(Me.ParamView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablesView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RepName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Author As System.Windows.Forms.Label
    Friend WithEvents ParamView As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FieldView As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TablesView As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Selcriteria As System.Windows.Forms.TextBox
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
