Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Values shared by the forms: the report in hand, the logon typed, the saved settings and the
''' playlist being worked on.
''' </summary>
Public Module Globals

    ''' <summary>The folder of the settings, library and playlist files. MIREVEL names another.</summary>
    Public datafolder As String = If(Environment.GetEnvironmentVariable("MIREVEL"), "c:\Users\Public\Documents\mirevel")

    Public passedreport As String
    Public reportname As String
    Public fullpath As String
    Public systemds As New DataSet
    Public licstatus As String
    Public colwidth0, colwidth1, colwidth2, colwidth3, colwidth4, colwidth5 As Integer

    Public creport As New ReportDocument
    Public crParameterFieldDefinitions As ParameterFieldDefinitions
    Public runreport As Integer
    Public filenoshow As Integer
    Public saveplaylist As String
    Public selfolders As String
    Public typeselection As String
    Public rowindex As Integer
    Public colindex As Integer

    Public Reportdt As DataTable
    Public ReportDS As New DataSet

    Public curruserid As String
    Public currpassword As String
    Public integratedsec As Boolean
    Public res As Boolean

    Public playlistname As String
    Public description As String
    Public updatereport As String

End Module
