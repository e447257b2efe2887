''' <summary>
''' Drives the main MDI window and its library form through menus and buttons inside Ui.Run,
''' checking the about box, document opening, window layout and the playlist help panel. Each test
''' builds fresh TestData and starts the main window with the library via StartWithLibrary. It then
''' clicks controls and calls Pump after clicks whose effects are checked afterwards. A dialog is
''' answered by registering a handler with d.Answer before the click that opens it.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub AboutBoxShowsTitleVersionAndDescription()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim shown As String() = Nothing
                   ' The handler is set up before the menu click that opens the box. It copies the
                   ' three texts out before OK closes the form.
                   d.Answer("AboutBox1", Sub(f)
                                             shown = {Dialogs.Find(f, "LabelTitle").Text, Dialogs.Find(f, "LabelVersion").Text, Dialogs.Find(f, "TextBoxDescription").Text}
                                             CType(Dialogs.Find(f, "OKButton"), Button).PerformClick()
                                         End Sub)
                   main.AboutToolStripMenuItem.PerformClick()
                   ' My.Application.Info describes the program that runs: here, the tests.
                   Dim entry As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
                   ' Single throws unless the entry assembly carries exactly one title attribute.
                   Assert.Equal(entry.GetCustomAttributes(GetType(Reflection.AssemblyTitleAttribute), False).Cast(Of Reflection.AssemblyTitleAttribute)().Single().Title, shown(0))
                   Assert.Equal("Version " & entry.GetName().Version.ToString(), shown(1))
                   Assert.Equal("Tests of the report library", shown(2))
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenDocumentsLeavesTheMainWindowOpen()
        Dim data As New TestData()
        Dim document As String = Path.Combine(TestData.NewFolder(), "Sales.pdf")
        File.WriteAllText(document, "sales")
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   ' ChooseFile answers the OpenPDFFile dialog with the file just written, so the
                   ' button opens a real document.
                   ChooseFile(d, sel.OpenPDFFile, document)
                   sel.ToolStripButton2.PerformClick()
                   Pump()
                   Assert.False(main.IsDisposed)
                   Assert.True(main.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub WindowsMenuLaysOutTheWindowsAndClosesThemAll()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   ' Opening details for the first grid row adds the second MDI child that the
                   ' layout assertions compare.
                   MouseOnGrid(sel, 0, MouseButtons.Right)
                   sel.ViewDetails.PerformClick()
                   Pump()
                   Dim windows As Form() = main.MdiChildren
                   Assert.Equal(2, windows.Length)
                   main.TileVerticalToolStripMenuItem.PerformClick()
                   ' Tiling vertically puts the two windows side by side: different Left, same
                   ' Top.
                   Assert.NotEqual(windows(0).Left, windows(1).Left)
                   Assert.Equal(windows(0).Top, windows(1).Top)
                   ' Tiling horizontally stacks them instead, so the checks swap Top and Left.
                   main.TileHorizontalToolStripMenuItem.PerformClick()
                   Assert.NotEqual(windows(0).Top, windows(1).Top)
                   Assert.Equal(windows(0).Left, windows(1).Left)
                   main.CascadeToolStripMenuItem.PerformClick()
                   Assert.True(windows(0).Left <> windows(1).Left AndAlso windows(0).Top <> windows(1).Top)
                   ' Closing all children is expected to dispose the main window as well.
                   main.CloseAllToolStripMenuItem.PerformClick()
                   Pump()
                   Assert.True(main.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlaylistHelpPanelIsShownThenHidden()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   Assert.False(sel.Panel_Help.Visible)
                   ' The handlers are called by name with their sender and empty arguments rather
                   ' than by clicking.
                   CallPrivate(sel, "PlayListHelp_Click", sel.PlayListHelp, EventArgs.Empty)
                   Assert.True(sel.Panel_Help.Visible)
                   CallPrivate(sel, "PictureBox1_Click", sel.PictureBox1, EventArgs.Empty)
                   Assert.False(sel.Panel_Help.Visible)
               End Sub)
    End Sub

End Class
