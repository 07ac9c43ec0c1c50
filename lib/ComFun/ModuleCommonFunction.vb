Imports System.Windows.Forms

''' <summary>
''' General functions of the program (the data functions are in ModuleCommonFunction.Data.vb).
''' </summary>
Partial Public Module ModuleCommonFunction

    Private mCurDataParam As New clsDataParam

    ''' <summary>The signed-in user and the data limits of this session (filled at sign-in).</summary>
    Public ReadOnly Property CurDataParam() As clsDataParam
        Get
            Return mCurDataParam
        End Get
    End Property

    Public Sub Alert(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information)
    End Sub

    ''' <summary>A Yes/No question; True for Yes. DefaultYes False makes No the default button.</summary>
    Public Function Confirm(ByVal Msg As String, Optional ByVal DefaultYes As Boolean = True) As Boolean
        Dim style As MsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
        If Not DefaultYes Then style = style Or MsgBoxStyle.DefaultButton2
        Return MsgBox(Msg, style) = MsgBoxResult.Yes
    End Function

    ''' <summary>A Yes/No/Cancel question. DefaultYes False makes No the default button.</summary>
    Public Function ConfirmCancel(ByVal Msg As String, Optional ByVal DefaultYes As Boolean = True) As MsgBoxResult
        Dim style As MsgBoxStyle = MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question
        If Not DefaultYes Then style = style Or MsgBoxStyle.DefaultButton2
        Return MsgBox(Msg, style)
    End Function

    ''' <summary>True for Nothing, DBNull and text that is empty or only blanks.</summary>
    Public Function IsEmptyStr(ByVal Str As Object) As Boolean
        If IsNull(Str) Then Return True
        Return Trim(CStr(Str)).Length = 0
    End Function

    ''' <summary>True for Nothing and DBNull.</summary>
    Public Function IsNull(ByVal Value As Object) As Boolean
        Return Value Is Nothing OrElse TypeOf Value Is DBNull
    End Function

    ''' <summary>
    ''' Value, or in its place when it is Nothing or DBNull: the empty value of a type when
    ''' DefaultOrType is a System.Type (a column's DataType: "" for text, 0 for numbers, False, or the
    ''' type's default), otherwise DefaultOrType itself.
    ''' </summary>
    Public Function vDBNull(ByVal Value As Object, ByVal DefaultOrType As Object) As Object
        If Not IsNull(Value) Then Return Value
        Dim t As Type = TryCast(DefaultOrType, Type)
        If t Is Nothing Then Return DefaultOrType
        If t Is GetType(String) Then Return ""
        If t.IsValueType Then Return Activator.CreateInstance(t)
        Return Nothing
    End Function

    ''' <summary>Selects the combo item whose DataValue is DataValue; none when no item has it.</summary>
    Public Sub SetUComboListIndex(ByVal ucmb As Infragistics.Win.UltraWinEditors.UltraComboEditor, ByVal DataValue As Integer)
        For i As Integer = 0 To ucmb.Items.Count - 1
            Dim v As Object = ucmb.Items(i).DataValue
            If Not IsNull(v) AndAlso IsNumeric(v) AndAlso CInt(v) = DataValue Then
                ucmb.SelectedIndex = i
                Exit Sub
            End If
        Next
        ucmb.SelectedIndex = -1
    End Sub

    ''' <summary>Copies the selected cells of the grid to the clipboard (tab between cells).</summary>
    Public Sub CopyVSToClipBoard(ByVal vs As C1.Win.C1FlexGrid.C1FlexGrid)
        Clipboard.SetDataObject(vs.Clip, True)
    End Sub

    ''' <summary>
    ''' Saves the whole grid, header rows included, as a tab-separated text file that the user picks.
    ''' True when the file was written.
    ''' </summary>
    Public Function ExportVSToFile(ByVal vs As C1.Win.C1FlexGrid.C1FlexGrid) As Boolean
        Using dlg As New SaveFileDialog
            dlg.Filter = "文本文件(*.txt)|*.txt|所有文件(*.*)|*.*"
            dlg.DefaultExt = "txt"
            If dlg.ShowDialog() <> DialogResult.OK Then Return False

            Try
                Dim s As New System.Text.StringBuilder
                For r As Integer = 0 To vs.Rows.Count - 1
                    For c As Integer = 0 To vs.Cols.Count - 1
                        If c > 0 Then s.Append(vbTab)
                        s.Append(Convert.ToString(vs(r, c)))
                    Next
                    s.Append(vbCrLf)
                Next
                System.IO.File.WriteAllText(dlg.FileName, s.ToString(), System.Text.Encoding.UTF8)
                Return True
            Catch ex As Exception
                AlertError(ex)
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Turns what a user typed as several values (separated by commas, semicolons, blanks or line
    ''' breaks) into quoted SQL literals for an In(...) list: "a, b" gives "'a','b'".
    ''' </summary>
    Public Function ConvertStringToSqlInStringList(ByVal Str As String) As String
        Dim parts() As String = Str.Split(New Char() {","c, "，"c, ";"c, "；"c, "、"c, " "c, "　"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Dim lst As New List(Of String)
        For Each s As String In parts
            lst.Add("'" & s.Replace("'", "''") & "'")
        Next
        If lst.Count = 0 Then Return "''"
        Return String.Join(",", lst.ToArray())
    End Function

End Module

''' <summary>The signed-in user and the data limits of the session (ModuleCommonFunction.CurDataParam).</summary>
Public Class clsDataParam
    Private mLoginUserNo As Integer
    Private mLoginUserID As String = ""
    Private mValidDataBeginDate As Date

    Public Property LoginUserNo() As Integer
        Get
            Return mLoginUserNo
        End Get
        Set(ByVal Value As Integer)
            mLoginUserNo = Value
        End Set
    End Property

    Public Property LoginUserID() As String
        Get
            Return mLoginUserID
        End Get
        Set(ByVal Value As String)
            mLoginUserID = Value
        End Set
    End Property

    ''' <summary>Orders dated before this day are left out of the reports.</summary>
    Public Property ValidDataBeginDate() As Date
        Get
            Return mValidDataBeginDate
        End Get
        Set(ByVal Value As Date)
            mValidDataBeginDate = Value
        End Set
    End Property
End Class
