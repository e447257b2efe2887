<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectFolder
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
        Me.SelFolder = New System.Windows.Forms.Button
        Me.repfolder = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'SelFolder
        '
        Me.SelFolder.Location = New System.Drawing.Point(83, 49)
        Me.SelFolder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SelFolder.Name = "SelFolder"
        Me.SelFolder.Size = New System.Drawing.Size(223, 79)
        Me.SelFolder.TabIndex = 0
        Me.SelFolder.Text = "Select Folder For Reports"
        Me.SelFolder.UseVisualStyleBackColor = True
        '
        'repfolder
        '
        '
        'SelectFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 191)
        Me.Controls.Add(Me.SelFolder)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "SelectFolder"
        Me.Text = "Folder Selection"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SelFolder As System.Windows.Forms.Button
    Friend WithEvents repfolder As System.Windows.Forms.FolderBrowserDialog
End Class
