Imports CrystalDecisions.Shared
Public Class MDIParent1

    ''' <summary>
    ''' Counts the windows opened by ShowNewForm so each one gets its own title. It only goes up, so
    ''' closing a window does not free its number.
    ''' </summary>
    Private m_ChildFormNumber As Integer = 0

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs)

        ' Create a new instance of the child form .
        Dim ChildForm As New System.Windows.Forms.Form
        ' Make it a child of this MDI form before showing it.
        ChildForm.MdiParent = Me

        ' The count goes up before the title is built, so the first window is "Window 1", the
        ' second "Window 2", and so on.
        m_ChildFormNumber += 1

        ChildForm.Text = "Window " & m_ChildFormNumber

        ChildForm.Show()

    End Sub

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripButton.Click

        Dim OpenFileDialog As New OpenFileDialog

        ' Show the dialog and get result.
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' The filter is made of description|pattern pairs. Text files are listed first, so they
        ' are the default choice in the dialog.
        OpenFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

        Dim result As DialogResult = OpenFileDialog.ShowDialog(Me)
        ' Cancel or closing the dialog leaves the result as something other than OK, so no file
        ' name is read.
        If result = Windows.Forms.DialogResult.OK Then
            Dim FileName As String = OpenFileDialog.FileName

        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim SaveFileDialog As New SaveFileDialog
        ' Show the dialog and get result.
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        Dim result As DialogResult = SaveFileDialog.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            Dim FileName As String = SaveFileDialog.FileName

        End If


    End Sub

    ''' <summary>
    ''' Application.Exit closes every open form, not only this parent.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStrip.Visible = False
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub


    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        Dim ChildForm As Form
        ' MdiChildren returns a separate array, so closing children inside this loop does not
        ' change the collection being walked.
        For Each ChildForm In Me.MdiChildren
            ChildForm.Close()
        Next

        ' After the children are closed, the parent window closes too, which ends the main window.
        Me.Close()

    End Sub

    Private Sub MDIParent1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed as it closes.
        Dispose()

    End Sub

    Private Sub MDIParent1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With Me

                .Text = "Quick Crystal Organiser V4"
                .MaximizeBox = True
                .MinimizeBox = True
                .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                .WindowState = FormWindowState.Maximized
            End With
            Dim strArr As String()

            Try
                ' Element 0 of the command-line arguments is the program's own path, so element 1
                ' is the first argument the user passed.
                strArr = System.Environment.GetCommandLineArgs()

                If strArr.Length > 1 Then
                    ' Only the first user argument is kept. Any later arguments are ignored.
                    passedreport = strArr(1)
                Else
                    passedreport = Nothing
                End If
            Catch ex As Exception
                MsgBox("New " + ex.Message)
            End Try

            ' A result of 0 means the check passed, either through a full licence or a trial with
            ' days left. Only then is the selection form shown inside this parent.
            If checklic() = 0 Then
                Dim selform As New SelectionForm()

                selform.MdiParent = Me
                selform.Show()

            Else
                ' The licence dialog is modal, so the second check runs only after the user closes
                ' it. If the second check still fails, no child form is opened.
                Lic.ShowDialog()

                If checklic() = 0 Then
                    Dim selform As New SelectionForm()
                    selform.MdiParent = Me
                    selform.Show()
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


    ''' <summary>
    ''' Returns 0 when the program may run and 1 when the trial has run out. It also loads the six
    ''' column widths on every path that returns 0. Table 0, row 0 holds an encrypted trial counter
    ''' in item 0, an encrypted key in item 1 and a plain key in item 2. Table 1, row 0 holds the
    ''' column widths. Each call that takes the trial path writes back a counter one lower, so every
    ''' call uses up one trial run.
    ''' </summary>
    Public Function checklic() As Integer

        systemds.Clear()
        Try
            systemds.ReadXml(datafolder & "\crystaldt.txt")
        Catch ex As Exception
            MsgBox("Error Reading file " + ex.Message, MsgBoxStyle.Critical)
        End Try

        Dim licdate, days, enduserlic, endtrylic, enduser, endtried As String

        endtrylic = systemds.Tables(0).Rows(0).Item(1)
        days = systemds.Tables(0).Rows(0).Item(0)
        endtried = Decrypt(days)
        enduserlic = systemds.Tables(0).Rows(0).Item(2)

        enduser = Decrypt(endtrylic)
        ' The program counts as licensed when the stored key matches the fixed key string, or when
        ' decrypting it gives the value stored in item 2.
        If endtrylic <> "YOUR_MASTER_LICENCE_KEY" And enduser <> enduserlic Then

            ' The counter must decrypt to "daysleft" followed by a number. "daysleft0", or any
            ' value that does not start this way, ends the trial.
            If endtried <> "daysleft0" And Strings.Left(endtried, 8) = "daysleft" Then
                ' Mid starting at 9 takes everything after the 8-character prefix. For example,
                ' "daysleft5" gives 5.
                Dim leftDays As Integer = Mid(endtried, 9, endtried.Length)

                ' Subtraction binds tighter than &, so 5 becomes "daysleft4". It is encrypted
                ' again, so the stored text changes from one run to the next.
                systemds.Tables(0).Rows(0).Item(0) = encrypt("daysleft" & leftDays - 1)
                ToolStripStatusLabel.Visible = True
                ' The status shows the count from before it was lowered. With "daysleft5" it shows
                ' 5 and stores 4.
                licstatus = "Trial Goes Left " & leftDays
                ToolStripStatusLabel.TextAlign = ContentAlignment.MiddleCenter
                Try
                    systemds.WriteXml(datafolder & "\crystaldt.txt")
                Catch ex As Exception
                    MsgBox("Error Writing file " + ex.Message, MsgBoxStyle.Critical)
                End Try

                colwidth0 = systemds.Tables(1).Rows(0).Item(0)
                colwidth1 = systemds.Tables(1).Rows(0).Item(1)
                colwidth2 = systemds.Tables(1).Rows(0).Item(2)
                colwidth3 = systemds.Tables(1).Rows(0).Item(3)
                colwidth4 = systemds.Tables(1).Rows(0).Item(4)
                colwidth5 = systemds.Tables(1).Rows(0).Item(5)
                Return (0)
            Else
                ' Nothing is written on this path, so the trial stays ended on later calls.
                ToolStripStatusLabel.Text = "Trial Is Over Please Buy The Licence"

                Return (1)

            End If
        Else
            licstatus = "Fully Licensed"
            ' Hides the menu item for entering a licence once the program is fully licensed.
            EnterValidLicenceToolStripMenuItem.Visible = False
            colwidth0 = systemds.Tables(1).Rows(0).Item(0)
            colwidth1 = systemds.Tables(1).Rows(0).Item(1)
            colwidth2 = systemds.Tables(1).Rows(0).Item(2)
            colwidth3 = systemds.Tables(1).Rows(0).Item(3)
            colwidth4 = systemds.Tables(1).Rows(0).Item(4)
            colwidth5 = systemds.Tables(1).Rows(0).Item(5)
            Return (0)
        End If

    End Function

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()

    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Help.ShowHelp(Me.MdiParent, Application.StartupPath + "\help1.htm")

    End Sub

    Private Sub EnterValidLicenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterValidLicenceToolStripMenuItem.Click
        Lic.ShowDialog()


    End Sub

    Private Sub BuyLicenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuyLicenceToolStripMenuItem.Click

        Help.ShowHelp(Me.MdiParent, "http://www.selleto.co.uk")

    End Sub

    Private Function Buffer(ByVal size As Integer) As String
        ' ********************************************************
        ' BUFFER Create a buffer of random data.
        ' ********************************************************
        Dim buff As String = ""

        ' Each character is one digit from 0 to 8, because Int(Rnd() * 9) never reaches 9.
        For i As Integer = 1 To size
            buff = buff + CType(Int(Rnd() * 9), String)
        Next i

        Return buff
    End Function
    ''' <summary>
    ''' Undoes encrypt. The last character is the multiplier. The four digits before it, divided by
    ''' the multiplier, give the length of the encoded part. Each 4-digit group in that part,
    ''' divided by the multiplier, gives one character code. Input shorter than 9 characters, or any
    ''' failure while parsing, returns an empty string.
    ''' </summary>
    Public Function Decrypt(ByVal word As String) As String
        ' ********************************************************
        ' DECRYPT : Returns the decrypted version of word.
        ' IN      : word - the string to decrypt
        ' ********************************************************
        Try
            ' We need at least 9 chars to decrypt.
            If word.Length < 9 Then
                Return ""
            End If
            ' Extract the mystery number.
            Dim mystery As Integer = CType(word.Substring(word.Length - 1, 1), Integer)

            Decrypt = ""
            ' Strip off the end data.
            word = word.Substring(0, word.Length - 1)

            ' For example, "...00162" gives a multiplier of 2 and 0016 / 2 = 8. So the first 8
            ' characters, "01300132", are the data. Everything between them and the count is
            ' filler and is dropped.
            Dim cnt As String = (CType(word.Substring(word.Length - 4, 4), Double)) / mystery
            ' Strip off the count.
            word = word.Substring(0, cnt)

            ' Recover the characters.
            For i As Integer = 0 To cnt - 4 Step 4
                ' Continuing the example, "0130" / 2 = 65 gives "A", and "0132" / 2 = 66 gives
                ' "B".
                Decrypt = Decrypt + Chr(Int((CType(word.Substring(i, 4), Double)) / mystery))
            Next i

            Return Decrypt

        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Multiplies each character code by a random value from 1 to 8 and writes each product as a
    ''' zero-padded 4-digit group. It then adds random filler digits, a 4-digit count equal to the
    ''' data length times the multiplier, and finally the multiplier as one digit. With "AB" and a
    ''' multiplier of 2, the data is "01300132". The filler is 192 of the 200 random digits, and the
    ''' tail is "00162", so the result has 205 characters. An empty input returns an empty string.
    ''' </summary>
    Public Function encrypt(ByVal Word As String) As String
        If Word.Length < 1 Then
            Return ""
        End If
        Randomize()
        Dim buff, count As String

        Dim mystery As Integer = Int(Rnd() * 8) + 1
        Dim length As Integer = 0

        ' Encrypt each character against 'mystery' number.
        buff = ""
        Dim byts As String = ""
        For i As Integer = 0 To Word.Length - 1
            byts = (Asc(Word.Substring(i, 1)) * mystery)
            ' The number of pad zeros is 4 minus the number of digits. For example, 130 gets one
            ' "0" and becomes "0130".
            buff = buff + "00000".Substring(1, 4 - byts.Length) + byts
        Next i

        ' Add the count and mystery number.
        length = ((buff.Length) * mystery).ToString.Length
        ' The count uses the same 4-digit padding as the data, so decrypt can read it back from a
        ' fixed position at the end.
        count = "00000".Substring(1, 4 - length) & "" & (buff.Length * mystery)
        count = count & mystery

        ' Pad the end with some random garbage.
        Dim extra As String = Buffer(200)

        ' Assemble and return the encrypted string.
        Return (buff + extra.Substring(0, extra.Length - buff.Length) + count)


    End Function

    Private Sub OpenReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.LayoutMdi(MdiLayout.Cascade)
        ' SelectionForm here is the form's default instance, which is not the same object as the
        ' instance created in the Load handler.
        SelectionForm.MaximizeBox = True
        SelectionForm.WindowState = FormWindowState.Maximized
        SelectionForm.Focus()
    End Sub

End Class
