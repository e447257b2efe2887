<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TipScreen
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
        Me.LblTips = New System.Windows.Forms.Label
        Me.OK_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LblTips
        '
        Me.LblTips.Location = New System.Drawing.Point(20, 20)
        Me.LblTips.Name = "LblTips"
        Me.LblTips.Size = New System.Drawing.Size(420, 150)
        Me.LblTips.TabIndex = 1
        Me.LblTips.Text = "Welcome. Some tips to get started:" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "- Search For Reports scans a folder and its subfolders and adds every report to your library." & Global.Microsoft.VisualBasic.ChrW(10) & _
            "- Double-click a report, or right-click it and choose Run Report, to run it." & Global.Microsoft.VisualBasic.ChrW(10) & _
            "- Type a name under New Playlist Name and press Add, then drag reports from the list onto the playlist." & Global.Microsoft.VisualBasic.ChrW(10) & _
            "- Right-click a playlist to run it or to run and save every report in it." & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Next, choose a folder to search for reports."
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(363, 180)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(77, 26)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'TipScreen
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 222)
        Me.Controls.Add(Me.LblTips)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TipScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tips"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblTips As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
