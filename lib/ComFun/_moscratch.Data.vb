Partial Public Module ModuleCommonFunction
    Public Function GetDataSet(ByVal cmd As System.Data.SqlClient.SqlCommand) As System.Data.DataSet
        Return Nothing
    End Function
    Public Function ExecuteCommand(ByVal cmd As System.Data.SqlClient.SqlCommand, Optional ByVal AlertOnError As Boolean = False) As Boolean
        Return False
    End Function
    Public Sub AlertError(ByVal ex As Exception)
    End Sub
End Module
Partial Public Module ModuleCommonFunction
    Public Function GetDataSet(ByVal sql As String) As System.Data.DataSet
        Return Nothing
    End Function
End Module
