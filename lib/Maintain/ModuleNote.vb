Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction

''' <summary>
''' Reading shared by the notes of this library.
''' </summary>
Friend Module ModuleNote

    ''' <summary>
    ''' The first row the command returns, or Nothing when there is none or the query fails.
    ''' </summary>
    Friend Function ReadRow(ByVal cmd As SqlCommand) As DataRow
        Dim ds As DataSet = GetDataSet(cmd)
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return ds.Tables(0).Rows(0)
    End Function

End Module
