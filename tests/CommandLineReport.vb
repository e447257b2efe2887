Friend Module CommandLineReport
    Function RunChild(ByVal report As String) As Integer
        Return 1
    End Function
End Module
