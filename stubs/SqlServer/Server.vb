' Stand-in for Microsoft SQL Server, which can't run here. It takes the System.Data.SqlClient.SqlCommand that the
' program's data functions are given and runs it on a SQLite file (Mono.Data.Sqlite): a T-SQL batch is rewritten
' statement by statement (TSql.vb), a stored procedure runs its VB body (Procedures.vb). Each call has its own
' connection, as a pooled SQL Server session would, so a #temp table lives for one batch.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public NotInheritable Class Server

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Runs the command and returns every result set in order, named Table, Table1, … as a data adapter names them.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal cmd As SqlCommand, ByVal ConnectionString As String) As DataSet
        Dim ds As New DataSet
        Using s As New Session(ConnectionString, cmd, ds)
            s.Run()
        End Using
        Return ds
    End Function

    ''' <summary>
    ''' Runs the command for its effect and returns the rows affected (-1 when no statement changed rows).
    ''' </summary>
    Public Shared Function ExecuteNonQuery(ByVal cmd As SqlCommand, ByVal ConnectionString As String) As Integer
        Using s As New Session(ConnectionString, cmd, Nothing)
            Return s.Run()
        End Using
    End Function

End Class

''' <summary>
''' One call: the connection, the command whose parameters the statements read and the procedures write back, and the
''' data set that collects the result sets.
''' </summary>
Friend NotInheritable Class Session
    Implements IDisposable

    Friend ReadOnly Connection As SqliteConnection
    Friend ReadOnly Command As SqlCommand
    Private ReadOnly Results As DataSet
    Private ReadOnly OwnsConnection As Boolean
    Private Transaction As SqliteTransaction
    Private RowsAffected As Integer = -1
    Private TableFunctionCount As Integer

    Friend Sub New(ByVal ConnectionString As String, ByVal cmd As SqlCommand, ByVal ds As DataSet)
        Command = cmd
        Results = ds
        Connection = New SqliteConnection("Data Source=" & DatabaseFile(ConnectionString))
        Connection.Open()
        OwnsConnection = True
    End Sub

    ''' <summary>
    ''' The file named by "Data Source=…", taken from the program's folder when relative, made from schema.sql when
    ''' missing.
    ''' </summary>
    Private Shared Function DatabaseFile(ByVal ConnectionString As String) As String
        Dim csb As New Common.DbConnectionStringBuilder
        csb.ConnectionString = ConnectionString
        Dim sFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, CStr(csb("Data Source")))
        If Not File.Exists(sFile) Then
            Dim sTemp As String = sFile & ".new"
            File.Delete(sTemp)
            Using cn As New SqliteConnection("Data Source=" & sTemp), sr As New StreamReader(GetType(Session).Assembly.GetManifestResourceStream("schema.sql"))
                cn.Open()
                Using c As SqliteCommand = cn.CreateCommand()
                    c.CommandText = sr.ReadToEnd()
                    c.ExecuteNonQuery()
                End Using
            End Using
            File.Move(sTemp, sFile)
        End If
        Return sFile
    End Function

    Friend Function Run() As Integer
        Dim proc As Procedure = Nothing
        If Command.CommandType = CommandType.StoredProcedure Then
            If Not Procedures.All.TryGetValue(Command.CommandText, proc) Then
                Throw New DataException("Could not find stored procedure '" & Command.CommandText & "'.")
            End If
            RunProcedure(proc)
        Else
            Dim args As List(Of Object) = Nothing
            Dim sName As String = TSql.ProcedureCall(Command.CommandText, args)
            If sName IsNot Nothing AndAlso Procedures.All.TryGetValue(sName, proc) Then
                ' A text command that is a procedure's name and its arguments runs that procedure.
                Dim cmdProc As New SqlCommand(sName)
                cmdProc.CommandType = CommandType.StoredProcedure
                For i As Integer = 0 To args.Count - 1
                    If i >= proc.Parameters.Length Then Throw New DataException("Procedure or function " & sName & " has too many arguments specified.")
                    cmdProc.Parameters.AddWithValue(proc.Parameters(i).TrimEnd("="c), args(i))
                Next
                Using s As New Session(Me, cmdProc)
                    s.RunProcedure(proc)
                End Using
            Else
                Batch(Command.CommandText)
            End If
        End If
        Return RowsAffected
    End Function

    ''' <summary>A session on the same connection and results, for a procedure called by a text command.</summary>
    Private Sub New(ByVal Outer As Session, ByVal cmd As SqlCommand)
        Connection = Outer.Connection
        Results = Outer.Results
        Command = cmd
    End Sub

    ''' <summary>
    ''' Runs a procedure in one transaction after checking the arguments as SQL Server does, and sets the
    ''' ReturnValue parameter.
    ''' </summary>
    Private Sub RunProcedure(ByVal proc As Procedure)
        For Each p As SqlParameter In Command.Parameters
            If p.Direction <> ParameterDirection.ReturnValue AndAlso Not proc.Declares(p.ParameterName) Then
                Throw New DataException("Procedure or function " & Command.CommandText & " has too many arguments specified.")
            End If
        Next
        For Each sDeclared As String In proc.Parameters
            If Not sDeclared.EndsWith("=") AndAlso Not Command.Parameters.Contains(sDeclared) Then
                Throw New DataException("Procedure or function '" & Command.CommandText & "' expects parameter '" & sDeclared & "', which was not supplied.")
            End If
        Next
        Transaction = Connection.BeginTransaction()
        Dim iReturn As Integer
        Try
            iReturn = proc.Body(Me)
            Transaction.Commit()
        Catch
            Transaction.Rollback()
            Throw
        Finally
            Transaction = Nothing
        End Try
        For Each p As SqlParameter In Command.Parameters
            If p.Direction = ParameterDirection.ReturnValue Then p.Value = iReturn
        Next
    End Sub

    ''' <summary>A parameter's value, Nothing when it is Null or was left to its default.</summary>
    Friend Function P(ByVal Name As String) As Object
        If Not Command.Parameters.Contains(Name) Then Return Nothing
        Dim v As Object = Command.Parameters(Name).Value
        If v Is DBNull.Value Then Return Nothing
        Return v
    End Function

    ''' <summary>Writes an Output or InputOutput parameter back.</summary>
    Friend Sub SetOutput(ByVal Name As String, ByVal Value As Object)
        Command.Parameters(Name).Value = Value
    End Sub

    ''' <summary>Runs a T-SQL batch, each statement rewritten for SQLite; result sets go to the caller.</summary>
    Friend Sub Batch(ByVal Text As String)
        For Each st As TSql.Statement In TSql.Rewrite(Text, AddressOf TableFunction)
            Using c As SqliteCommand = NewCommand(st.Text, st.Parameters, Nothing)
                Using r As SqliteDataReader = c.ExecuteReader()
                    If r.FieldCount > 0 Then
                        Dim t As DataTable = ReadTable(r)
                        If Results IsNot Nothing Then
                            t.TableName = "Table" & If(Results.Tables.Count = 0, "", CStr(Results.Tables.Count))
                            Results.Tables.Add(t)
                        End If
                    ElseIf r.RecordsAffected >= 0 Then
                        RowsAffected = Math.Max(RowsAffected, 0) + r.RecordsAffected
                    End If
                End Using
            End Using
        Next
    End Sub

    ''' <summary>The name of a temp table holding the rows of a table function called in a From clause.</summary>
    Private Function TableFunction(ByVal Name As String, ByVal Args As List(Of Object)) As String
        TableFunctionCount += 1
        Dim sTable As String = Name & "_" & TableFunctionCount
        Procedures.TableFunctions(Name)(Me, sTable, Args)
        Return sTable
    End Function

    ''' <summary>Runs SQLite SQL; @names are bound from Args (name, value, …) first, then from the command.</summary>
    Friend Function Execute(ByVal Sql As String, ByVal ParamArray Args() As Object) As Integer
        Using c As SqliteCommand = NewCommand(Sql, Nothing, Args)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Friend Function Query(ByVal Sql As String, ByVal ParamArray Args() As Object) As DataTable
        Using c As SqliteCommand = NewCommand(Sql, Nothing, Args), r As SqliteDataReader = c.ExecuteReader()
            Return ReadTable(r)
        End Using
    End Function

    Friend Function Scalar(ByVal Sql As String, ByVal ParamArray Args() As Object) As Object
        Dim t As DataTable = Query(Sql, Args)
        If t.Rows.Count = 0 Then Return Nothing
        Return If(t.Rows(0)(0) Is DBNull.Value, Nothing, t.Rows(0)(0))
    End Function

    Private Function NewCommand(ByVal Sql As String, ByVal Names As List(Of String), ByVal Args() As Object) As SqliteCommand
        Dim c As SqliteCommand = Connection.CreateCommand()
        c.CommandText = Sql
        c.Transaction = Transaction
        If Names Is Nothing Then Names = TSql.ParameterNames(Sql)
        For Each sName As String In Names
            If c.Parameters.Contains(sName) Then Continue For
            Dim v As Object = Nothing, bFound As Boolean = False
            If Args IsNot Nothing Then
                For i As Integer = 0 To Args.Length - 2 Step 2
                    If String.Equals(CStr(Args(i)), sName, StringComparison.OrdinalIgnoreCase) Then v = Args(i + 1) : bFound = True
                Next
            End If
            If Not bFound AndAlso Command.Parameters.Contains(sName) Then
                Dim sp As SqlParameter = Command.Parameters(sName)
                v = sp.Value
                ' A decimal parameter holds no more places than its Scale.
                If sp.SqlDbType = SqlDbType.Decimal AndAlso sp.Scale > 0 AndAlso TypeOf v Is IConvertible AndAlso Not TypeOf v Is String Then v = Math.Round(Convert.ToDecimal(v), sp.Scale)
                bFound = True
            End If
            If Not bFound Then Throw New DataException("Must declare the scalar variable """ & sName & """.")
            c.Parameters.Add(New SqliteParameter(sName, StoredValue(v)))
        Next
        Return c
    End Function

    ''' <summary>A value as the database file stores it: dates as text, flags as 0/1, numbers as integer or real.</summary>
    Friend Shared Function StoredValue(ByVal v As Object) As Object
        If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
        If TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single Then Return Convert.ToDouble(v)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Long OrElse TypeOf v Is Byte Then Return Convert.ToInt64(v)
        Return v
    End Function

    Private Shared ReadOnly DatePattern As New Regex("^\d{4}-\d{2}-\d{2}( \d{2}:\d{2}:\d{2})?$")

    ''' <summary>
    ''' Reads a result set into a table typed as SQL Server would type it: by the declared type of a column, else by
    ''' the values (numbers decimal, date text datetime). A column without a name (an
    ''' expression with no alias) is ColumnN, and a repeated name gets a number, as a data adapter names them.
    ''' </summary>
    Private Shared Function ReadTable(ByVal r As SqliteDataReader) As DataTable
        Dim n As Integer = r.FieldCount
        Dim rows As New List(Of Object())
        While r.Read()
            Dim v(n - 1) As Object
            r.GetValues(v)
            rows.Add(v)
        End While
        Dim t As New DataTable
        Dim iUnnamed As Integer
        For i As Integer = 0 To n - 1
            Dim sName As String = r.GetName(i)
            If Not Regex.IsMatch(sName, "^[^\d\W]\w*$") Then
                iUnnamed += 1
                sName = "Column" & iUnnamed
            End If
            Dim sBase As String = sName, k As Integer = 0
            While t.Columns.Contains(sName)
                k += 1
                sName = sBase & k
            End While
            t.Columns.Add(sName, ColumnType(r.GetDataTypeName(i), rows, i))
        Next
        For Each v() As Object In rows
            For i As Integer = 0 To n - 1
                If v(i) Is DBNull.Value OrElse v(i).GetType() Is t.Columns(i).DataType Then Continue For
                If t.Columns(i).DataType Is GetType(Date) Then
                    v(i) = Date.Parse(CStr(v(i)), CultureInfo.InvariantCulture)
                Else
                    v(i) = Convert.ChangeType(v(i), t.Columns(i).DataType, CultureInfo.InvariantCulture)
                End If
            Next
            t.Rows.Add(v)
        Next
        Return t
    End Function

    Private Shared Function ColumnType(ByVal Declared As String, ByVal Rows As List(Of Object()), ByVal i As Integer) As Type
        Select Case Regex.Replace(If(Declared, ""), "\(.*", "").Trim().ToLowerInvariant()
            Case "int", "integer" : Return GetType(Integer)
            Case "smallint" : Return GetType(Short)
            Case "bit" : Return GetType(Boolean)
            Case "decimal", "numeric" : Return GetType(Decimal)
            Case "datetime" : Return GetType(Date)
            Case "text" : Return GetType(String)
        End Select
        ' An expression, or a column of a table made by Select … Into, which keeps only the affinity: text is a
        ' date when every value is one, numbers are decimal (SQLite gives a sum of decimals as an integer when it
        ' has no fraction).
        Dim bText As Boolean, bDate As Boolean = True
        For Each v() As Object In Rows
            If TypeOf v(i) Is String Then
                bText = True
                bDate = bDate AndAlso DatePattern.IsMatch(CStr(v(i)))
            End If
        Next
        If Not bText Then Return GetType(Decimal)
        Return If(bDate, GetType(Date), GetType(String))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If OwnsConnection Then Connection.Dispose()
    End Sub

End Class
