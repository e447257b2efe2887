''' <summary>
''' Displays the shared creport in a Crystal Reports viewer that is maximised, topmost and titled
''' with reportname, with the group tree shown; any load error appears in a message box. Closing the
''' form releases the viewer first.
''' </summary>
Public Class ShowReport

    Private Sub ShowReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.CRViewer.Dispose()
        Me.CRViewer = Nothing


        ' When passedreport holds a value, closing the viewer also disposes the main MDI window
        ' and the selection form.
        If passedreport <> Nothing Then
            MDIParent1.Dispose()
            MDIParent1.Close()
            SelectionForm.Dispose()
            SelectionForm.Close()
        End If
        Me.Dispose()

    End Sub


    Private Sub ShowReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CRViewer.ReportSource = creport
            CRViewer.ShowGroupTree()

            With Me
                .Text = "Report - " & reportname
                .MaximizeBox = True
                .MinimizeBox = True
                .TopMost = True
                .WindowState = FormWindowState.Maximized
                .ShowIcon = True
            End With
            Me.Text = reportname

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
