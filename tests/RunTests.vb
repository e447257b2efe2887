''' <summary>
''' Runs single reports from the library grid and checks what reaches a viewer or an output folder:
''' the logon prompt, the parameter prompt, the saved logon, integrated security, and
''' execute-and-save with its folder and output type. Each test registers answers for the dialogs it
''' expects before the grid action that opens them, then pumps messages so the report runs and its
''' viewer or file appears. Viewer text and written files are then compared with the values given at
''' the prompts.
''' </summary>
Public Class RunTests

    ''' <summary>Answers the parameter prompt of SalesByDate; gives the dates as the report shows its date values.</summary>
    Friend Shared Function SalesParameters(ByVal d As Dialogs, Optional ByVal fileType As String = Nothing) As String()
        ' Two fixed dates, the start before the end, give the report a valid range and tell the
        ' caller exactly what text to look for.
        Dim dates As Date() = {New Date(2026, 3, 2), New Date(2026, 3, 8)}
        d.Answer("GetParameters", Sub(f)
                                      CType(Dialogs.Find(f, "StartDate"), DateTimePicker).Value = dates(0)
                                      CType(Dialogs.Find(f, "EndDate"), DateTimePicker).Value = dates(1)
                                      CType(Dialogs.Find(f, "Region"), ComboBox).SelectedItem = "East"
                                      ' The output type is set only when a caller passes one, as
                                      ' execute-and-save does; the plain run prompt is answered
                                      ' without it.
                                      If fileType IsNot Nothing Then CType(Dialogs.Find(f, "filetype"), ComboBox).SelectedItem = fileType
                                      CType(Dialogs.Find(f, "Button1"), Button).PerformClick()
                                  End Sub)
        Return dates.Select(Function(x) Convert.ToString(x)).ToArray()
    End Function

    <Fact>
    Public Sub RunReportAsksLogonAndParametersThenShowsTheValues()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   Logon(d)
                   Dim shown As String() = SalesParameters(d)
                   ' Two left clicks on the row run the report, with the logon and parameter
                   ' answers already queued.
                   MouseOnGrid(sel, RowOf(sel, "SalesByDate.rpt"), MouseButtons.Left, clicks:=2)

                   Pump()
                   Dim text As String = Texts(main).Single()
                   Assert.Contains("Report: Sales By Date", text)
                   Assert.Contains("StartDate: " & shown(0), text)
                   Assert.Contains("EndDate: " & shown(1), text)
                   Assert.Contains("Region: East", text)
                   ' The prompt gives the main window back when it closes.
                   Assert.True(main.Enabled)

                   ' The logon is saved: the next report opens without asking.
                   MouseOnGrid(sel, RowOf(sel, "CustomerList.rpt"), MouseButtons.Right)
                   sel.RunReportToolStripMenuItem.PerformClick()
                   Pump()
                   Assert.Equal(2, Viewers(main).Length)
                   ' A single logon prompt over both runs shows the second report used the saved
                   ' logon.
                   Assert.Single(d.Seen, Function(s) s.StartsWith("getuserdetails"))
                   ' The settings file gains a third table when a logon is saved; a cancelled
                   ' logon leaves two, as the next test checks.
                   Assert.Equal(3, data.Settings().Tables.Count)
                   Assert.Empty(d.Messages())
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelledLogonOpensNothingAndAWrongOneAsksAgain()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   ' Cancelling the logon stops the report before any viewer or message.
                   d.Click("getuserdetails", "Cancel_Button")
                   MouseOnGrid(sel, RowOf(sel, "CustomerList.rpt"), MouseButtons.Left, clicks:=2)
                   Pump()
                   Assert.Empty(Viewers(main))
                   Assert.Empty(d.Messages())
                   Assert.Equal(2, data.Settings().Tables.Count)

                   ' Answers are taken in the order registered, so the wrong password is used
                   ' first and the right one when the prompt comes back.
                   Logon(d, "wrong")
                   Logon(d)
                   MouseOnGrid(sel, RowOf(sel, "CustomerList.rpt"), MouseButtons.Left, clicks:=2)
                   Pump()
                   ' Three logon prompts: the cancelled one, the wrong password and the right one.
                   Assert.Equal(3, d.Seen.Where(Function(s) s.StartsWith("getuserdetails")).Count())
                   Assert.Single(Viewers(main))
               End Sub)
    End Sub

    <Fact>
    Public Sub IntegratedSecurityTickedAtTheLogonServesTheNextReport()
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   ' CustomerList takes no integrated logon: the prompt comes again and is cancelled.
                   d.Answer("getuserdetails", Sub(f)
                                                  CType(Dialogs.Find(f, "Intsec"), CheckBox).Checked = True
                                                  CType(Dialogs.Find(f, "OK_Button"), Button).PerformClick()
                                              End Sub)
                   d.Click("getuserdetails", "Cancel_Button")
                   MouseOnGrid(sel, RowOf(sel, "CustomerList.rpt"), MouseButtons.Left, clicks:=2)
                   Pump()
                   ' StockLevels' parameter prompt is accepted with its OK button as it stands.
                   d.Click("GetParameters", "Button1")
                   MouseOnGrid(sel, RowOf(sel, "StockLevels.rpt"), MouseButtons.Right)
                   sel.RunReportToolStripMenuItem.PerformClick()
                   Pump()
                   ' Only two logon prompts, the ticked one and the cancelled retry; StockLevels
                   ' ran on the integrated logon without a third.
                   Assert.Equal(2, d.Seen.Where(Function(s) s.StartsWith("getuserdetails")).Count())
                   Assert.Contains("Report: Stock Levels", Texts(main).Single())
               End Sub)
    End Sub

    Private Shared Sub ExecuteAndSave(ByVal sel As SelectionForm, ByVal file As String)
        ' The right click selects the row and opens the context menu, which MouseOnGrid closes so
        ' the menu item is clicked directly.
        MouseOnGrid(sel, RowOf(sel, file), MouseButtons.Right)
        sel.ExecuteAndSaveToolStripMenuItem.PerformClick()
        Pump()
    End Sub

    <Fact>
    Public Sub ExecuteAndSaveAsksOnceAndWritesTheReportIntoTheChosenFolder()
        Dim data As New TestData()
        Dim target As String = TestData.NewFolder()
        Ui.Run(Sub(d)
                   Dim main As MDIParent1 = StartWithLibrary(d, data)
                   Dim sel As SelectionForm = Library(main)
                   ChooseFolder(d, target)
                   ChooseFolder(d, target)
                   Logon(d)
                   ' The output type is one of the list: what is typed over it leaves the choice.
                   d.Answer("GetParameters", Sub(f)
                                                 ' The Word choice is made and then typed over; the
                                                 ' written .Doc shows the chosen item is what counts,
                                                 ' not the typed text.
                                                 CType(Dialogs.Find(f, "filetype"), ComboBox).SelectedItem = "Microsoft Word"
                                                 TypeInto(CType(Dialogs.Find(f, "filetype"), ComboBox), "Word")
                                                 CType(Dialogs.Find(f, "Button1"), Button).PerformClick()
                                             End Sub)
                   Dim shown As String() = SalesParameters(d, "Microsoft Excel")
                   ' CustomerList runs first, so it takes the Word answer and SalesByDate the
                   ' Excel one, answers going by registration order.
                   ExecuteAndSave(sel, "CustomerList.rpt")
                   ExecuteAndSave(sel, "SalesByDate.rpt")
                   Dim stamp As String = Today.ToString("yyyyMMdd")
                   Assert.Equal({"CustomerList" & stamp & ".Doc", "SalesByDate" & stamp & ".Xls"},
                                Directory.GetFiles(target).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
                   ' The written file holds report and format lines ending in line feeds, and Word
                   ' output is named .Doc.
                   Assert.Equal("Report: Customer List" & vbLf & "Format: WordForWindows" & vbLf, File.ReadAllText(Path.Combine(target, "CustomerList" & stamp & ".Doc")))
                   Dim sales As String = File.ReadAllText(Path.Combine(target, "SalesByDate" & stamp & ".Xls"))
                   Assert.Contains("StartDate: " & shown(0) & vbLf, sales)
                   Assert.Contains("Region: East" & vbLf, sales)
                   ' One parameter prompt per report, and execute-and-save opens no viewer.
                   Assert.Equal(2, d.Seen.Where(Function(s) s.StartsWith("GetParameters")).Count())
                   Assert.Empty(Viewers(main))
               End Sub)
    End Sub

    <Fact>
    Public Sub ExecuteAndSaveCancelledAtTheFolderOrTheFileTypeWritesNothing()
        Dim data As New TestData()
        Dim target As String = TestData.NewFolder()
        Ui.Run(Sub(d)
                   Dim sel As SelectionForm = Library(StartWithLibrary(d, data))
                   ' The folder dialog, left unanswered, is closed: the first of the session.
                   ExecuteAndSave(sel, "CustomerList.rpt")
                   ' No logon prompt follows, so closing the folder dialog stops the save before
                   ' the report is opened.
                   Assert.DoesNotContain(d.Seen, Function(s) s.StartsWith("getuserdetails"))

                   ChooseFolder(d, target)
                   Logon(d)
                   ' Button2 cancels the parameter prompt: the prompt is seen but no file is
                   ' written.
                   d.Click("GetParameters", "Button2")
                   ExecuteAndSave(sel, "CustomerList.rpt")
                   Assert.Contains(d.Seen, Function(s) s.StartsWith("GetParameters"))
                   Assert.Empty(Directory.GetFiles(target))
               End Sub)
    End Sub

End Class
