' Stand-in for the CrystalDecisions.Shared namespace of the report engine: only the members the
' program calls.
Namespace CrystalDecisions.Shared

    Public Enum OpenReportMethod
        OpenReportByDefault = 0
        OpenReportByTempCopy = 1
    End Enum

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        NoFormat = 0
        WordForWindows = 3
        Excel = 4
        PortableDocFormat = 5
        HTML40 = 7
    End Enum

    ''' <summary>The value types GetParameters and SaveParameters compare as numeric text.</summary>
    Public Enum FieldValueType
        NumberField = 6
        CurrencyField = 7
        BooleanField = 8
        DateField = 9
        TimeField = 10
        StringField = 11
        DateTimeField = 15
    End Enum

    Public Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue
        Public Property Value As Object
    End Class

    Public Class ParameterValues
        Inherits ObjectModel.Collection(Of ParameterValue)
    End Class

    ''' <summary>The report's parameters, main report and subreports together.</summary>
    Public Class ParameterFields
        Inherits ObjectModel.ReadOnlyCollection(Of ParameterField)

        Friend Sub New(ByVal fields As IList(Of ParameterField))
            MyBase.New(fields)
        End Sub
    End Class

    Public Class ParameterField
        Public Property Name As String
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
    End Class

    Public Class TableLogOnInfo
    End Class

    ''' <summary>
    ''' One data source of a report. The logon it accepts comes from the report file: a user and
    ''' password, integrated logon, or both.
    ''' </summary>
    Public Class ConnectionInfo
        Public Property DatabaseName As String
        Public Property IntegratedSecurity As Boolean
        Friend AcceptedUser As String
        Friend AcceptedPassword As String
        Friend AcceptsIntegrated As Boolean
        Private user As String
        Private password As String

        Public Sub SetLogon(ByVal userName As String, ByVal pass As String)
            user = userName
            password = pass
        End Sub

        Friend ReadOnly Property LogonAccepted As Boolean
            Get
                If IntegratedSecurity Then Return AcceptsIntegrated
                Return AcceptedUser IsNot Nothing AndAlso user = AcceptedUser AndAlso password = AcceptedPassword
            End Get
        End Property
    End Class

    Public Class DataSourceConnections
        Inherits ObjectModel.ReadOnlyCollection(Of ConnectionInfo)

        Friend Sub New(ByVal connections As List(Of ConnectionInfo))
            MyBase.New(connections)
        End Sub
    End Class

End Namespace
