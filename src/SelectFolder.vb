''' <summary>
''' Shows a folder browser when SelFolder is clicked and stores the chosen path in the shared
''' selfolders, or Nothing when the dialog is cancelled, then closes.
''' </summary>
Public Class SelectFolder

    Private Sub SelFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelFolder.Click

        If repfolder.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            selfolders = repfolder.SelectedPath
        Else
            selfolders = Nothing
        End If

        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub SelectFolder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
