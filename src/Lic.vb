Public Class Lic

    ''' <summary>
    ''' Stores the key as item 1 and the name as item 2 of row 0 of the settings table and writes
    ''' the settings file, where checklic reads them. Whether they fit is left to checklic.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A blank name would match what Decrypt gives for a short key.
        If TxtName.Text.Trim = "" Or TxtKey.Text.Trim = "" Then
            MessageBox.Show("Please enter the licensee name and the licence key")
            Exit Sub
        End If

        systemds.Tables(0).Rows(0).Item(1) = TxtKey.Text
        systemds.Tables(0).Rows(0).Item(2) = TxtName.Text
        Try
            systemds.WriteXml(datafolder & "\crystaldt.txt")
        Catch ex As Exception
            MsgBox("Error Writing file " + ex.Message, MsgBoxStyle.Critical)
        End Try

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
