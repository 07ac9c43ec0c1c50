Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports C1.Win.C1FlexGrid
Imports ComFun.ModuleCommonFunction
Imports Infragistics.Win.UltraWinToolbars

''' <summary>One condition of the Filter pane: [Join] ColName Operator Value.</summary>
Friend Class clsFilterItem
    Public Join As String = "And"
    Public ColName As String = ""
    Public [Operator] As String = "="
    Public Value As String = ""

    ''' <summary>The operators the pane offers: {SQL, what the user reads}.</summary>
    Public Shared ReadOnly Operators As String()() = { _
        New String() {"=", "等于"}, New String() {"<>", "不等于"}, _
        New String() {">", "大于"}, New String() {">=", "大于等于"}, _
        New String() {"<", "小于"}, New String() {"<=", "小于等于"}, _
        New String() {"Like", "包含"}, New String() {"Not Like", "不包含"}, _
        New String() {"Is Null", "为空"}, New String() {"Is Not Null", "不为空"}}

    Public Shared Function OperatorText(ByVal Op As String) As String
        For Each o As String() In Operators
            If o(0) = Op Then Return o(1)
        Next
        Return Op
    End Function

    ''' <summary>
    ''' The condition in SQL for a column of the given kind; Nothing when Value is no valid number
    ''' or date for that column. Text is quoted with its quotes doubled.
    ''' </summary>
    Public Function ToSql(ByVal col As clsColumn) As String
        Select Case [Operator]
            Case "Is Null", "Is Not Null"
                Return ColName & " " & [Operator]
            Case "Like", "Not Like"
                Return ColName & " " & [Operator] & " '%" & Replace(Value, "'", "''") & "%'"
        End Select
        Dim v As String = SqlValue(col, Value)
        If v Is Nothing Then Return Nothing
        Return ColName & " " & [Operator] & " " & v
    End Function

    Public Shared Function SqlValue(ByVal col As clsColumn, ByVal Value As String) As String
        If col.IsNumber Then
            Dim d As Double
            If Not Double.TryParse(Trim(Value), NumberStyles.Float, CultureInfo.CurrentCulture, d) AndAlso _
               Not Double.TryParse(Trim(Value), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return Nothing
            Return d.ToString("R", CultureInfo.InvariantCulture)
        ElseIf col.DataType = Enum_ColDataType.DateType Or col.DataType = Enum_ColDataType.Text_DateTime Then
            Dim t As Date
            If Not Date.TryParse(Trim(Value), t) Then Return Nothing
            Return "'" & t.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End If
        Return "'" & Replace(Value, "'", "''") & "'"
    End Function
End Class

''' <summary>One key of the Sort pane.</summary>
Friend Class clsSortItem
    Public ColName As String = ""
    Public Descending As Boolean
End Class

''' <summary>
''' The format of a list or report bound to its grid: the displayed columns and grid layout, the
''' filter, sort and find the user sets in the form's Filter, Sort and Find panes, the page setup
''' and printing. A format is saved per user and Title under a name in table pbReportFormat.
''' </summary>
Public Class clsReportFormat
    Public Event ApplyFilter(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ApplySort(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ApplyFind(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ApplyFormat(ByVal sender As Object, ByVal e As ApplyFormatEventArgs)
    Public Event SaveCurrentFormat(ByVal sender As Object, ByVal e As ApplyFormatEventArgs)
    Public Event TranslateSymbol(ByVal sender As Object, ByVal e As TranslateSymbolEventArgs)

    Private mTitle As String = ""
    Private mFormatNo As Integer
    Private mFormatName As String = ""
    Private mReport As New clsReport
    Friend mFilters As New List(Of clsFilterItem)
    Friend mSorts As New List(Of clsSortItem)
    Private mFind As New clsFindString
    Private mModified As Boolean
    Private mSavedData As String

    ' The panes shown in the form's Find, Filter, Sort and FormatList tools while docked.
    Private mPanes As New Dictionary(Of String, Control)

    Public Sub New()
        mSavedData = FormatData(False)
    End Sub

#Region "Properties"
    ''' <summary>Function key of the owning list; formats are kept per user and Title.</summary>
    Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    Public Property FormatNo() As Integer
        Get
            Return mFormatNo
        End Get
        Set(ByVal Value As Integer)
            mFormatNo = Value
        End Set
    End Property

    Public Property FormatName() As String
        Get
            Return mFormatName
        End Get
        Set(ByVal Value As String)
            mFormatName = Value
        End Set
    End Property

    Public ReadOnly Property Report() As clsReport
        Get
            Return mReport
        End Get
    End Property

    ''' <summary>
    ''' True when the format differs from what was loaded or saved last (set False after a load or
    ''' save): columns moved or resized, frozen parts, filter, sort or page setup changed. Finding
    ''' changes no format.
    ''' </summary>
    Public Property WholeModified() As Boolean
        Get
            Return mModified OrElse FormatData(False) <> mSavedData
        End Get
        Set(ByVal Value As Boolean)
            mModified = Value
            If Not Value Then mSavedData = FormatData(False)
        End Set
    End Property
#End Region

#Region "Columns and grid"
    ''' <summary>
    ''' Builds the displayed columns from the list's column definitions. Without KeepLayout they
    ''' are the definitions as they stand. With KeepLayout the current (saved) order, widths and
    ''' hidden columns stay for every column still defined, columns no longer defined go, and
    ''' newly defined ones come in: at the end with AppendNew, else after the column that
    ''' precedes them in the definitions. Rebuilding is no change by the user: WholeModified
    ''' stays as it was.
    ''' </summary>
    Public Sub InitialColumns(ByVal Columns As clsColumns, Optional ByVal KeepLayout As Boolean = False, Optional ByVal AppendNew As Boolean = False)
        Dim bModified As Boolean = WholeModified
        Dim disp As clsColumns
        If Not KeepLayout Then
            disp = Columns.Clone()
        Else
            disp = New clsColumns
            Dim old As clsColumns = mReport.DispColumns
            Dim i As Integer, col As clsColumn, def As clsColumn
            For i = 1 To old.Count
                def = Columns.ItemByName(old.ItemByEntry(i).ColName)
                If Not def Is Nothing Then
                    col = def.Clone()
                    col.Width = old.ItemByEntry(i).Width
                    col.Visible = old.ItemByEntry(i).Visible
                    disp.Insert(disp.Count + 1, col)
                End If
            Next
            For i = 1 To Columns.Count
                def = Columns.ItemByEntry(i)
                If disp.ItemByName(def.ColName) Is Nothing Then
                    Dim pos As Integer = disp.Count + 1
                    If Not AppendNew Then
                        pos = 1
                        Dim j As Integer
                        For j = i - 1 To 1 Step -1
                            Dim prev As clsColumn = disp.ItemByName(Columns.ItemByEntry(j).ColName)
                            If Not prev Is Nothing Then
                                pos = EntryOf(disp, prev) + 1
                                Exit For
                            End If
                        Next
                    End If
                    disp.Insert(pos, def.Clone())
                End If
            Next
        End If
        mReport.FlexFormat.mDisplayColumns = disp
        RefreshPanes()
        If Not bModified Then WholeModified = False
    End Sub

    Private Shared Function EntryOf(ByVal cols As clsColumns, ByVal col As clsColumn) As Integer
        Dim i As Integer
        For i = 1 To cols.Count
            If cols.ItemByEntry(i) Is col Then Return i
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Lays the format onto a grid: one named column per displayed column with its caption in the
    ''' fixed rows (a line to a row where there are several), width, format, alignment and
    ''' visibility; fixed, frozen and merged parts. Cells already in the grid move with their column
    ''' (by name), so the rows stay as they are.
    ''' </summary>
    Public Sub SetupFlex(ByVal vs As C1FlexGrid)
        Dim ff As clsFlexFormat = mReport.FlexFormat
        Dim cols As clsColumns = ff.DisplayColumns
        Dim bRedraw As Boolean = vs.Redraw
        vs.Redraw = False
        Try
            Dim kept As New Dictionary(Of String, Object())(StringComparer.OrdinalIgnoreCase)
            Dim r As Integer, c As Integer
            For c = 0 To vs.Cols.Count - 1
                Dim name As String = vs.Cols(c).Name
                If Not String.IsNullOrEmpty(name) AndAlso Not kept.ContainsKey(name) Then
                    Dim vals(vs.Rows.Count - 1) As Object
                    For r = vs.Rows.Fixed To vs.Rows.Count - 1
                        vals(r) = vs.GetData(r, c)
                    Next
                    kept(name) = vals
                End If
            Next

            If ff.FixedRows > 0 AndAlso vs.Rows.Fixed <> ff.FixedRows Then
                If vs.Rows.Count < ff.FixedRows Then vs.Rows.Count = ff.FixedRows
                vs.Rows.Fixed = ff.FixedRows
            End If
            vs.Cols.Count = ff.FixedCols + cols.Count
            vs.Cols.Fixed = ff.FixedCols
            For c = 0 To vs.Cols.Count - 1
                vs.Cols(c).Name = ""
            Next
            For c = 0 To ff.FixedCols - 1
                For r = 0 To vs.Rows.Fixed - 1
                    vs.SetData(r, c, "")
                Next
            Next
            Dim i As Integer
            For i = 1 To cols.Count
                Dim col As clsColumn = cols.ItemByEntry(i)
                c = ff.FixedCols + i - 1
                ' With two or more header rows, a caption's lines go one to a row, the last line repeating.
                Dim lines As String() = col.Caption.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.None)
                For r = 0 To vs.Rows.Fixed - 1
                    vs.SetData(r, c, If(vs.Rows.Fixed > 1, lines(Math.Min(r, lines.Length - 1)), col.Caption))
                Next
                With vs.Cols(c)
                    .Name = col.ColName
                    .Width = col.Width
                    .Format = col.DisplayFormat
                    .DataType = col.GridDataType
                    .TextAlign = col.Align
                    .Visible = col.Visible
                    .AllowMerging = (i - 1 >= ff.MergeStartCol And i - 1 <= ff.MergeEndCol)
                End With
                Dim vals As Object() = Nothing
                kept.TryGetValue(col.ColName, vals)
                For r = vs.Rows.Fixed To vs.Rows.Count - 1
                    If vals Is Nothing Then vs.SetData(r, c, Nothing) Else vs.SetData(r, c, vals(r))
                Next
            Next
            vs.AllowMerging = ff.MergeCells
            For r = 0 To vs.Rows.Fixed - 1
                vs.Rows(r).AllowMerging = (r >= ff.MergeStartFixedRow And r <= ff.MergeEndFixedRow)
            Next
            vs.Rows.Frozen = ff.FrozenRows
            vs.Cols.Frozen = ff.FrozenCols
        Finally
            vs.Redraw = bRedraw
        End Try
        RefreshPanes()
    End Sub

    ''' <summary>Fits every displayed column to its caption and cells; the widths go into the format.</summary>
    Public Sub AutoSizeColWidth(ByVal vs As C1FlexGrid)
        Dim c As Integer, r As Integer
        For c = vs.Cols.Fixed To vs.Cols.Count - 1
            If vs.Cols(c).Visible Then
                Dim w As Integer = 20
                For r = 0 To vs.Rows.Count - 1
                    For Each line As String in CellText(vs, r, c).Split(New Char() {ControlChars.Cr, ControlChars.Lf})
                        w = Math.Max(w, TextRenderer.MeasureText(line, vs.Font).Width + 8)
                    Next
                Next
                vs.Cols(c).Width = w
                Dim col As clsColumn = mReport.DispColumns.ItemByName(vs.Cols(c).Name)
                If Not col Is Nothing Then col.Width = w
            End If
        Next
    End Sub

    ''' <summary>A cell as the grid shows it: the value in its column's format.</summary>
    Friend Shared Function CellText(ByVal vs As C1FlexGrid, ByVal r As Integer, ByVal c As Integer) As String
        Dim v As Object = vs.GetData(r, c)
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Dim fmt As String = If(r < vs.Rows.Fixed, "", vs.Cols(c).Format)
        If Not String.IsNullOrEmpty(fmt) AndAlso Not TypeOf v Is String Then
            If TypeOf v Is Date OrElse IsNumeric(v) Then Return Microsoft.VisualBasic.Strings.Format(v, fmt)
        End If
        Return CStr(v)
    End Function
#End Region

#Region "Filter, sort and find"
    ''' <summary>
    ''' The conditions set in the Filter pane as an SQL condition on the result columns, e.g.
    ''' "(BusiID Like '%01%') And (EndAmount >= 100)"; "" when there is none. Conditions on columns
    ''' the list no longer shows are left out.
    ''' </summary>
    Public Function FilterString() As String
        Dim s As String = ""
        For Each f As clsFilterItem In mFilters
            Dim col As clsColumn = mReport.DispColumns.ItemByName(f.ColName)
            If Not col Is Nothing Then
                Dim cond As String = f.ToSql(col)
                If Not cond Is Nothing Then
                    If s <> "" Then s &= " " & f.Join & " "
                    s &= "(" & cond & ")"
                End If
            End If
        Next
        Return s
    End Function

    ''' <summary>The keys set in the Sort pane as an Order By list, e.g. "BusiID, EndAmount Desc"; "" when none.</summary>
    Public Function SortString() As String
        Dim s As String = ""
        For Each k As clsSortItem In mSorts
            If Not mReport.DispColumns.ItemByName(k.ColName) Is Nothing Then
                If s <> "" Then s &= ", "
                s &= k.ColName & If(k.Descending, " Desc", "")
            End If
        Next
        Return s
    End Function

    ''' <summary>What the Find pane holds.</summary>
    Public Function FindString() As clsFindString
        Return mFind
    End Function

    ''' <summary>Adds a filter condition; False (nothing added) when the value does not suit the column.</summary>
    Friend Function AddFilter(ByVal Join As String, ByVal ColName As String, ByVal Op As String, ByVal Value As String) As Boolean
        Dim f As New clsFilterItem
        f.Join = Join
        f.ColName = ColName
        f.Operator = Op
        f.Value = Value
        Dim col As clsColumn = mReport.DispColumns.ItemByName(ColName)
        If col Is Nothing OrElse f.ToSql(col) Is Nothing Then Return False
        mFilters.Add(f)
        Return True
    End Function

    Friend Sub AddSort(ByVal ColName As String, ByVal Descending As Boolean)
        Dim k As New clsSortItem
        k.ColName = ColName
        k.Descending = Descending
        mSorts.Add(k)
    End Sub

    Friend Sub OnApplyFilter()
        RaiseEvent ApplyFilter(Me, EventArgs.Empty)
    End Sub

    Friend Sub OnApplySort()
        RaiseEvent ApplySort(Me, EventArgs.Empty)
    End Sub

    Friend Sub OnApplyFind()
        RaiseEvent ApplyFind(Me, EventArgs.Empty)
    End Sub

    Friend Sub OnApplyFormat(ByVal e As ApplyFormatEventArgs)
        RaiseEvent ApplyFormat(Me, e)
    End Sub

    Friend Sub OnSaveCurrentFormat(ByVal e As ApplyFormatEventArgs)
        RaiseEvent SaveCurrentFormat(Me, e)
    End Sub

    ''' <summary>Replaces the registered symbols in a title, header or footer text by what they stand for.</summary>
    Friend Function Translate(ByVal Text As String, ByVal Page As Integer, ByVal Pages As Integer) As String
        If String.IsNullOrEmpty(Text) Then Return ""
        Dim symbols As New List(Of String)
        For Each s As String() In mReport.PageSetup.InsertSymbols
            symbols.Add(s(0))
        Next
        ' Longer symbols first, so that one is never taken for the start of another.
        symbols.Sort(Function(a, b) b.Length.CompareTo(a.Length))
        For Each sym As String In symbols
            If Text.Contains(sym) Then
                Dim e As New TranslateSymbolEventArgs(sym, "")
                Select Case sym
                    Case "#D" : e.Result = Now.ToString("yyyy-MM-dd")
                    Case "#P" : e.Result = CStr(Page)
                    Case "#N" : e.Result = CStr(Pages)
                End Select
                RaiseEvent TranslateSymbol(Me, e)
                Text = Text.Replace(sym, e.Result)
            End If
        Next
        Return Text
    End Function
#End Region

#Region "Saved formats"
    ''' <summary>The whole format (page setup, grid layout, columns, filter, sort, find) as text.</summary>
    Friend Function FormatData(Optional ByVal WithFind As Boolean = True) As String
        Dim ps As clsPageSetup = mReport.PageSetup
        Dim ff As clsFlexFormat = mReport.FlexFormat
        Dim x As New XElement("ReportFormat", _
            New XElement("Page", New XAttribute("Title", ps.Title), New XAttribute("Header", ps.Header), _
                New XAttribute("Footer", ps.Footer), New XAttribute("Landscape", ps.Landscape), _
                New XAttribute("Left", ps.Margins.Left), New XAttribute("Top", ps.Margins.Top), _
                New XAttribute("Right", ps.Margins.Right), New XAttribute("Bottom", ps.Margins.Bottom)), _
            New XElement("Flex", New XAttribute("FrozenRows", ff.FrozenRows), New XAttribute("FrozenCols", ff.FrozenCols), _
                New XAttribute("FixedRows", ff.FixedRows), New XAttribute("FixedCols", ff.FixedCols), _
                New XAttribute("MergeCells", CInt(ff.MergeCells)), New XAttribute("MergeStartCol", ff.MergeStartCol), _
                New XAttribute("MergeEndCol", ff.MergeEndCol), New XAttribute("MergeStartFixedRow", ff.MergeStartFixedRow), _
                New XAttribute("MergeEndFixedRow", ff.MergeEndFixedRow)), _
            New XElement("Filter"), New XElement("Sort"))
        Dim i As Integer
        For i = 1 To ff.DisplayColumns.Count
            Dim col As clsColumn = ff.DisplayColumns.ItemByEntry(i)
            x.Element("Flex").Add(New XElement("Col", New XAttribute("Name", col.ColName), New XAttribute("Caption", col.Caption), _
                New XAttribute("Width", col.Width), New XAttribute("Align", CInt(col.Align)), _
                New XAttribute("DataType", CInt(col.DataType)), New XAttribute("ApplyFor", CInt(col.ApplyFor)), _
                New XAttribute("Format", col.Format), New XAttribute("Visible", col.Visible)))
        Next
        For Each f As clsFilterItem In mFilters
            x.Element("Filter").Add(New XElement("Item", New XAttribute("Join", f.Join), New XAttribute("Col", f.ColName), _
                New XAttribute("Op", f.Operator), New XAttribute("Value", f.Value)))
        Next
        For Each k As clsSortItem In mSorts
            x.Element("Sort").Add(New XElement("Item", New XAttribute("Col", k.ColName), New XAttribute("Desc", k.Descending)))
        Next
        If WithFind Then
            x.Add(New XElement("Find", New XAttribute("Text", mFind.FindString), New XAttribute("CaseSensitive", mFind.IsCaseSensitive), _
                New XAttribute("FullMatch", mFind.IsFullMatch), New XAttribute("From", CInt(mFind.FindFrom))))
        End If
        Return x.ToString(SaveOptions.DisableFormatting)
    End Function

    ''' <summary>Takes the whole format from text made by FormatData.</summary>
    Private Sub LoadFormatData(ByVal Data As String)
        Dim x As XElement = XElement.Parse(Data)
        Dim report As New clsReport
        Dim filters As New List(Of clsFilterItem)
        Dim sorts As New List(Of clsSortItem)
        Dim find As New clsFindString

        Dim p As XElement = x.Element("Page")
        With report.PageSetup
            .Title = CStr(p.Attribute("Title"))
            .Header = CStr(p.Attribute("Header"))
            .Footer = CStr(p.Attribute("Footer"))
            .Landscape = CBool(p.Attribute("Landscape"))
            .Margins = New System.Drawing.Printing.Margins(CInt(p.Attribute("Left")), CInt(p.Attribute("Right")), _
                                                           CInt(p.Attribute("Top")), CInt(p.Attribute("Bottom")))
        End With
        Dim fx As XElement = x.Element("Flex")
        With report.FlexFormat
            .FrozenRows = CInt(fx.Attribute("FrozenRows"))
            .FrozenCols = CInt(fx.Attribute("FrozenCols"))
            .FixedRows = CInt(fx.Attribute("FixedRows"))
            .FixedCols = CInt(fx.Attribute("FixedCols"))
            .MergeCells = CType(CInt(fx.Attribute("MergeCells")), AllowMergingEnum)
            .MergeStartCol = CInt(fx.Attribute("MergeStartCol"))
            .MergeEndCol = CInt(fx.Attribute("MergeEndCol"))
            .MergeStartFixedRow = CInt(fx.Attribute("MergeStartFixedRow"))
            .MergeEndFixedRow = CInt(fx.Attribute("MergeEndFixedRow"))
            For Each ce As XElement In fx.Elements("Col")
                .DisplayColumns.Add(.DisplayColumns.Count + 1, CStr(ce.Attribute("Name")), CStr(ce.Attribute("Caption")), _
                    CInt(ce.Attribute("Width")), CType(CInt(ce.Attribute("Align")), TextAlignEnum), _
                    CType(CInt(ce.Attribute("DataType")), Enum_ColDataType), CType(CInt(ce.Attribute("ApplyFor")), Enum_ColApplyFor), _
                    CStr(ce.Attribute("Format")))
                .DisplayColumns.ItemByEntry(.DisplayColumns.Count).Visible = CBool(ce.Attribute("Visible"))
            Next
        End With
        For Each fe As XElement In x.Element("Filter").Elements("Item")
            Dim f As New clsFilterItem
            f.Join = CStr(fe.Attribute("Join"))
            f.ColName = CStr(fe.Attribute("Col"))
            f.Operator = CStr(fe.Attribute("Op"))
            f.Value = CStr(fe.Attribute("Value"))
            filters.Add(f)
        Next
        For Each se As XElement In x.Element("Sort").Elements("Item")
            Dim k As New clsSortItem
            k.ColName = CStr(se.Attribute("Col"))
            k.Descending = CBool(se.Attribute("Desc"))
            sorts.Add(k)
        Next
        Dim fe2 As XElement = x.Element("Find")
        find.FindString = CStr(fe2.Attribute("Text"))
        find.IsCaseSensitive = CBool(fe2.Attribute("CaseSensitive"))
        find.IsFullMatch = CBool(fe2.Attribute("FullMatch"))
        find.FindFrom = CType(CInt(fe2.Attribute("From")), Enum_FindFrom)

        ' Taken over only once all of it has been read, so a damaged format changes nothing.
        report.PageSetup.InsertSymbols.AddRange(mReport.PageSetup.InsertSymbols)
        mReport = report
        mFilters = filters
        mSorts = sorts
        mFind = find
    End Sub

    ''' <summary>Loads saved format FormatNo; False (this format unchanged) when it is not there or unreadable.</summary>
    Public Function FillValue(ByVal FormatNo As Integer) As Boolean
        Dim cmd As New SqlCommand("Select FormatNo, Title, FormatName, FormatData From pbReportFormat Where FormatNo = @FormatNo")
        cmd.Parameters.AddWithValue("@FormatNo", FormatNo)
        Dim ds As DataSet = GetDataSet(cmd)
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return False
        Dim row As DataRow = ds.Tables(0).Rows(0)
        Try
            LoadFormatData(CStr(row("FormatData")))
        Catch ex As Exception
            Return False
        End Try
        mFormatNo = CInt(row("FormatNo"))
        mFormatName = CStr(vDBNull(row("FormatName"), ""))
        mTitle = CStr(vDBNull(row("Title"), ""))
        RefreshPanes()
        WholeModified = False
        Return True
    End Function

    ''' <summary>
    ''' Saves the format for the signed-in user and Title under FormatName: over the format of that
    ''' name if there is one, else as a new one. FormatNo then names the saved format.
    ''' </summary>
    Public Function Save() As Boolean
        If IsEmptyStr(mFormatName) Then
            Alert("报表格式没有名称，不能保存。")
            Return False
        End If
        Dim no As Integer = FindFormatNo()
        Dim cmd As SqlCommand
        If no > 0 Then
            cmd = New SqlCommand("Update pbReportFormat Set FormatData = @FormatData Where FormatNo = @FormatNo")
            cmd.Parameters.AddWithValue("@FormatNo", no)
        Else
            cmd = New SqlCommand("Insert Into pbReportFormat(UserNo, Title, FormatName, FormatData) Values(@UserNo, @Title, @FormatName, @FormatData)")
            cmd.Parameters.AddWithValue("@UserNo", CurDataParam.LoginUserNo)
            cmd.Parameters.AddWithValue("@Title", mTitle)
            cmd.Parameters.AddWithValue("@FormatName", mFormatName)
        End If
        cmd.Parameters.AddWithValue("@FormatData", FormatData())
        If Not ExecuteCommand(cmd, True) Then Return False
        If no = 0 Then no = FindFormatNo()
        If no = 0 Then Return False
        mFormatNo = no
        Return True
    End Function

    ''' <summary>The number of the signed-in user's format of this Title named FormatName; 0 when there is none.</summary>
    Private Function FindFormatNo() As Integer
        Dim cmd As New SqlCommand("Select FormatNo From pbReportFormat Where UserNo = @UserNo And Title = @Title And FormatName = @FormatName")
        cmd.Parameters.AddWithValue("@UserNo", CurDataParam.LoginUserNo)
        cmd.Parameters.AddWithValue("@Title", mTitle)
        cmd.Parameters.AddWithValue("@FormatName", mFormatName)
        Dim ds As DataSet = GetDataSet(cmd)
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return 0
        Return CInt(ds.Tables(0).Rows(0)(0))
    End Function

    ''' <summary>The signed-in user's saved formats of this Title: {FormatNo, FormatName} in name order.</summary>
    Friend Function FormatList() As DataTable
        Dim cmd As New SqlCommand("Select FormatNo, FormatName From pbReportFormat Where UserNo = @UserNo And Title = @Title Order By FormatName")
        cmd.Parameters.AddWithValue("@UserNo", CurDataParam.LoginUserNo)
        cmd.Parameters.AddWithValue("@Title", mTitle)
        Dim ds As DataSet = GetDataSet(cmd)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return Nothing
        Return ds.Tables(0)
    End Function

    ''' <summary>Takes over another format (a saved one just loaded): its number, name and all of its settings.</summary>
    Public Sub CopyProperties(ByVal Source As clsReportFormat)
        mFormatNo = Source.FormatNo
        mFormatName = Source.FormatName
        LoadFormatData(Source.FormatData())
        RefreshPanes()
    End Sub
#End Region

#Region "Panes"
    ''' <summary>
    ''' Puts the Find, Filter, Sort and FormatList panes into the form's tools of those keys
    ''' (PopupControlContainerTools of its toolbars manager).
    ''' </summary>
    Public Sub DockToForm(ByVal frm As Form)
        Dim tm As UltraToolbarsManager = ToolbarsManagerOf(frm)
        If tm Is Nothing Then Exit Sub
        For Each key As String In New String() {"Find", "Filter", "Sort", "FormatList"}
            Dim tool As PopupControlContainerTool = PopupToolOf(tm, key)
            If Not tool Is Nothing Then
                Dim pane As Control = Nothing
                If Not mPanes.TryGetValue(key, pane) Then
                    Select Case key
                        Case "Find" : pane = New FindPane(Me)
                        Case "Filter" : pane = New FilterPane(Me)
                        Case "Sort" : pane = New SortPane(Me)
                        Case Else : pane = New FormatListPane(Me)
                    End Select
                    mPanes(key) = pane
                End If
                tool.Control = pane
            End If
        Next
        RefreshPanes()
    End Sub

    ''' <summary>Takes the panes out of the form's tools again.</summary>
    Public Sub UnDockToForm(ByVal frm As Form)
        Dim tm As UltraToolbarsManager = ToolbarsManagerOf(frm)
        For Each key As String In mPanes.Keys
            If Not tm Is Nothing Then
                Dim tool As PopupControlContainerTool = PopupToolOf(tm, key)
                If Not tool Is Nothing AndAlso tool.Control Is mPanes(key) Then tool.Control = Nothing
            End If
            mPanes(key).Dispose()
        Next
        mPanes.Clear()
    End Sub

    ''' <summary>Shows the current filter in the form's Filter pane (after another format was taken over).</summary>
    Public Sub RefreshFilter(ByVal frm As Form)
        RefreshPane("Filter")
    End Sub

    Public Sub RefreshFind(ByVal frm As Form)
        RefreshPane("Find")
    End Sub

    Public Sub RefreshSort(ByVal frm As Form)
        RefreshPane("Sort")
    End Sub

    Private Sub RefreshPane(ByVal key As String)
        Dim pane As Control = Nothing
        If mPanes.TryGetValue(key, pane) Then CType(pane, IReportPane).RefreshPane()
    End Sub

    Private Sub RefreshPanes()
        For Each pane As Control In mPanes.Values
            CType(pane, IReportPane).RefreshPane()
        Next
    End Sub

    Private Shared Function ToolbarsManagerOf(ByVal parent As Control) As UltraToolbarsManager
        For Each ctl As Control In parent.Controls
            If TypeOf ctl Is UltraToolbarsDockArea AndAlso Not CType(ctl, UltraToolbarsDockArea).ToolbarsManager Is Nothing Then
                Return CType(ctl, UltraToolbarsDockArea).ToolbarsManager
            End If
            Dim tm As UltraToolbarsManager = ToolbarsManagerOf(ctl)
            If Not tm Is Nothing Then Return tm
        Next
        Return Nothing
    End Function

    Private Shared Function PopupToolOf(ByVal tm As UltraToolbarsManager, ByVal key As String) As PopupControlContainerTool
        Try
            Return TryCast(tm.Tools(key), PopupControlContainerTool)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region "Printing"
    ''' <summary>
    ''' Prints the grid as a report (title, header, the fixed and data rows, footer, with their
    ''' symbols translated), or shows its print preview. bChoose lets the user choose the printer.
    ''' </summary>
    Public Sub DoPrint(ByVal vs As C1FlexGrid, ByVal bPreview As Boolean, ByVal bChoose As Boolean)
        Try
            Using doc As New GridPrintDocument(Me, vs)
                If bPreview And doc.PrinterSettings.IsValid Then
                    Using dlg As New PrintPreviewDialog
                        dlg.Document = doc
                        dlg.Text = doc.DocumentName
                        dlg.WindowState = FormWindowState.Maximized
                        dlg.ShowDialog()
                    End Using
                ElseIf bPreview Then
                    Using frm As New frmPrintPreview(doc)
                        frm.ShowDialog()
                    End Using
                ElseIf Not doc.PrinterSettings.IsValid Then
                    Alert("没有安装打印机，不能打印。")
                Else
                    If bChoose Then
                        Using dlg As New PrintDialog
                            dlg.Document = doc
                            dlg.UseEXDialog = True
                            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                        End Using
                    End If
                    doc.Print()
                End If
            End Using
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Sub

    ''' <summary>Lets the user set title, header, footer, paper orientation and margins; True when accepted.</summary>
    Public Function DoPageSetup() As Boolean
        Using dlg As New frmPageSetup(mReport.PageSetup)
            Return dlg.ShowDialog() = DialogResult.OK
        End Using
    End Function
#End Region
End Class
