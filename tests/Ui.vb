Imports System.Reflection
Imports System.Threading
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' A data folder of the test's own with the shipped settings file, and a folder with copies of the
''' sample reports. The globals are set back to how the program starts.
''' </summary>
Friend Class TestData
    Public ReadOnly Folder As String = NewFolder()
    Public ReadOnly Reports As String = NewFolder()

    Shared ReadOnly Property Root As String
        Get
            Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
            While Not File.Exists(Path.Combine(dir, "src", "crystaldt.txt"))
                dir = Path.GetDirectoryName(dir.TrimEnd("/"c))
            End While
            Return dir
        End Get
    End Property

    Sub New()
        File.Copy(Path.Combine(Root, "src", "crystaldt.txt"), Path.Combine(Folder, "crystaldt.txt"))
        For Each report As String In Directory.GetFiles(Path.Combine(Root, "stubs", "reports"))
            File.Copy(report, Path.Combine(Reports, Path.GetFileName(report)))
        Next
        datafolder = Folder
        passedreport = Nothing
        systemds = New DataSet
        ReportDS = New DataSet
        creport = New ReportDocument
        integratedsec = False
        selfolders = Nothing
        runreport = 0
    End Sub

    Shared Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "qco-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Function Report(ByVal name As String) As String
        Return Path.Combine(Reports, name)
    End Function

    ''' <summary>Writes the trial counter of the settings file as it is given.</summary>
    Sub SetTrial(ByVal counter As String)
        Dim ds As DataSet = Settings()
        ds.Tables(0).Rows(0)(0) = counter
        ds.WriteXml(Path.Combine(Folder, "crystaldt.txt"))
    End Sub

    Function Settings() As DataSet
        Dim ds As New DataSet
        ds.ReadXml(Path.Combine(Folder, "crystaldt.txt"))
        Return ds
    End Function
End Class

''' <summary>
''' Answers the program's modal dialogs from a timer on the UI thread: each answer is used once, by
''' the first dialog of that class; any other dialog is closed. Every dialog seen is recorded with
''' its text.
''' </summary>
Friend Class Dialogs
    Private ReadOnly answers As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly handling As New HashSet(Of Form)
    Public ReadOnly Seen As New List(Of String)
    Private WithEvents Ticker As New System.Windows.Forms.Timer With {.Interval = 40, .Enabled = True}

    Sub Answer(ByVal formClass As String, ByVal action As Action(Of Form))
        answers.Add(New KeyValuePair(Of String, Action(Of Form))(formClass, action))
    End Sub

    ''' <summary>Answers with a click on the button named.</summary>
    Sub Click(ByVal formClass As String, ByVal button As String)
        Answer(formClass, Sub(f) CType(Find(f, button), Button).PerformClick())
    End Sub

    Function Messages() As String()
        Return Seen.Where(Function(s) s.StartsWith("MessageBoxForm")).ToArray()
    End Function

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f.Modal AndAlso Not f.InvokeRequired AndAlso Not handling.Contains(f) Then
                Dim name As String = f.GetType().Name
                Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(name & ": " & If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                Dim index As Integer = answers.FindIndex(Function(a) a.Key = name)
                ' A default form instance is shown again after it is closed: each showing is answered.
                handling.Add(f)
                AddHandler f.VisibleChanged, Sub() If Not f.Visible Then handling.Remove(f)
                ' The answer runs after this tick, so that a dialog it opens gets answered too.
                If index >= 0 Then
                    Dim action As Action(Of Form) = answers(index).Value
                    answers.RemoveAt(index)
                    f.BeginInvoke(New Action(Sub() action(f)))
                Else
                    f.BeginInvoke(New Action(AddressOf f.Close))
                End If
                Return
            End If
        Next
    End Sub

    Sub Dispose()
        Ticker.Dispose()
    End Sub

    Shared Function Find(ByVal parent As Control, ByVal name As String) As Control
        Return parent.Controls.Find(name, True).First()
    End Function
End Class

Friend Module Ui
    Private ReadOnly libraries As New List(Of SelectionForm)

    ''' <summary>
    ''' Runs body on a new STA thread, which gets its own default form instances, with a dialog
    ''' answerer; the thread's forms are closed afterwards.
    ''' </summary>
    Sub Run(ByVal body As Action(Of Dialogs))
        Dim failure As Exception = Nothing
        Dim worker As New Thread(
            Sub()
                Dim dialogs As New Dialogs
                Try
                    body(dialogs)
                Catch ex As Exception
                    failure = ex
                Finally
                    ' The runtime's finalizer of a menu's text box fails once the display is gone.
                    For Each sel As SelectionForm In libraries
                        GC.SuppressFinalize(sel.ToolSBox)
                        GC.SuppressFinalize(sel.TxtLabel)
                    Next
                    libraries.Clear()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        f.Dispose()
                    Next
                    ' The default form instances outlive the thread, so they are released with it.
                    With Global.WindowsApplication1.My.MyProject.Forms
                        .MDIParent1 = Nothing
                        .SelectionForm = Nothing
                        .getuserdetails = Nothing
                        .GetParameters = Nothing
                        .Lic = Nothing
                        .ChgDescription = Nothing
                        .AboutBox1 = Nothing
                        .TipScreen = Nothing
                    End With
                    dialogs.Dispose()
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.IsBackground = True
        worker.Start()
        If Not worker.Join(120000) Then Throw New TimeoutException("UI thread did not finish")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Lets the UI thread handle its messages for a while.</summary>
    Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Starts the program's main window as My.Application does.</summary>
    Function Start() As MDIParent1
        Dim main As MDIParent1 = Global.WindowsApplication1.My.MyProject.Forms.MDIParent1
        main.Show()
        Pump()
        If Library(main) IsNot Nothing Then Track(Library(main))
        Return main
    End Function

    ''' <summary>Notes a report library form, whose menu text boxes are released with the thread.</summary>
    Function Track(ByVal sel As SelectionForm) As SelectionForm
        libraries.Add(sel)
        Return sel
    End Function

    Function Library(ByVal main As MDIParent1) As SelectionForm
        Return main.MdiChildren.OfType(Of SelectionForm)().FirstOrDefault()
    End Function

    Function Viewers(ByVal main As MDIParent1) As ShowReport()
        Return main.MdiChildren.OfType(Of ShowReport)().ToArray()
    End Function

    ''' <summary>Calls a private member of the program, such as an event handler.</summary>
    Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Dim method As MethodInfo = target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Try
            Return method.Invoke(target, args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    ''' <summary>Answers the next folder dialog of the report library with a folder.</summary>
    Sub ChooseFolder(ByVal dialogs As Dialogs, ByVal folder As String)
        dialogs.Answer("DialogForm", Sub(f)
                                         Dim sel As SelectionForm = Application.OpenForms.OfType(Of SelectionForm)().Last(Function(x) Not x.InvokeRequired)
                                         sel.FolderDiag.SelectedPath = folder
                                         sel.reportfolder.SelectedPath = folder
                                         f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                     End Sub)
    End Sub

    ''' <summary>Answers the next file dialog with a report file.</summary>
    Sub ChooseFile(ByVal dialogs As Dialogs, ByVal dialog As FileDialog, ByVal file As String)
        dialog.FileName = file
        dialogs.Answer("DialogForm", Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick())
    End Sub

    ''' <summary>First start: the tips, then a scan of the sample reports' folder.</summary>
    Function StartWithLibrary(ByVal dialogs As Dialogs, ByVal data As TestData) As MDIParent1
        dialogs.Click("TipScreen", "OK_Button")
        ChooseFolder(dialogs, data.Reports)
        Return Start()
    End Function

    ''' <summary>Answers the next logon prompt with a user and password.</summary>
    Sub Logon(ByVal dialogs As Dialogs, Optional ByVal password As String = "reports")
        dialogs.Answer("getuserdetails", Sub(f)
                                             Dialogs.Find(f, "TxtCurrId").Text = "reports"
                                             Dialogs.Find(f, "TxtPassword").Text = password
                                             CType(Dialogs.Find(f, "OK_Button"), Button).PerformClick()
                                         End Sub)
    End Sub

    Function RowOf(ByVal sel As SelectionForm, ByVal file As String) As Integer
        Return sel.ReportList.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("reportname").Value) = file).Index
    End Function

    ''' <summary>Presses a mouse button on a cell of the report grid (row -1: the column header).</summary>
    Sub MouseOnGrid(ByVal sel As SelectionForm, ByVal row As Integer, ByVal button As MouseButtons, Optional ByVal clicks As Integer = 1, Optional ByVal column As Integer = 0)
        Dim cell As Drawing.Rectangle = sel.ReportList.GetCellDisplayRectangle(column, row, False)
        CallPrivate(sel, "ReportList_MouseDown", sel.ReportList, New MouseEventArgs(button, clicks, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0))
        sel.ContextMenuStrip2.Close()
        Pump(100)
    End Sub

    Function Texts(ByVal main As MDIParent1) As String()
        Return Viewers(main).Select(Function(v) v.CRViewer.Text).ToArray()
    End Function

    ''' <summary>Puts a window message in the queue of a window, as the display does.</summary>
    Sub Post(ByVal handle As IntPtr, ByVal message As Integer, ByVal wParam As Integer)
        Dim xplat As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msg As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Msg")
        Dim post As MethodInfo = xplat.GetMethod("PostMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        post.Invoke(Nothing, {handle, [Enum].ToObject(msg, message), New IntPtr(wParam), IntPtr.Zero})
    End Sub

    ''' <summary>Types over the text of a list box, key by key, where the list lets a value be typed.</summary>
    Sub TypeInto(ByVal box As ComboBox, ByVal text As String)
        Dim edit As Control = CType(GetType(ComboBox).GetField("textbox_ctrl", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box), Control)
        box.Focus()
        box.SelectAll()
        For Each c As Char In text
            Post(If(edit, box).Handle, &H102, AscW(c))
        Next
        Pump(100)
    End Sub

End Module
