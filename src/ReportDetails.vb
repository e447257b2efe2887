' Loads the Crystal Reports file named by reportname when the form opens, fills the form's
' controls with its name, author, selection formula, table names and parameter names, then
' releases the document; all work happens in the Load handler.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class ReportDetails

    Private Sub ReportDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim reports As New ReportDocument
        Dim Parameters As ParameterFields
        Dim reptables As Tables
        With Me
            .Text = "Report - " & reportname
            .MaximizeBox = True
            .MinimizeBox = True
            .TopMost = True
            .FormBorderStyle = FormBorderStyle.Sizable
            .WindowState = FormWindowState.Maximized
        End With
        ' reportname must already hold a loadable report path when the form loads.
        reports.Load(reportname)
        RepName.Text = reports.Name
        Author.Text = reports.SummaryInfo.ReportAuthor
        Selcriteria.Text = reports.RecordSelectionFormula.ToString
        Parameters = reports.ParameterFields
        ' Expects at least one data source connection; only the first one is changed.
        reports.DataSourceConnections.Item(0).IntegratedSecurity = True
        reptables = reports.Database.Tables

        For i = 0 To reptables.Count - 1
            TablesView.Rows.Add(reptables.Item(i).Name)
        Next

        For i = 0 To Parameters.Count - 1
            ParamView.Rows.Add(Parameters.Item(i).Name)
        Next
        reports.Dispose()
        reports.Close()
        ' Overwrites the "Report - " title set above with the bare report name.
        Me.Text = reportname
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click

    End Sub
End Class
