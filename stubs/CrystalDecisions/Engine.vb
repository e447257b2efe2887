' Stand-in for the CrystalDecisions.CrystalReports.Engine namespace of the report engine. A report
' file here is plain XML with the .rpt extension (see stubs/reports); only the members the program
' calls are present.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Implements IDisposable

        Private document As XDocument
        Private connections As New List(Of ConnectionInfo)
        Private parameters As New List(Of ParameterFieldDefinition)
        Private reportTables As New List(Of Table)

        Public Property Name As String
        Public Property RecordSelectionFormula As String
        Public ReadOnly Property SummaryInfo As New SummaryInfo
        Public ReadOnly Property ExportOptions As New ExportOptions

        Public Sub Load(ByVal filename As String)
            Load(filename, OpenReportMethod.OpenReportByDefault)
        End Sub

        ''' <summary>Reads the report file; a missing file or one that is no report throws.</summary>
        Public Sub Load(ByVal filename As String, ByVal openMethod As OpenReportMethod)
            ' The openMethod argument is ignored in this stub, so OpenReportByTempCopy reads the
            ' named file itself, unlike the engine, which works on a temporary copy.
            Dim loaded As XDocument = XDocument.Load(filename)
            Dim root As XElement = loaded.Root
            If root.Name.LocalName <> "report" Then
                Throw New Exception("Not a report file: " & filename)
            End If
            document = loaded
            Name = If(root.Element("name")?.Value, IO.Path.GetFileName(filename))
            SummaryInfo.ReportAuthor = root.Element("author")?.Value
            SummaryInfo.ReportComments = root.Element("comments")?.Value
            RecordSelectionFormula = If(root.Element("selection")?.Value, "")
            reportTables = root.Elements("table").Select(Function(t) New Table(t.Value)).ToList()
            connections = New List(Of ConnectionInfo)
            For Each c As XElement In root.Elements("connection")
                connections.Add(New ConnectionInfo With {
                    .DatabaseName = c.@database,
                    .AcceptedUser = c.@user,
                    .AcceptedPassword = c.@password,
                    .AcceptsIntegrated = c.@integrated = "true"})
            Next
            parameters = New List(Of ParameterFieldDefinition)
            For Each p As XElement In root.Elements("parameter")
                Dim definition As New ParameterFieldDefinition(p.@name, If(p.@subreport, ""),
                    CType([Enum].Parse(GetType(FieldValueType), p.@type), FieldValueType))
                For Each d As XElement In p.Elements("default")
                    definition.DefaultValues.Add(New ParameterDiscreteValue With {.Value = d.Value})
                Next
                parameters.Add(definition)
            Next
        End Sub

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return New DataDefinition(New ParameterFieldDefinitions(parameters))
            End Get
        End Property

        Public ReadOnly Property ParameterFields As ParameterFields
            Get
                Return New ParameterFields(parameters.Select(Function(p) New ParameterField With {.Name = p.Name}).ToList())
            End Get
        End Property

        Public ReadOnly Property DataSourceConnections As DataSourceConnections
            Get
                Return New DataSourceConnections(connections)
            End Get
        End Property

        Public ReadOnly Property Database As Database
            Get
                Return New Database(New Tables(reportTables))
            End Get
        End Property

        ''' <summary>Throws unless every connection's logon is one that the report accepts.</summary>
        Public Sub VerifyDatabase()
            ' Only compares each connection's logon with the values stored in the report file,
            ' unlike the engine, which tries to log on to the database.
            For Each c As ConnectionInfo In connections
                If Not c.LogonAccepted Then
                    Throw New Exception("Logon failed for database " & c.DatabaseName)
                End If
            Next
        End Sub

        ''' <summary>Writes the report's text to the file that DiskFileDestinationOptions names.</summary>
        Public Sub Export()
            Dim destination As DiskFileDestinationOptions = TryCast(ExportOptions.DestinationOptions, DiskFileDestinationOptions)
            If destination Is Nothing OrElse String.IsNullOrEmpty(destination.DiskFileName) Then
                Throw New Exception("No export destination was given")
            End If
            ' Writes plain text naming the format, unlike the engine, which produces a file in
            ' that format, such as a PDF or Word document; the destination type is not checked
            ' here.
            IO.File.WriteAllText(destination.DiskFileName, Render(ExportOptions.ExportFormatType.ToString()))
        End Sub

        ''' <summary>Writes the report file back, with the summary as it stands now.</summary>
        Public Sub SaveAs(ByVal filename As String)
            document.Root.SetElementValue("author", SummaryInfo.ReportAuthor)
            document.Root.SetElementValue("comments", SummaryInfo.ReportComments)
            document.Save(filename)
        End Sub

        ''' <summary>
        ''' The report as text: its name, the format when one is given, and each main-report
        ''' parameter with its current values.
        ''' </summary>
        Friend Function Render(ByVal format As String) As String
            Dim text As New Text.StringBuilder()
            text.AppendLine("Report: " & Name)
            If format IsNot Nothing Then text.AppendLine("Format: " & format)
            For Each p As ParameterFieldDefinition In parameters.Where(Function(d) d.ReportName = "")
                Dim values As New List(Of String)
                For i As Integer = 0 To p.CurrentValues.Count - 1
                    values.Add(Convert.ToString(CType(p.CurrentValues(i), ParameterDiscreteValue).Value))
                Next
                text.AppendLine(p.Name & ": " & String.Join(", ", values))
            Next
            Return text.ToString()
        End Function

        ''' <summary>
        ''' Does nothing in this stub, unlike the engine, where Close releases the loaded report.
        ''' </summary>
        Public Sub Close()
        End Sub

        ''' <summary>
        ''' Also empty, so nothing is released.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SummaryInfo
        Public Property ReportAuthor As String
        Public Property ReportComments As String
    End Class

    Public Class DataDefinition
        Friend Sub New(ByVal fields As ParameterFieldDefinitions)
            ParameterFields = fields
        End Sub

        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
    End Class

    Public Class ParameterFieldDefinitions
        Inherits ObjectModel.ReadOnlyCollection(Of ParameterFieldDefinition)

        Friend Sub New(ByVal definitions As List(Of ParameterFieldDefinition))
            MyBase.New(definitions)
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As ParameterFieldDefinition
            Get
                Return Me.First(Function(d) d.Name = fieldName)
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Private current As New ParameterValues

        Friend Sub New(ByVal fieldName As String, ByVal subreport As String, ByVal type As FieldValueType)
            Name = fieldName
            ReportName = subreport
            ValueType = type
        End Sub

        Public ReadOnly Property Name As String
        ''' <summary>Empty for the main report, the subreport's name otherwise.</summary>
        Public ReadOnly Property ReportName As String
        Public ReadOnly Property ValueType As FieldValueType
        Public ReadOnly Property DefaultValues As New ParameterValues

        ''' <summary>A copy of the values applied so far.</summary>
        Public ReadOnly Property CurrentValues As ParameterValues
            Get
                Return Copy(current)
            End Get
        End Property

        Public Sub ApplyCurrentValues(ByVal values As ParameterValues)
            current = Copy(values)
        End Sub

        Private Shared Function Copy(ByVal values As ParameterValues) As ParameterValues
            Dim result As New ParameterValues
            For i As Integer = 0 To values.Count - 1
                result.Add(values(i))
            Next
            Return result
        End Function
    End Class

    Public Class Database
        Friend Sub New(ByVal reportTables As Tables)
            Tables = reportTables
        End Sub

        Public ReadOnly Property Tables As Tables
    End Class

    Public Class Tables
        Inherits ObjectModel.ReadOnlyCollection(Of Table)

        Friend Sub New(ByVal reportTables As List(Of Table))
            MyBase.New(reportTables)
        End Sub
    End Class

    Public Class Table
        Friend Sub New(ByVal tableName As String)
            Name = tableName
        End Sub

        Public ReadOnly Property Name As String
    End Class

End Namespace
