' Stand-in for Microsoft SQL Server: the T-SQL the program sends, rewritten for SQLite. Only the constructs the program
' uses are rewritten: a batch is split into its statements (T-SQL needs no ";"), "Select … Into #T From …" becomes
' "Create Temp Table T As Select … From …", "#T" becomes "T", "alias = expr" in a select list becomes "expr As alias",
' "Top n" becomes "Limit n", IsNull( and Len( become IfNull( and Length(, a number glued to a keyword ("5And") is
' parted, and a table function in a From clause becomes a temp table holding its rows.
Imports System.Globalization
Imports System.Text

Friend NotInheritable Class TSql

    Friend NotInheritable Class Statement
        Public Text As String
        Public ReadOnly Parameters As New List(Of String)
    End Class

    Private Enum Kind
        Space
        Word
        Temp
        Number
        Str
        Open
        Close
        Comma
        Op
    End Enum

    Private Structure Token
        Public Kind As Kind
        Public Text As String
    End Structure

    Private ReadOnly T As New List(Of Token)
    Private ReadOnly TableFunction As Func(Of String, List(Of Object), String)

    Private Sub New(ByVal s As String, ByVal TableFunction As Func(Of String, List(Of Object), String))
        Me.TableFunction = TableFunction
        Dim i As Integer = 0
        While i < s.Length
            Dim c As Char = s(i), j As Integer = i + 1, k As Kind
            If Char.IsWhiteSpace(c) Then
                While j < s.Length AndAlso Char.IsWhiteSpace(s(j))
                    j += 1
                End While
                k = Kind.Space
            ElseIf c = "'"c Then
                Do While j < s.Length
                    If s(j) = "'"c Then
                        If j + 1 < s.Length AndAlso s(j + 1) = "'"c Then
                            j += 2
                            Continue Do
                        End If
                        j += 1
                        Exit Do
                    End If
                    j += 1
                Loop
                k = Kind.Str
            ElseIf c = "["c Then
                j = s.IndexOf("]"c, i) + 1
                If j = 0 Then j = s.Length
                k = Kind.Word
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse "_@#$".IndexOf(s(j)) >= 0)
                    j += 1
                End While
                k = If(c = "#"c, Kind.Temp, Kind.Word)
            ElseIf Char.IsDigit(c) Then
                While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                    j += 1
                End While
                k = Kind.Number
            ElseIf c = "("c Then
                k = Kind.Open
            ElseIf c = ")"c Then
                k = Kind.Close
            ElseIf c = ","c Then
                k = Kind.Comma
            Else
                If j < s.Length AndAlso Array.IndexOf({"<>", "<=", ">=", "!=", "||"}, s.Substring(i, 2)) >= 0 Then j += 1
                k = Kind.Op
            End If
            T.Add(New Token With {.Kind = k, .Text = s.Substring(i, j - i)})
            i = j
        End While
    End Sub

    ''' <summary>
    ''' The statements of a batch, rewritten. TableFunction fills a temp table with a table function's rows and
    ''' returns its name.
    ''' </summary>
    Friend Shared Function Rewrite(ByVal Text As String, ByVal TableFunction As Func(Of String, List(Of Object), String)) As List(Of Statement)
        Dim x As New TSql(Text, TableFunction)
        ' A statement begins at Select or Update outside parentheses, unless nothing comes before it.
        Dim starts As New List(Of Integer) From {0}
        Dim depth As Integer = 0, bAny As Boolean = False
        For i As Integer = 0 To x.T.Count - 1
            Select Case x.T(i).Kind
                Case Kind.Open : depth += 1
                Case Kind.Close : depth -= 1
                Case Kind.Word
                    If depth = 0 AndAlso bAny AndAlso (x.IsWord(i, "Select") OrElse x.IsWord(i, "Update")) Then starts.Add(i)
            End Select
            If x.T(i).Kind <> Kind.Space Then bAny = True
        Next
        starts.Add(x.T.Count)
        Dim list As New List(Of Statement)
        For n As Integer = 0 To starts.Count - 2
            Dim st As New Statement With {.Text = x.Scope(starts(n), starts(n + 1)).Trim()}
            If st.Text = "" Then Continue For
            For i As Integer = starts(n) To starts(n + 1) - 1
                If x.T(i).Kind = Kind.Word AndAlso x.T(i).Text.StartsWith("@") AndAlso Not st.Parameters.Contains(x.T(i).Text) Then st.Parameters.Add(x.T(i).Text)
            Next
            list.Add(st)
        Next
        Return list
    End Function

    ''' <summary>The @names in a statement.</summary>
    Friend Shared Function ParameterNames(ByVal Sql As String) As List(Of String)
        Dim x As New TSql(Sql, Nothing)
        Dim list As New List(Of String)
        For Each tk As Token In x.T
            If tk.Kind = Kind.Word AndAlso tk.Text.StartsWith("@") AndAlso Not list.Contains(tk.Text) Then list.Add(tk.Text)
        Next
        Return list
    End Function

    ''' <summary>
    ''' When the text is a stored procedure's name followed by its arguments (SQL Server runs it as EXEC), the name,
    ''' with the arguments in Args; otherwise Nothing.
    ''' </summary>
    Friend Shared Function ProcedureCall(ByVal Text As String, ByRef Args As List(Of Object)) As String
        Dim x As New TSql(Text, Nothing)
        Dim i As Integer = x.NextToken(0, x.T.Count)
        If i = x.T.Count OrElse x.T(i).Kind <> Kind.Word OrElse Not Procedures.All.ContainsKey(x.T(i).Text) Then Return Nothing
        Args = x.Arguments(i + 1, x.T.Count)
        Return x.T(i).Text
    End Function

    Private Function Scope(ByVal a As Integer, ByVal b As Integer) As String
        Dim j As Integer = NextToken(a, b)
        If j < b AndAlso IsWord(j, "Select") Then Return SelectScope(a, j, b)
        Return Plain(a, b)
    End Function

    ''' <summary>Tokens a to b, with the rewrites that need no look at the statement's shape.</summary>
    Private Function Plain(ByVal a As Integer, ByVal b As Integer) As String
        Dim sb As New StringBuilder
        Dim i As Integer = a
        While i < b
            Dim tk As Token = T(i)
            Select Case tk.Kind
                Case Kind.Open
                    Dim m As Integer = Match(i, b)
                    sb.Append("(").Append(Scope(i + 1, m))
                    If m < b Then sb.Append(")")
                    i = m + 1
                    Continue While
                Case Kind.Temp
                    sb.Append(tk.Text.Substring(1))
                Case Kind.Word
                    Dim n As Integer = NextToken(i + 1, b)
                    If n < b AndAlso T(n).Kind = Kind.Open Then
                        If IsWord(i, "IsNull") Then
                            sb.Append("IfNull")
                        ElseIf IsWord(i, "Len") Then
                            sb.Append("Length")
                        ElseIf Procedures.TableFunctions.ContainsKey(tk.Text) Then
                            Dim m As Integer = Match(n, b)
                            sb.Append(TableFunction(tk.Text, Arguments(n + 1, m)))
                            i = m + 1
                            Continue While
                        Else
                            sb.Append(tk.Text)
                        End If
                    Else
                        sb.Append(tk.Text)
                    End If
                Case Kind.Number
                    sb.Append(tk.Text)
                    If i + 1 < b AndAlso T(i + 1).Kind = Kind.Word Then sb.Append(" ")
                Case Else
                    sb.Append(tk.Text)
            End Select
            i += 1
        End While
        Return sb.ToString()
    End Function

    ''' <summary>A Select from its keyword s to b, with the tokens a to s before it.</summary>
    Private Function SelectScope(ByVal a As Integer, ByVal s As Integer, ByVal b As Integer) As String
        Dim sb As New StringBuilder(Plain(a, s))
        sb.Append(T(s).Text)
        Dim i As Integer = s + 1
        Dim j As Integer = NextToken(i, b)
        If j < b AndAlso (IsWord(j, "Distinct") OrElse IsWord(j, "All")) Then
            sb.Append(Plain(i, j + 1))
            i = j + 1
            j = NextToken(i, b)
        End If
        Dim sLimit As String = Nothing
        If j < b AndAlso IsWord(j, "Top") Then
            Dim k As Integer = NextToken(j + 1, b)
            sLimit = T(k).Text
            i = k + 1
        End If
        Dim e As Integer = FindWord(i, b, "Into", "From", "Where", "Group", "Order", "Having")
        Dim p As Integer = i, depth As Integer = 0
        For q As Integer = i To e
            If q < e AndAlso T(q).Kind = Kind.Open Then depth += 1
            If q < e AndAlso T(q).Kind = Kind.Close Then depth -= 1
            If q = e OrElse (depth = 0 AndAlso T(q).Kind = Kind.Comma) Then
                sb.Append(Item(p, q))
                If q < e Then sb.Append(",")
                p = q + 1
            End If
        Next
        Dim sInto As String = Nothing
        If e < b AndAlso IsWord(e, "Into") Then
            Dim k As Integer = NextToken(e + 1, b)
            sInto = T(k).Text.TrimStart("#"c)
            e = k + 1
        End If
        sb.Append(Plain(e, b))
        If sLimit IsNot Nothing Then sb.Append(" Limit ").Append(sLimit)
        If sInto IsNot Nothing Then Return "Create Temp Table " & sInto & " As " & sb.ToString().TrimStart()
        Return sb.ToString()
    End Function

    ''' <summary>One select item; "alias = expr" becomes "expr As alias" (SQLite would compare).</summary>
    Private Function Item(ByVal p As Integer, ByVal q As Integer) As String
        Dim k As Integer = NextToken(p, q)
        If k < q AndAlso T(k).Kind = Kind.Word AndAlso Not T(k).Text.StartsWith("@") Then
            Dim k2 As Integer = NextToken(k + 1, q)
            If k2 < q AndAlso T(k2).Kind = Kind.Op AndAlso T(k2).Text = "=" Then
                Return " " & Plain(k2 + 1, q).Trim() & " As " & T(k).Text & " "
            End If
        End If
        Return Plain(p, q)
    End Function

    ''' <summary>The literal values of an argument list.</summary>
    Private Function Arguments(ByVal a As Integer, ByVal b As Integer) As List(Of Object)
        Dim list As New List(Of Object)
        Dim bMinus As Boolean
        For i As Integer = a To b - 1
            Select Case T(i).Kind
                Case Kind.Number
                    Dim d As Decimal = Decimal.Parse(T(i).Text, CultureInfo.InvariantCulture) * If(bMinus, -1, 1)
                    list.Add(If(T(i).Text.Contains("."), CObj(d), CObj(CInt(d))))
                    bMinus = False
                Case Kind.Str
                    list.Add(T(i).Text.Substring(1, T(i).Text.Length - 2).Replace("''", "'"))
                Case Kind.Word
                    list.Add(If(IsWord(i, "Null"), Nothing, CObj(T(i).Text)))
                Case Kind.Op
                    bMinus = T(i).Text = "-"
            End Select
        Next
        Return list
    End Function

    Private Function IsWord(ByVal i As Integer, ByVal Word As String) As Boolean
        Return T(i).Kind = Kind.Word AndAlso String.Equals(T(i).Text, Word, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function NextToken(ByVal i As Integer, ByVal b As Integer) As Integer
        While i < b AndAlso T(i).Kind = Kind.Space
            i += 1
        End While
        Return i
    End Function

    ''' <summary>The ")" that closes the "(" at i, or b when there is none.</summary>
    Private Function Match(ByVal i As Integer, ByVal b As Integer) As Integer
        Dim depth As Integer = 0
        For j As Integer = i To b - 1
            If T(j).Kind = Kind.Open Then depth += 1
            If T(j).Kind = Kind.Close Then depth -= 1
            If depth = 0 Then Return j
        Next
        Return b
    End Function

    ''' <summary>The first of Words outside parentheses from i, or b.</summary>
    Private Function FindWord(ByVal i As Integer, ByVal b As Integer, ByVal ParamArray Words() As String) As Integer
        Dim depth As Integer = 0
        For j As Integer = i To b - 1
            If T(j).Kind = Kind.Open Then depth += 1
            If T(j).Kind = Kind.Close Then depth -= 1
            If depth = 0 AndAlso T(j).Kind = Kind.Word Then
                For Each w As String In Words
                    If IsWord(j, w) Then Return j
                Next
            End If
        Next
        Return b
    End Function

End Class
