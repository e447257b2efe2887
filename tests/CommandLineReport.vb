''' <summary>A report passed on the program's command line, run in a process of its own.</summary>
Public Class CommandLineReport

    ''' <summary>
    ''' The test process started with a report path: the program is started as it would be with
    ''' that report, and what it shows is printed.
    ''' </summary>
    Friend Shared Function RunChild(ByVal report As String) As Integer
        Dim data As New TestData()
        Ui.Run(Sub(d)
                   Logon(d)
                   d.Click("GetParameters", "Button2")
                   Dim main As MDIParent1 = Start()
                   Dim sel As SelectionForm = Library(main)
                   Console.WriteLine("viewers: " & String.Join("|", Texts(main)))
                   Dim front As Form = main.ActiveMdiChild
                   Console.WriteLine("in front: " & (TypeOf front Is ShowReport AndAlso Above(front, sel)))
                   Console.WriteLine("library: " & sel.WindowState.ToString() & " " & sel.ReportList.Rows.Count & " " & sel.LibraryTree.Nodes.Count)
                   Console.WriteLine("dialogs: " & String.Join("|", d.Seen))
               End Sub)
        Return 0
    End Function

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XQueryTree(ByVal display As IntPtr, ByVal window As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    End Function

    ''' <summary>
    ''' Whether the first window is above the second in the display's stacking order, which is what
    ''' the screen shows.
    ''' </summary>
    Private Shared Function Above(ByVal upper As Control, ByVal lower As Control) As Boolean
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim root, parent, children As IntPtr
        Dim count As Integer
        Dim ancestors = Function(window As IntPtr)
                            Dim chain As New List(Of IntPtr) From {window}
                            While XQueryTree(display, chain.Last(), root, parent, children, count) <> 0 AndAlso parent <> IntPtr.Zero
                                chain.Add(parent)
                            End While
                            Return chain
                        End Function
        Dim up As List(Of IntPtr) = ancestors(upper.Handle)
        Dim down As List(Of IntPtr) = ancestors(lower.Handle)
        Dim common As IntPtr = up.First(Function(w) down.Contains(w))
        XQueryTree(display, common, root, parent, children, count)
        Dim bottomToTop(count - 1) As IntPtr
        Runtime.InteropServices.Marshal.Copy(children, bottomToTop, 0, count)
        Return Array.IndexOf(bottomToTop, up(up.IndexOf(common) - 1)) > Array.IndexOf(bottomToTop, down(down.IndexOf(common) - 1))
    End Function

    <Fact>
    Public Sub AReportPassedOnTheCommandLineRunsAloneInFrontAndNotWhenCancelled()
        For Each report As String In {"CustomerList.rpt", "StockLevels.rpt", "Missing.rpt"}
            Dim info As New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName,
                                             """" & Reflection.Assembly.GetExecutingAssembly().Location & """ """ & Path.Combine(TestData.Root, "stubs", "reports", report) & """")
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            Using child As Process = Process.Start(info)
                Dim output As String = child.StandardOutput.ReadToEnd()
                child.WaitForExit()
                Assert.Equal(0, child.ExitCode)
                Assert.Contains("library: Minimized 0 0", output)
                If report = "CustomerList.rpt" Then
                    ' No parameters: the viewer opens after the logon, in front of the library.
                    Assert.Contains("viewers: Report: Customer List", output)
                    Assert.Contains("in front: True", output)
                    Assert.Contains("dialogs: getuserdetails: Database Details" & vbLf, output)
                Else
                    ' The parameter prompt is cancelled, or the report file is not there.
                    Assert.Contains("viewers: " & vbLf, output)
                End If
                Assert.Equal(report = "Missing.rpt", output.Contains("MessageBoxForm: The Report File No Longer Exists"))
            End Using
        Next
    End Sub

End Class
