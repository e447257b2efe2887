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
                   Dim main As MDIParent1 = Start()
                   Dim sel As SelectionForm = Library(main)
                   Console.WriteLine("viewers: " & String.Join("|", Texts(main)))
                   Console.WriteLine("library: " & sel.WindowState.ToString() & " " & sel.ReportList.Rows.Count & " " & sel.LibraryTree.Nodes.Count)
                   Console.WriteLine("dialogs: " & String.Join("|", d.Seen))
               End Sub)
        Return 0
    End Function

    <Fact>
    Public Sub AReportPassedOnTheCommandLineRunsAlone()
        Dim report As String = Path.Combine(TestData.Root, "stubs", "reports", "CustomerList.rpt")
        Dim info As New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName,
                                         """" & Reflection.Assembly.GetExecutingAssembly().Location & """ """ & report & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using child As Process = Process.Start(info)
            Dim output As String = child.StandardOutput.ReadToEnd()
            child.WaitForExit()
            Assert.Equal(0, child.ExitCode)
            Assert.Contains("viewers: Report: Customer List", output)
            Assert.Contains("library: Minimized 0 0", output)
            Assert.Contains("dialogs: getuserdetails: Database Details" & vbLf, output)
        End Using
    End Sub

End Class
