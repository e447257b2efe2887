''' <summary>
''' Collects login details: OK copies the id, password and Intsec check state into curruserid,
''' currpassword and integratedsec, then sets res True; Cancel sets res False and leaves those
''' values unchanged.
''' </summary>
Public Class getuserdetails


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        curruserid = TxtCurrId.Text
        currpassword = TxtPassword.Text
        If Me.Intsec.Checked Then
            integratedsec = True

        Else
            integratedsec = False
        End If
        res = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Callers should check res or DialogResult before relying on the credential values.
        res = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub getuserdetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtCurrId.Focus()
    End Sub
End Class
