''' <summary>
''' Checks the trial counter kept encrypted in the first cell of the settings file: each start shows
''' it and writes it back one lower, and a counter at zero or one that does not decode brings the
''' licence dialog and leaves no report library. It also checks that a key made for another name
''' leaves the copy unlicensed, and that encrypt and Decrypt round trip.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsTheTrialCountAndLowersIt()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   Assert.NotNull(sel)
                   Assert.Equal("Trial Goes Left 30", sel.ToolStripStatusLabel1.Text)
                   ' Starting at 30 shows 30 and stores 29 for the next start.
                   Assert.Equal("daysleft29", main.Decrypt(CStr(data.Settings().Tables(0).Rows(0)(0))))
               End Sub)
    End Sub

    <Fact>
    Public Sub TrialCounterEndsAtZeroAndAnUndecodableCounterIsOver()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   ' With one day left the start shows 1; the following start finds the counter
                   ' run out.
                   data.SetTrial(New MDIParent1().encrypt("daysleft1"))
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Assert.Equal("Trial Goes Left 1", Library(main).ToolStripStatusLabel1.Text)
                   main.Close()

                   d.Click("Lic", "Cancel_Button")
                   main = Start()
                   Assert.Null(Library(main))
                   Assert.Contains(d.Seen, Function(s) s.StartsWith("Lic"))
                   Assert.Equal("Trial Is Over Please Buy The Licence", main.ToolStripStatusLabel.Text)
                   main.Close()

                   ' A counter written without encryption does not decode and counts as over.
                   data.SetTrial("daysleft5")
                   d.Click("Lic", "Cancel_Button")
                   Assert.Null(Library(Start()))
               End Sub)
    End Sub

    <Fact>
    Public Sub LicenceWithAKeyThatDoesNotFitLeavesTheCopyUnlicensed()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   data.SetTrial(New MDIParent1().encrypt("daysleft0"))
                   d.Answer("Lic", Sub(f)
                                       ' A blank name is refused, then a name with a key made for another name is kept.
                                       Dialogs.Find(f, "TxtKey").Text = New MDIParent1().encrypt("Somebody Else")
                                       CType(Dialogs.Find(f, "OK_Button"), Button).PerformClick()
                                       Dialogs.Find(f, "TxtName").Text = "Jo Bloggs"
                                       CType(Dialogs.Find(f, "OK_Button"), Button).PerformClick()
                                   End Sub)
                   Dim main As MDIParent1 = Start()
                   ' The one message is the refusal of the blank name.
                   Assert.Single(d.Messages())
                   Assert.Null(Library(main))
                   ' The typed name is kept in the third column, yet the status still says the
                   ' trial is over.
                   Assert.Equal("Jo Bloggs", data.Settings().Tables(0).Rows(0)(2))
                   Assert.Equal("Trial Is Over Please Buy The Licence", main.ToolStripStatusLabel.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EncryptAndDecryptRoundTrip()
        Ui.Run(Sub(d)
                   Dim main As New MDIParent1()
                   Assert.Equal("daysleft17", main.Decrypt(main.encrypt("daysleft17")))
                   ' An undecodable input decrypts to an empty string rather than failing.
                   Assert.Equal("", main.Decrypt("12345678"))
                   Assert.Equal("", main.encrypt(""))
               End Sub)
    End Sub

End Class
