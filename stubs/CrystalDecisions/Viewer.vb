' Stand-in for the report engine's viewer control: it shows the text of its ReportSource.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits TextBox

        Private source As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Both
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                Dim report As ReportDocument = TryCast(value, ReportDocument)
                ' Shows the report as plain text, unlike the engine's viewer, which shows the
                ' formatted report pages.
                Text = If(report Is Nothing, "", report.Render(Nothing).Replace(vbLf, vbCrLf))
            End Set
        End Property

        Public Sub ShowGroupTree()
            DisplayGroupTree = True
        End Sub
    End Class

End Namespace
