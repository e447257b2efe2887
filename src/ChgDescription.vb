Public Class ChgDescription

    ''' <summary>
    ''' The form is shown again after it is closed, so the current description is put into the box
    ''' each time it becomes visible.
    ''' </summary>
    Private Sub ChgDescription_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            TxtDescription.Text = description
            ChkUpdateReport.Checked = False
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        description = TxtDescription.Text
        If ChkUpdateReport.Checked Then
            updatereport = "yes"
        Else
            updatereport = "no"
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        updatereport = "no"
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
