Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Globalization

''' <summary>
''' The data functions: every query and command of the program goes through them to the database that
''' ConnectionString names (here the SQL Server stand-in, stubs/SqlServer).
''' </summary>
Partial Public Module ModuleCommonFunction

    Private mConnectionString As String

    ''' <summary>The database; by default the connection string "PrepayCard" of the program's settings.</summary>
    Public Property ConnectionString() As String
        Get
            If mConnectionString Is Nothing Then mConnectionString = ConfigurationManager.ConnectionStrings("PrepayCard").ConnectionString
            Return mConnectionString
        End Get
        Set(ByVal Value As String)
            mConnectionString = Value
        End Set
    End Property

    Public Function GetDataSet(ByVal SQL As String) As DataSet
        Return GetDataSet(New SqlCommand(SQL))
    End Function

    ''' <summary>Every result set of the command, in order; Nothing, after showing the error, when it fails.</summary>
    Public Function GetDataSet(ByVal cmd As SqlCommand) As DataSet
        Try
            Return SqlServer.Server.GetDataSet(cmd, ConnectionString)
        Catch ex As Exception
            AlertError(ex)
            Return Nothing
        End Try
    End Function

    Public Function ExecuteCommand(ByVal SQL As String, Optional ByVal AlertOnError As Boolean = False) As Boolean
        Return ExecuteCommand(New SqlCommand(SQL), AlertOnError)
    End Function

    ''' <summary>
    ''' Runs the command; its Output and ReturnValue parameters hold what the procedure gave back. False when it
    ''' fails, and then the error is shown when AlertOnError is set.
    ''' </summary>
    Public Function ExecuteCommand(ByVal cmd As SqlCommand, Optional ByVal AlertOnError As Boolean = False) As Boolean
        Try
            SqlServer.Server.ExecuteNonQuery(cmd, ConnectionString)
            Return True
        Catch ex As Exception
            If AlertOnError Then AlertError(ex)
            Return False
        End Try
    End Function

    ''' <summary>Whether the query returns a row.</summary>
    Public Function ExistsRecord2(ByVal SQL As String) As ModuleEnum.Enum_ExistsRecord
        Dim ds As DataSet = GetDataSet(SQL)
        If ds Is Nothing Then Return Enum_ExistsRecord.ERR_SqlError
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then Return Enum_ExistsRecord.Record
        Return Enum_ExistsRecord.NoRecord
    End Function

    ''' <summary>The database server's clock (the stand-in runs on this machine).</summary>
    Public Function ServerDate() As Date
        Return Now
    End Function

    ''' <summary>A system parameter (pbSystemParam); the ledger date as a Date; Nothing when it isn't there.</summary>
    Public Function ReadSystemParam(ByVal Param As Enum_SystemParam) As Object
        Dim cmd As New SqlCommand("Select ParamValue From pbSystemParam Where ParamName = @ParamName")
        cmd.Parameters.AddWithValue("@ParamName", Param.ToString())
        Dim ds As DataSet = GetDataSet(cmd)
        If ds Is Nothing OrElse ds.Tables(0).Rows.Count = 0 OrElse IsDBNull(ds.Tables(0).Rows(0)(0)) Then Return Nothing
        Dim v As Object = ds.Tables(0).Rows(0)(0)
        If Param = Enum_SystemParam.CR_Period Then Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
        Return v
    End Function

    Public Sub AlertError(ByVal ex As System.Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical)
    End Sub

End Module

''' <summary>The system parameters (pbSystemParam.ParamName is the member's name).</summary>
Public Enum Enum_SystemParam
    ''' <summary>The current ledger date: the day whose top-ups, transfers and imports are being entered.</summary>
    CR_Period
    ''' <summary>The company name that reports print for #CN.</summary>
    CompanyName
End Enum
