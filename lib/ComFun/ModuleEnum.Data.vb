Partial Public Module ModuleEnum

    ''' <summary>What ExistsRecord2 found.</summary>
    Public Enum Enum_ExistsRecord
        NoRecord = 0
        Record = 1
        ''' <summary>
        ''' ExistsRecord2 returns this when GetDataSet gave Nothing, meaning the query failed.
        ''' </summary>
        ERR_SqlError = -1
    End Enum

End Module
