' Stand-in for the ComponentOne FlexGrid control (C1.Win.C1FlexGrid), built on System.Windows.Forms.
' An unbound grid with only the members the program uses: rows and columns whose counts are the data
' model (fixed rows 0..Fixed-1 hold the captions), frozen rows and columns, cells read and written by
' index or column name, check boxes, cell editing, sorting, merged header cells, column dragging,
' resizing and freezing with their After* events, and tab-separated LoadGrid/SaveGrid.
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

    Public Enum AllowFreezingEnum
        None
        Columns
        Rows
        Both
    End Enum

    Public Enum AllowSortingEnum
        None
        SingleColumn
        MultiColumn
    End Enum

    Public Enum AllowMergingEnum
        None
        Free
        RestrictRows
        RestrictCols
        RestrictAll
        FixedOnly
        Spill
    End Enum

    Public Enum TextAlignEnum
        LeftTop
        LeftCenter
        LeftBottom
        CenterTop
        CenterCenter
        CenterBottom
        RightTop
        RightCenter
        RightBottom
        GeneralTop
        GeneralCenter
        GeneralBottom
    End Enum

    ''' <summary>
    ''' This stub has only the two-state check values. C1FlexGrid also has tri-state values for
    ''' cells with three-state check boxes.
    ''' </summary>
    Public Enum CheckEnum
        None
        Checked
        Unchecked
    End Enum

    <Flags()> Public Enum SortFlags
        None = 0
        Ascending = 1
        Descending = 2
        UseColSort = 64
    End Enum

    Public Enum FileFormatEnum
        ''' <summary>
        ''' Tab-separated text is the only format in this stub, and LoadGrid and SaveGrid ignore
        ''' their format and flags arguments. C1FlexGrid also reads and writes other formats, such
        ''' as comma-separated text.
        ''' </summary>
        TextTab
    End Enum

    ''' <summary>None: the file holds the scrollable cells only (fixed rows and columns are left out).</summary>
    Public Enum FileFlags
        None
    End Enum

    Namespace Util.BaseControls
        Public Enum BorderStyleEnum
            None
            FixedSingle
            Fixed3D
        End Enum
    End Namespace

    Public Class RowColEventArgs
        Inherits EventArgs
        Private ReadOnly mRow, mCol As Integer
        Public Sub New(row As Integer, col As Integer)
            mRow = row : mCol = col
        End Sub
        Public ReadOnly Property Row As Integer
            Get
                Return mRow
            End Get
        End Property
        Public ReadOnly Property Col As Integer
            Get
                Return mCol
            End Get
        End Property
    End Class

    ''' <summary>Col is where the dragged column was, Position where it is now.</summary>
    Public Class DragRowColEventArgs
        Inherits EventArgs
        Private ReadOnly mCol, mPosition As Integer
        Public Sub New(col As Integer, position As Integer)
            mCol = col : mPosition = position
        End Sub
        Public ReadOnly Property Col As Integer
            Get
                Return mCol
            End Get
        End Property
        Public ReadOnly Property Position As Integer
            Get
                Return mPosition
            End Get
        End Property
    End Class

    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)
    Public Delegate Sub DragRowColEventHandler(sender As Object, e As DragRowColEventArgs)

    ''' <summary>What rows and columns share. Visible means not hidden, whether or not it is scrolled into view.</summary>
    Public MustInherit Class RowCol
        Friend Grid As C1FlexGrid
        Private mVisible As Boolean = True
        Private mAllowMerging As Boolean

        ''' <summary>Any object the program keeps with the row or column, returned as the same object.</summary>
        Public Property UserData As Object

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Grid.Changed()
            End Set
        End Property

        Public Property AllowMerging As Boolean
            Get
                Return mAllowMerging
            End Get
            Set(value As Boolean)
                mAllowMerging = value
                Grid.Changed()
            End Set
        End Property

        Public MustOverride ReadOnly Property Index As Integer
    End Class

    Public Class Row
        Inherits RowCol
        ''' <summary>The row's cells, keyed by column, so that moving a column moves its cells.</summary>
        Friend ReadOnly Cells As New Dictionary(Of Column, Object)
        Friend mHeight As Integer = -1

        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Public Overrides ReadOnly Property Index As Integer
            Get
                Return Grid.Rows.List.IndexOf(Me)
            End Get
        End Property

        ''' <summary>Height in pixels; -1 uses Rows.DefaultSize.</summary>
        Public Property Height As Integer
            Get
                Return mHeight
            End Get
            Set(value As Integer)
                mHeight = value
                Grid.Changed()
            End Set
        End Property
    End Class

    Public Class Column
        Inherits RowCol
        Private mName As String = ""
        Private mWidth As Integer = -1
        Private mFormat As String = ""
        Private mTextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
        Private mTextAlignFixed As TextAlignEnum = TextAlignEnum.GeneralCenter
        Private mDataType As Type

        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Public Overrides ReadOnly Property Index As Integer
            Get
                Return Grid.Cols.List.IndexOf(Me)
            End Get
        End Property

        ''' <summary>Used by Cols(name), GetData(row, name) and SetData(row, name, value).</summary>
        Public Property Name As String
            Get
                Return mName
            End Get
            Set(value As String)
                mName = If(value, "")
            End Set
        End Property

        ''' <summary>The text of the column in fixed row 0.</summary>
        Public Property Caption As String
            Get
                If Grid.Rows.Count = 0 Then Return ""
                Return Convert.ToString(Grid.GetData(0, Index))
            End Get
            Set(value As String)
                If Grid.Rows.Count > 0 Then Grid.SetData(0, Index, value)
            End Set
        End Property

        ''' <summary>Width in pixels (Cols.DefaultSize until one is set).</summary>
        Public Property Width As Integer
            Get
                Return If(mWidth < 0, Grid.Cols.DefaultSize, mWidth)
            End Get
            Set(value As Integer)
                mWidth = value
                Grid.Changed()
            End Set
        End Property

        ''' <summary>Format string for the display of numbers and dates; the cells keep their values.</summary>
        Public Property Format As String
            Get
                Return mFormat
            End Get
            Set(value As String)
                mFormat = If(value, "")
                Grid.Changed()
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                Return mTextAlign
            End Get
            Set(value As TextAlignEnum)
                mTextAlign = value
                Grid.Changed()
            End Set
        End Property

        Public Property TextAlignFixed As TextAlignEnum
            Get
                Return mTextAlignFixed
            End Get
            Set(value As TextAlignEnum)
                mTextAlignFixed = value
                Grid.Changed()
            End Set
        End Property

        ''' <summary>Values written to the column are converted to this type; Boolean columns show check boxes.</summary>
        Public Property DataType As Type
            Get
                Return mDataType
            End Get
            Set(value As Type)
                mDataType = value
                Grid.Changed()
            End Set
        End Property

        Public Property AllowEditing As Boolean = True
        Public Property AllowSorting As Boolean = True
    End Class

    ''' <summary>grid.Rows: the rows in display order; Count and Fixed are the grid's shape.</summary>
    Public Class RowCollection
        Friend ReadOnly List As New List(Of Row)
        Private ReadOnly mGrid As C1FlexGrid
        Private mFixed As Integer = 1
        Private mFrozen As Integer
        Private mDefaultSize As Integer = -1

        Friend Sub New(grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return List(index)
            End Get
        End Property

        ''' <summary>Rows are added or removed at the end; Count = Fixed leaves only the caption rows.</summary>
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Count")
                While List.Count > value
                    List.RemoveAt(List.Count - 1)
                End While
                While List.Count < value
                    List.Add(New Row(mGrid))
                End While
                mGrid.RowsChanged()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return mFixed
            End Get
            Set(value As Integer)
                mFixed = Math.Max(0, value)
                If Count < mFixed Then Count = mFixed Else mGrid.RowsChanged()
            End Set
        End Property

        ''' <summary>Rows below the fixed ones that stay in view when the grid scrolls.</summary>
        Public Property Frozen As Integer
            Get
                Return mFrozen
            End Get
            Set(value As Integer)
                mFrozen = Math.Max(0, value)
                mGrid.Changed()
            End Set
        End Property

        ''' <summary>Row height in pixels for rows without their own.</summary>
        Public Property DefaultSize As Integer
            Get
                Return If(mDefaultSize < 0, mGrid.Font.Height + 5, mDefaultSize)
            End Get
            Set(value As Integer)
                mDefaultSize = value
                mGrid.Changed()
            End Set
        End Property

        ''' <summary>Inserts an empty row at index.</summary>
        Public Function Insert(index As Integer) As Row
            Dim r As New Row(mGrid)
            List.Insert(index, r)
            mGrid.RowsChanged()
            Return r
        End Function

        Public Sub Remove(index As Integer)
            List.RemoveAt(index)
            mGrid.RowsChanged()
        End Sub
    End Class

    ''' <summary>grid.Cols: the columns in display order, found by index or by Name ignoring case.</summary>
    Public Class ColumnCollection
        Friend ReadOnly List As New List(Of Column)
        Private ReadOnly mGrid As C1FlexGrid
        Private mFixed As Integer = 1
        Private mFrozen As Integer
        Private mDefaultSize As Integer = 75

        Friend Sub New(grid As C1FlexGrid)
            mGrid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return List(index)
            End Get
        End Property

        ''' <summary>The column of that name (case ignored), or Nothing.</summary>
        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Dim i As Integer = IndexOf(name)
                Return If(i < 0, Nothing, List(i))
            End Get
        End Property

        Public Function IndexOf(name As String) As Integer
            For i As Integer = 0 To List.Count - 1
                If String.Equals(List(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Count")
                While List.Count > value
                    List.RemoveAt(List.Count - 1)
                End While
                While List.Count < value
                    List.Add(New Column(mGrid))
                End While
                mGrid.ColsChanged()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return mFixed
            End Get
            Set(value As Integer)
                mFixed = Math.Max(0, value)
                If Count < mFixed Then Count = mFixed Else mGrid.ColsChanged()
            End Set
        End Property

        ''' <summary>Columns right of the fixed ones that stay in view when the grid scrolls.</summary>
        Public Property Frozen As Integer
            Get
                Return mFrozen
            End Get
            Set(value As Integer)
                mFrozen = Math.Max(0, value)
                mGrid.Changed()
            End Set
        End Property

        ''' <summary>Column width in pixels for columns without their own.</summary>
        Public Property DefaultSize As Integer
            Get
                Return mDefaultSize
            End Get
            Set(value As Integer)
                mDefaultSize = value
                mGrid.Changed()
            End Set
        End Property

        Friend Sub Move(fromIndex As Integer, toIndex As Integer)
            Dim c As Column = List(fromIndex)
            List.RemoveAt(fromIndex)
            List.Insert(toIndex, c)
            mGrid.Changed()
        End Sub
    End Class

    ''' <summary>
    ''' The grid. Cells hold whatever object is written to them; Format and DataType only change how
    ''' they look and what SetData stores. Row and Col are the cursor; Row may be -1 (no row) or a
    ''' fixed row when set by code.
    ''' </summary>
    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mRows As RowCollection
        Private ReadOnly mCols As ColumnCollection
        Private mRow As Integer = -1, mCol As Integer = -1
        Private mRowSel As Integer = -1, mColSel As Integer = -1
        Private mTopRow, mLeftCol As Integer
        Private mRedraw As Boolean = True
        Private mBorderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.Fixed3D
        Private mAllowMerging As AllowMergingEnum = AllowMergingEnum.None
        Private mExtendLastCol As Boolean
        Private mSortCol As Integer = -1, mSortDescending As Boolean
        Private mInvalidatePosted As Integer

        Private ReadOnly vsb As New VScrollBar
        Private ReadOnly hsb As New HScrollBar
        Private ReadOnly mEditor As New CellEditor
        Private mEditRow, mEditCol As Integer
        Private mSettingScroll As Boolean

        ' Layout worked out by ComputeLayout: the cell area and the first scrollable row and column.
        Private mArea As Rectangle
        Private mFirstRow, mFirstCol As Integer
        Private mFixedH, mFixedW As Integer
        Private mNeedV, mNeedH As Boolean
        Private mMaxTop, mMaxLeft, mPageRows, mPageCols As Integer

        Public Event AfterDragColumn As DragRowColEventHandler
        Public Event AfterFreezeColumn As RowColEventHandler
        Public Event AfterFreezeRow As RowColEventHandler
        Public Event AfterResizeColumn As RowColEventHandler

        Public Sub New()
            mRows = New RowCollection(Me)
            mCols = New ColumnCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            ForeColor = SystemColors.WindowText
            vsb.Visible = False : hsb.Visible = False : mEditor.Visible = False
            mEditor.BorderStyle = System.Windows.Forms.BorderStyle.None
            Controls.Add(vsb) : Controls.Add(hsb) : Controls.Add(mEditor)
            AddHandler vsb.ValueChanged, Sub() If Not mSettingScroll Then TopRow = vsb.Value
            AddHandler hsb.ValueChanged, Sub() If Not mSettingScroll Then LeftCol = hsb.Value
            AddHandler mEditor.KeyDown, AddressOf Editor_KeyDown
            AddHandler mEditor.Leave, Sub() FinishEditing(False)
            mRows.Count = 50
            mCols.Count = 10
        End Sub

#Region "Properties"
        Public ReadOnly Property Rows As RowCollection
            Get
                Return mRows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return mCols
            End Get
        End Property

        Public Property AllowEditing As Boolean = True
        Public Property AllowFreezing As AllowFreezingEnum = AllowFreezingEnum.None
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        ''' <summary>
        ''' The image is stored but never drawn in this stub. C1FlexGrid shows it on the buttons of
        ''' cells that have one.
        ''' </summary>
        Public Property CellButtonImage As Image

        Public Property AllowMerging As AllowMergingEnum
            Get
                Return mAllowMerging
            End Get
            Set(value As AllowMergingEnum)
                mAllowMerging = value
                Changed()
            End Set
        End Property

        ''' <summary>Widens the last column to the right edge of the grid.</summary>
        Public Property ExtendLastCol As Boolean
            Get
                Return mExtendLastCol
            End Get
            Set(value As Boolean)
                mExtendLastCol = value
                Changed()
            End Set
        End Property

        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum
            Get
                Return mBorderStyle
            End Get
            Set(value As Util.BaseControls.BorderStyleEnum)
                mBorderStyle = value
                Changed()
            End Set
        End Property

        ''' <summary>False stops painting while a fill writes many cells; True repaints.</summary>
        Public Property Redraw As Boolean
            Get
                Return mRedraw
            End Get
            Set(value As Boolean)
                mRedraw = value
                Changed()
            End Set
        End Property

        ''' <summary>
        ''' The column layout the designer writes: "count,fixed,0,0,0,defaultWidth,Columns:" then, per
        ''' column and tab-separated, "index{Width:n;Caption:"text";DataType:System.Boolean;TextAlign:x;TextAlignFixed:y;}".
        ''' </summary>
        Public WriteOnly Property ColumnInfo As String
            Set(value As String)
                ' ColumnInfo can only be written in this stub, and only the keys handled below are
                ' applied; other keys are skipped. In C1FlexGrid the property can also be read
                ' back.
                Dim p As Integer = value.IndexOf("Columns:", StringComparison.Ordinal)
                Dim head() As String = value.Substring(0, If(p < 0, value.Length, p)).Split(","c)
                If head.Length > 5 AndAlso Val(head(5)) > 0 Then mCols.DefaultSize = CInt(Val(head(5)))
                mCols.Count = CInt(Val(head(0)))
                If head.Length > 1 Then mCols.Fixed = CInt(Val(head(1)))
                If p < 0 Then Return
                For Each part As String In value.Substring(p + 8).Split(ControlChars.Tab)
                    Dim b As Integer = part.IndexOf("{"c)
                    If b < 0 Then Continue For
                    Dim c As Integer = CInt(Val(part.Substring(0, b)))
                    If c >= mCols.Count Then Continue For
                    Dim col As Column = mCols(c)
                    For Each item As String In part.Substring(b + 1).TrimEnd("}"c).Split(";"c)
                        Dim k As Integer = item.IndexOf(":"c)
                        If k < 0 Then Continue For
                        Dim v As String = item.Substring(k + 1)
                        Select Case item.Substring(0, k)
                            Case "Width" : col.Width = CInt(Val(v))
                            Case "Caption" : col.Caption = v.Trim(""""c)
                            Case "Name" : col.Name = v.Trim(""""c)
                            Case "Format" : col.Format = v.Trim(""""c)
                            Case "DataType" : col.DataType = Type.GetType(v)
                            Case "TextAlign" : col.TextAlign = CType([Enum].Parse(GetType(TextAlignEnum), v), TextAlignEnum)
                            Case "TextAlignFixed" : col.TextAlignFixed = CType([Enum].Parse(GetType(TextAlignEnum), v), TextAlignEnum)
                            Case "Visible" : col.Visible = CBool(v)
                        End Select
                    Next
                Next
            End Set
        End Property

        ''' <summary>The cursor row; -1 when there is none. Setting it scrolls the row into view.</summary>
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= mRows.Count Then Throw New ArgumentOutOfRangeException("Row")
                mRow = value : mRowSel = value
                If mRow >= 0 AndAlso mCol < 0 AndAlso mCols.Count > mCols.Fixed Then mCol = mCols.Fixed : mColSel = mCol
                ShowCell(mRow, -1)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= mCols.Count Then Throw New ArgumentOutOfRangeException("Col")
                mCol = value : mColSel = value
                ShowCell(-1, mCol)
            End Set
        End Property

        ''' <summary>First scrollable row in view.</summary>
        Public Property TopRow As Integer
            Get
                Return mTopRow
            End Get
            Set(value As Integer)
                mTopRow = value
                Changed()
            End Set
        End Property

        ''' <summary>First scrollable column in view.</summary>
        Public Property LeftCol As Integer
            Get
                Return mLeftCol
            End Get
            Set(value As Integer)
                mLeftCol = value
                Changed()
            End Set
        End Property

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
#End Region

#Region "Data"
        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Public Function GetData(row As Integer, col As Integer) As Object
            Dim v As Object = Nothing
            mRows(row).Cells.TryGetValue(mCols(col), v)
            Return v
        End Function

        ''' <summary>Nothing when no column has that name.</summary>
        Public Function GetData(row As Integer, colName As String) As Object
            Dim c As Integer = mCols.IndexOf(colName)
            Return If(c < 0, Nothing, GetData(row, c))
        End Function

        ''' <summary>Stores the value, converted to the column's DataType if it has one; False when that fails.</summary>
        Public Function SetData(row As Integer, col As Integer, value As Object) As Boolean
            Dim column As Column = mCols(col)
            Dim r As Row = mRows(row)
            If row >= mRows.Fixed AndAlso column.DataType IsNot Nothing AndAlso value IsNot Nothing AndAlso
               Not TypeOf value Is DBNull AndAlso Not column.DataType.IsInstanceOfType(value) Then
                If TypeOf value Is String AndAlso CStr(value).Trim() = "" Then
                    value = Nothing
                Else
                    Try
                        value = Convert.ChangeType(value, column.DataType)
                    Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                        Return False
                    End Try
                End If
            End If
            r.Cells(column) = value
            Changed()
            Return True
        End Function

        ''' <summary>False (and nothing written) when no column has that name.</summary>
        Public Function SetData(row As Integer, colName As String, value As Object) As Boolean
            Dim c As Integer = mCols.IndexOf(colName)
            If c < 0 Then Return False
            Return SetData(row, c, value)
        End Function

        ''' <summary>The cell as it is shown: Format applied to numbers and dates.</summary>
        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v As Object = GetData(row, col)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Dim fmt As String = mCols(col).Format
            If TypeOf v Is String Then Return CStr(v)
            If fmt <> "" AndAlso TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(fmt, Nothing)
            If TypeOf v Is Date AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then Return CDate(v).ToShortDateString()
            Return v.ToString()
        End Function

        Public Function GetCellCheck(row As Integer, col As Integer) As CheckEnum
            Dim v As Object = GetData(row, col)
            If TypeOf v Is Boolean Then Return If(CBool(v), CheckEnum.Checked, CheckEnum.Unchecked)
            Return If(mCols(col).DataType Is GetType(Boolean), CheckEnum.Unchecked, CheckEnum.None)
        End Function

        Public Sub SetCellCheck(row As Integer, col As Integer, check As CheckEnum)
            SetData(row, col, If(check = CheckEnum.None, Nothing, CObj(check = CheckEnum.Checked)))
        End Sub

        ''' <summary>Adds a row at the bottom, its tab-separated fields filling the columns from column 0.</summary>
        Public Sub AddItem(item As String)
            mRows.Count += 1
            Dim fields() As String = item.Split(ControlChars.Tab)
            For c As Integer = 0 To Math.Min(fields.Length, mCols.Count) - 1
                SetData(mRows.Count - 1, c, fields(c))
            Next
        End Sub

        Public Sub RemoveItem(row As Integer)
            mRows.Remove(row)
        End Sub

        ''' <summary>
        ''' First row from rowStart whose text in col equals str (fullMatch) or contains it, going on from
        ''' the first scrollable row when wrap; -1 when none does.
        ''' </summary>
        Public Function FindRow(str As String, rowStart As Integer, col As Integer, caseSensitive As Boolean, fullMatch As Boolean, Optional wrap As Boolean = False) As Integer
            Dim cmp As StringComparison = If(caseSensitive, StringComparison.CurrentCulture, StringComparison.CurrentCultureIgnoreCase)
            Dim last As Integer = mRows.Count - 1
            For pass As Integer = 0 To If(wrap, 1, 0)
                For r As Integer = If(pass = 0, Math.Max(rowStart, 0), mRows.Fixed) To If(pass = 0, last, Math.Min(rowStart - 1, last))
                    Dim t As String = GetDataDisplay(r, col)
                    If If(fullMatch, String.Equals(t, str, cmp), t.IndexOf(str, cmp) >= 0) Then Return r
                Next
            Next
            Return -1
        End Function

        ''' <summary>Sorts the scrollable rows on one column, ascending unless flags say Descending.</summary>
        Public Sub Sort(flags As SortFlags, col As Integer)
            FinishEditing(False)
            Dim first As Integer = Math.Min(mRows.Fixed, mRows.Count)
            Dim column As Column = mCols(col)
            Dim cur As Row = If(mRow >= 0, mRows(mRow), Nothing)
            Dim data As List(Of Row) = mRows.List.GetRange(first, mRows.Count - first)
            Dim key = Function(r As Row) As Object
                          Dim v As Object = Nothing
                          r.Cells.TryGetValue(column, v)
                          Return If(TypeOf v Is DBNull, Nothing, v)
                      End Function
            Dim sorted As IEnumerable(Of Row)
            If (flags And SortFlags.Descending) <> 0 Then
                sorted = data.OrderByDescending(key, Comparer(Of Object).Create(AddressOf CompareValues))
            Else
                sorted = data.OrderBy(key, Comparer(Of Object).Create(AddressOf CompareValues))
            End If
            Dim result As List(Of Row) = sorted.ToList()
            mRows.List.RemoveRange(first, result.Count)
            mRows.List.InsertRange(first, result)
            If cur IsNot Nothing Then mRow = mRows.List.IndexOf(cur) : mRowSel = mRow
            Changed()
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is Nothing Then Return If(b Is Nothing, 0, -1)
            If b Is Nothing Then Return 1
            If IsNumber(a) AndAlso IsNumber(b) Then Return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b))
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return CType(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>
        ''' Reads a tab-separated text file into the scrollable cells: the data rows are replaced by one
        ''' row per line, columns are added when a line has more fields than there are scrollable columns.
        ''' </summary>
        Public Sub LoadGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            FinishEditing(True)
            Dim lines As New List(Of String)
            Using sr As New StreamReader(fileName, Encoding.Default, True)
                Dim line As String = sr.ReadLine()
                While line IsNot Nothing
                    lines.Add(line)
                    line = sr.ReadLine()
                End While
            End Using
            While lines.Count > 0 AndAlso lines(lines.Count - 1) = ""
                lines.RemoveAt(lines.Count - 1)
            End While
            Dim redraw As Boolean = mRedraw
            mRedraw = False
            Try
                Dim maxFields As Integer = 0
                For Each line As String In lines
                    maxFields = Math.Max(maxFields, line.Split(ControlChars.Tab).Length)
                Next
                If mCols.Count < mCols.Fixed + maxFields Then mCols.Count = mCols.Fixed + maxFields
                mRows.Count = mRows.Fixed
                mRows.Count = mRows.Fixed + lines.Count
                For i As Integer = 0 To lines.Count - 1
                    Dim fields() As String = lines(i).Split(ControlChars.Tab)
                    For j As Integer = 0 To fields.Length - 1
                        SetData(mRows.Fixed + i, mCols.Fixed + j, fields(j))
                    Next
                Next
            Finally
                Me.Redraw = redraw
            End Try
        End Sub

        ''' <summary>Writes the scrollable cells as shown, one tab-separated line per row.</summary>
        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags, encoding As Encoding)
            FinishEditing(True)
            Using sw As New StreamWriter(fileName, False, encoding)
                For r As Integer = mRows.Fixed To mRows.Count - 1
                    Dim fields As New List(Of String)
                    For c As Integer = mCols.Fixed To mCols.Count - 1
                        fields.Add(GetDataDisplay(r, c))
                    Next
                    sw.WriteLine(String.Join(ControlChars.Tab, fields))
                Next
            End Using
        End Sub
#End Region

#Region "Selection, scrolling and sizing"
        ''' <summary>Puts the cursor on (row1, col1) and selects the range to (row2, col2).</summary>
        Public Overloads Sub [Select](row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Row = row1 : Col = col1
            mRowSel = row2 : mColSel = col2
            Changed()
        End Sub

        ''' <summary>The selected cells as shown: a tab between cells, a carriage return between rows.</summary>
        Public ReadOnly Property Clip As String
            Get
                Dim s As New StringBuilder
                If mRow < 0 OrElse mCol < 0 Then Return ""
                For r As Integer = Math.Min(mRow, mRowSel) To Math.Max(mRow, mRowSel)
                    If r > Math.Min(mRow, mRowSel) Then s.Append(ControlChars.Cr)
                    For c As Integer = Math.Min(mCol, mColSel) To Math.Max(mCol, mColSel)
                        If c > Math.Min(mCol, mColSel) Then s.Append(ControlChars.Tab)
                        s.Append(GetDataDisplay(r, c))
                    Next
                Next
                Return s.ToString()
            End Get
        End Property

        ''' <summary>Sets the row's height to fit the wrapped text of its cells.</summary>
        Public Sub AutoSizeRow(row As Integer)
            Dim h As Integer = 0
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                For c As Integer = 0 To mCols.Count - 1
                    Dim t As String = GetDataDisplay(row, c)
                    If t <> "" Then h = Math.Max(h, CInt(Math.Ceiling(g.MeasureString(t, Font, Math.Max(1, mCols(c).Width - 4)).Height)) + 4)
                Next
            End Using
            mRows(row).Height = Math.Max(h, mRows.DefaultSize)
        End Sub

        ''' <summary>Sets each column's width to fit its widest text.</summary>
        Public Sub AutoSizeCols()
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                For c As Integer = 0 To mCols.Count - 1
                    Dim w As Integer = 20
                    For r As Integer = 0 To mRows.Count - 1
                        Dim t As String = GetDataDisplay(r, c)
                        If t <> "" Then w = Math.Max(w, CInt(Math.Ceiling(g.MeasureString(t, Font).Width)) + 6)
                    Next
                    mCols(c).Width = w
                Next
            End Using
        End Sub

        Friend Sub RowsChanged()
            If mRow >= mRows.Count Then mRow = If(mRows.Count > mRows.Fixed, mRows.Count - 1, -1)
            If mRow < 0 AndAlso mRows.Count > mRows.Fixed Then mRow = mRows.Fixed
            mRowSel = mRow
            If mEditor.Visible AndAlso mEditRow >= mRows.Count Then FinishEditing(True)
            Changed()
        End Sub

        Friend Sub ColsChanged()
            If mCol >= mCols.Count Then mCol = If(mCols.Count > mCols.Fixed, mCols.Count - 1, -1)
            If mCol < 0 AndAlso mCols.Count > mCols.Fixed Then mCol = mCols.Fixed
            mColSel = mCol
            If mEditor.Visible AndAlso mEditCol >= mCols.Count Then FinishEditing(True)
            Changed()
        End Sub

        ''' <summary>Asks for a repaint; safe from any thread, and only while Redraw is on.</summary>
        Friend Sub Changed()
            If Not mRedraw OrElse Not IsHandleCreated Then Return
            If InvokeRequired Then
                If Threading.Interlocked.Exchange(mInvalidatePosted, 1) = 0 Then
                    BeginInvoke(New MethodInvoker(Sub()
                                                      mInvalidatePosted = 0
                                                      Invalidate()
                                                  End Sub))
                End If
            Else
                Invalidate()
            End If
        End Sub

        Private Function RowH(r As Integer) As Integer
            Dim row As Row = mRows(r)
            Return If(Not row.Visible, 0, If(row.mHeight >= 0, row.mHeight, mRows.DefaultSize))
        End Function

        Private Function ColW(c As Integer) As Integer
            Return If(mCols(c).Visible, mCols(c).Width, 0)
        End Function

        Private ReadOnly Property BorderWidth As Integer
            Get
                Select Case mBorderStyle
                    Case Util.BaseControls.BorderStyleEnum.None : Return 0
                    Case Util.BaseControls.BorderStyleEnum.FixedSingle : Return 1
                    Case Else : Return 2
                End Select
            End Get
        End Property

        ''' <summary>Works out the cell area, the scroll bars needed and the scroll limits.</summary>
        Private Sub ComputeLayout()
            Dim b As Integer = BorderWidth
            Dim availW As Integer = Math.Max(0, ClientSize.Width - 2 * b), availH As Integer = Math.Max(0, ClientSize.Height - 2 * b)
            mFirstRow = Math.Min(mRows.Count, mRows.Fixed + mRows.Frozen)
            mFirstCol = Math.Min(mCols.Count, mCols.Fixed + mCols.Frozen)
            Dim scrollH, scrollW As Integer
            mFixedH = 0 : mFixedW = 0
            For r As Integer = 0 To mRows.Count - 1
                If r < mFirstRow Then mFixedH += RowH(r) Else scrollH += RowH(r)
            Next
            For c As Integer = 0 To mCols.Count - 1
                If c < mFirstCol Then mFixedW += ColW(c) Else scrollW += ColW(c)
            Next
            Dim sbW As Integer = SystemInformation.VerticalScrollBarWidth, sbH As Integer = SystemInformation.HorizontalScrollBarHeight
            mNeedV = mFixedH + scrollH > availH
            mNeedH = mFixedW + scrollW > availW - If(mNeedV, sbW, 0)
            If mNeedH AndAlso Not mNeedV Then mNeedV = mFixedH + scrollH > availH - sbH
            mArea = New Rectangle(b, b, Math.Max(0, availW - If(mNeedV, sbW, 0)), Math.Max(0, availH - If(mNeedH, sbH, 0)))
            ' The last page: how many rows (columns) fit when the grid is scrolled to the end.
            mPageRows = 0
            Dim h As Integer = 0
            For r As Integer = mRows.Count - 1 To mFirstRow Step -1
                h += RowH(r)
                If h > mArea.Height - mFixedH AndAlso mPageRows > 0 Then Exit For
                mPageRows += 1
            Next
            mPageCols = 0
            Dim w As Integer = 0
            For c As Integer = mCols.Count - 1 To mFirstCol Step -1
                w += ColW(c)
                If w > mArea.Width - mFixedW AndAlso mPageCols > 0 Then Exit For
                mPageCols += 1
            Next
            mMaxTop = If(mNeedV, Math.Max(mFirstRow, mRows.Count - mPageRows), mFirstRow)
            mMaxLeft = If(mNeedH, Math.Max(mFirstCol, mCols.Count - mPageCols), mFirstCol)
            mTopRow = Math.Max(mFirstRow, Math.Min(mTopRow, mMaxTop))
            mLeftCol = Math.Max(mFirstCol, Math.Min(mLeftCol, mMaxLeft))
        End Sub

        Private Sub ApplyScrollBars()
            mSettingScroll = True
            Try
                vsb.Visible = mNeedV
                If mNeedV Then
                    vsb.SetBounds(mArea.Right, mArea.Top, SystemInformation.VerticalScrollBarWidth, mArea.Height)
                    vsb.Minimum = mFirstRow
                    vsb.LargeChange = Math.Max(1, mPageRows)
                    vsb.Maximum = mMaxTop + vsb.LargeChange - 1
                    vsb.Value = mTopRow
                End If
                hsb.Visible = mNeedH
                If mNeedH Then
                    hsb.SetBounds(mArea.Left, mArea.Bottom, mArea.Width, SystemInformation.HorizontalScrollBarHeight)
                    hsb.Minimum = mFirstCol
                    hsb.LargeChange = Math.Max(1, mPageCols)
                    hsb.Maximum = mMaxLeft + hsb.LargeChange - 1
                    hsb.Value = mLeftCol
                End If
            Finally
                mSettingScroll = False
            End Try
        End Sub

        ''' <summary>Scrolls so that the row (column) is in view; -1 leaves that direction alone.</summary>
        Private Sub ShowCell(row As Integer, col As Integer)
            ComputeLayout()
            If row >= mFirstRow Then
                If row < mTopRow Then
                    mTopRow = row
                Else
                    Dim h As Integer = 0, top As Integer = row
                    For r As Integer = row To mFirstRow Step -1
                        h += RowH(r)
                        If h > mArea.Height - mFixedH Then Exit For
                        top = r
                    Next
                    mTopRow = Math.Max(mTopRow, top)
                End If
            End If
            If col >= mFirstCol Then
                If col < mLeftCol Then
                    mLeftCol = col
                Else
                    Dim w As Integer = 0, left As Integer = col
                    For c As Integer = col To mFirstCol Step -1
                        w += ColW(c)
                        If w > mArea.Width - mFixedW Then Exit For
                        left = c
                    Next
                    mLeftCol = Math.Max(mLeftCol, left)
                End If
            End If
            Changed()
        End Sub

        ''' <summary>Rows (columns) in view, in order: index, position and size.</summary>
        Private Function Spans(forRows As Boolean) As List(Of Integer())
            Dim list As New List(Of Integer())
            Dim pos As Integer = If(forRows, mArea.Top, mArea.Left)
            Dim limit As Integer = If(forRows, mArea.Bottom, mArea.Right)
            Dim count As Integer = If(forRows, mRows.Count, mCols.Count)
            Dim first As Integer = If(forRows, mFirstRow, mFirstCol)
            Dim start As Integer = If(forRows, mTopRow, mLeftCol)
            Dim i As Integer = 0
            While i < count AndAlso pos < limit
                If i = first AndAlso start > i Then i = start
                If i >= count Then Exit While
                Dim size As Integer = If(forRows, RowH(i), ColW(i))
                If size > 0 Then
                    list.Add(New Integer() {i, pos, size})
                    pos += size
                End If
                i += 1
            End While
            If Not forRows AndAlso mExtendLastCol AndAlso list.Count > 0 Then
                Dim last As Integer() = list(list.Count - 1)
                Dim lastVisible As Integer = count - 1
                While lastVisible > 0 AndAlso Not mCols(lastVisible).Visible
                    lastVisible -= 1
                End While
                If last(0) = lastVisible AndAlso last(1) + last(2) < limit Then last(2) = limit - last(1)
            End If
            Return list
        End Function
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Not mRedraw Then Return
            ComputeLayout()
            ApplyScrollBars()
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim rows As List(Of Integer()) = Spans(True), cols As List(Of Integer()) = Spans(False)
            Dim drawn As New HashSet(Of Rectangle)
            Using gridPen As New Pen(SystemColors.ControlDark), fixedBrush As New SolidBrush(SystemColors.Control),
                  foreBrush As New SolidBrush(ForeColor), selBrush As New SolidBrush(SystemColors.Highlight),
                  selTextBrush As New SolidBrush(SystemColors.HighlightText), fmt As New StringFormat()
                fmt.Trimming = StringTrimming.EllipsisCharacter
                For Each rs As Integer() In rows
                    For Each cs As Integer() In cols
                        Dim r As Integer = rs(0), c As Integer = cs(0)
                        Dim range As Rectangle = MergedRange(r, c)
                        If drawn.Contains(range) Then Continue For
                        drawn.Add(range)
                        Dim rc As Rectangle = RangeBounds(range, rows, cols)
                        Dim isFixed As Boolean = r < mRows.Fixed OrElse c < mCols.Fixed
                        Dim selected As Boolean = Not isFixed AndAlso IsSelected(r, c)
                        If isFixed Then g.FillRectangle(fixedBrush, rc) Else If selected Then g.FillRectangle(selBrush, rc)
                        Dim column As Column = mCols(c)
                        If Not isFixed AndAlso column.DataType Is GetType(Boolean) Then
                            Dim box As Rectangle = CheckBoxBounds(rc)
                            ControlPaint.DrawCheckBox(g, box, If(GetCellCheck(r, c) = CheckEnum.Checked, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                        Else
                            Dim text As String = GetDataDisplay(r, c)
                            If text <> "" Then
                                Dim align As TextAlignEnum = If(isFixed, column.TextAlignFixed, column.TextAlign)
                                SetAlignment(fmt, align, Not isFixed AndAlso IsNumber(If(GetData(r, c), "")))
                                fmt.FormatFlags = If(rc.Height > 2 * Font.Height, 0, StringFormatFlags.NoWrap)
                                g.DrawString(text, Font, If(selected, selTextBrush, foreBrush), New RectangleF(rc.X + 2, rc.Y + 1, rc.Width - 4, rc.Height - 2), fmt)
                            End If
                        End If
                        g.DrawLine(gridPen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                        g.DrawLine(gridPen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                    Next
                Next
                If mRow >= 0 AndAlso mCol >= 0 AndAlso Focused Then
                    Dim rc As Rectangle = RangeBounds(New Rectangle(mCol, mRow, 1, 1), rows, cols)
                    If rc.Width > 0 Then ControlPaint.DrawFocusRectangle(g, rc)
                End If
                ' The freeze bars: the edges of the frozen rows and columns.
                Using freezePen As New Pen(SystemColors.ControlDarkDark, 2)
                    If mCols.Frozen > 0 Then g.DrawLine(freezePen, mArea.Left + mFixedW, mArea.Top, mArea.Left + mFixedW, mArea.Bottom)
                    If mRows.Frozen > 0 Then g.DrawLine(freezePen, mArea.Left, mArea.Top + mFixedH, mArea.Right, mArea.Top + mFixedH)
                End Using
                If mDragKind = DragKind.MoveColumn AndAlso mDragging Then
                    Using markPen As New Pen(Color.Red, 2)
                        Dim x As Integer = BoundaryX(mDragTarget, cols)
                        g.DrawLine(markPen, x, mArea.Top, x, mArea.Bottom)
                    End Using
                End If
            End Using
            Select Case mBorderStyle
                Case Util.BaseControls.BorderStyleEnum.FixedSingle
                    g.DrawRectangle(SystemPens.ControlDarkDark, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
                Case Util.BaseControls.BorderStyleEnum.Fixed3D
                    ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
            End Select
            If mNeedV AndAlso mNeedH Then g.FillRectangle(SystemBrushes.Control, mArea.Right, mArea.Bottom, vsb.Width, hsb.Height)
        End Sub

        Private Function IsSelected(r As Integer, c As Integer) As Boolean
            If mRow < 0 OrElse mCol < 0 Then Return False
            Return r >= Math.Min(mRow, mRowSel) AndAlso r <= Math.Max(mRow, mRowSel) AndAlso
                   c >= Math.Min(mCol, mColSel) AndAlso c <= Math.Max(mCol, mColSel)
        End Function

        Private Shared Sub SetAlignment(fmt As StringFormat, align As TextAlignEnum, number As Boolean)
            Dim n As Integer = CInt(align)
            Select Case n \ 3
                Case 0 : fmt.Alignment = StringAlignment.Near
                Case 1 : fmt.Alignment = StringAlignment.Center
                Case 2 : fmt.Alignment = StringAlignment.Far
                Case Else : fmt.Alignment = If(number, StringAlignment.Far, StringAlignment.Near)
            End Select
            fmt.LineAlignment = CType(n Mod 3, StringAlignment)
        End Sub

        Private Shared Function CheckBoxBounds(cell As Rectangle) As Rectangle
            Return New Rectangle(cell.X + (cell.Width - 13) \ 2, cell.Y + (cell.Height - 13) \ 2, 13, 13)
        End Function

        ''' <summary>
        ''' The cells merged with (r, c), as X = first col, Y = first row: equal neighbouring texts join
        ''' along a row whose AllowMerging is set, then down a column whose AllowMerging is set.
        ''' </summary>
        Private Function MergedRange(r As Integer, c As Integer) As Rectangle
            Dim one As New Rectangle(c, r, 1, 1)
            If Not CanMerge(r, c) Then Return one
            Dim t As String = GetDataDisplay(r, c)
            If t = "" Then Return one
            Dim c1 As Integer = c, c2 As Integer = c, r1 As Integer = r, r2 As Integer = r
            If mRows(r).AllowMerging Then
                While c1 > 0 AndAlso CanMerge(r, c1 - 1) AndAlso GetDataDisplay(r, c1 - 1) = t
                    c1 -= 1
                End While
                While c2 < mCols.Count - 1 AndAlso CanMerge(r, c2 + 1) AndAlso GetDataDisplay(r, c2 + 1) = t
                    c2 += 1
                End While
            End If
            If c1 = c2 AndAlso mCols(c).AllowMerging Then
                While r1 > 0 AndAlso CanMerge(r1 - 1, c) AndAlso GetDataDisplay(r1 - 1, c) = t
                    r1 -= 1
                End While
                While r2 < mRows.Count - 1 AndAlso CanMerge(r2 + 1, c) AndAlso GetDataDisplay(r2 + 1, c) = t
                    r2 += 1
                End While
            End If
            Return New Rectangle(c1, r1, c2 - c1 + 1, r2 - r1 + 1)
        End Function

        ''' <summary>
        ''' In this stub Spill gives no merging at all and Restrict* merge freely. Under Spill,
        ''' C1FlexGrid lets long texts spill into empty neighbouring cells. RestrictRows,
        ''' RestrictCols and RestrictAll merge here exactly like Free, while C1FlexGrid limits them
        ''' by how the neighbouring rows or columns are merged.
        ''' </summary>
        Private Function CanMerge(r As Integer, c As Integer) As Boolean
            Select Case mAllowMerging
                Case AllowMergingEnum.None, AllowMergingEnum.Spill : Return False
                Case AllowMergingEnum.FixedOnly : Return r < mRows.Fixed OrElse c < mCols.Fixed
                Case Else : Return True
            End Select
        End Function

        ''' <summary>The screen rectangle of a range of cells, as far as it is in view.</summary>
        Private Function RangeBounds(range As Rectangle, rows As List(Of Integer()), cols As List(Of Integer())) As Rectangle
            Dim x1 As Integer = Integer.MaxValue, x2 As Integer = Integer.MinValue, y1 As Integer = Integer.MaxValue, y2 As Integer = Integer.MinValue
            For Each cs As Integer() In cols
                If cs(0) >= range.Left AndAlso cs(0) < range.Right Then x1 = Math.Min(x1, cs(1)) : x2 = Math.Max(x2, cs(1) + cs(2))
            Next
            For Each rs As Integer() In rows
                If rs(0) >= range.Top AndAlso rs(0) < range.Bottom Then y1 = Math.Min(y1, rs(1)) : y2 = Math.Max(y2, rs(1) + rs(2))
            Next
            If x1 > x2 OrElse y1 > y2 Then Return Rectangle.Empty
            Return Rectangle.FromLTRB(x1, y1, x2, y2)
        End Function

        ''' <summary>The x of the left edge of column index boundary (or the right edge of the last column).</summary>
        Private Function BoundaryX(boundary As Integer, cols As List(Of Integer())) As Integer
            Dim x As Integer = mArea.Left
            For Each cs As Integer() In cols
                If cs(0) >= boundary Then Return cs(1)
                x = cs(1) + cs(2)
            Next
            Return x
        End Function
#End Region

#Region "Mouse and keyboard"
        Private Enum DragKind
            None
            ResizeColumn
            MoveColumn
            FreezeColumns
            FreezeRows
        End Enum

        Private mDragKind As DragKind
        Private mDragging As Boolean
        Private mDragCol, mDragTarget As Integer
        Private mDragStart As Point
        Private mOwnCursor As Cursor

        ''' <summary>What the mouse is over: the cell (-1 outside), and whether it is on a resize edge or a freeze bar.</summary>
        Private Function HitTest(p As Point, ByRef row As Integer, ByRef col As Integer) As DragKind
            ComputeLayout()
            row = -1 : col = -1
            If Not mArea.Contains(p) Then Return DragKind.None
            Dim rows As List(Of Integer()) = Spans(True), cols As List(Of Integer()) = Spans(False)
            For Each rs As Integer() In rows
                If p.Y >= rs(1) AndAlso p.Y < rs(1) + rs(2) Then row = rs(0)
            Next
            For Each cs As Integer() In cols
                If p.X >= cs(1) AndAlso p.X < cs(1) + cs(2) Then col = cs(0)
            Next
            Dim freezeX As Integer = mArea.Left + mFixedW, freezeY As Integer = mArea.Top + mFixedH
            Dim inFixedRows As Boolean = row >= 0 AndAlso row < mRows.Fixed
            If (mAllowFreezingCols) AndAlso Not inFixedRows AndAlso Math.Abs(p.X - freezeX) <= 2 Then Return DragKind.FreezeColumns
            If (mAllowFreezingRows) AndAlso p.X >= freezeX AndAlso Math.Abs(p.Y - freezeY) <= 2 AndAlso mRows.Count > mRows.Fixed Then Return DragKind.FreezeRows
            If inFixedRows Then
                For Each cs As Integer() In cols
                    If Math.Abs(p.X - (cs(1) + cs(2))) <= 3 Then col = cs(0) : Return DragKind.ResizeColumn
                Next
                If col >= mCols.Fixed Then Return DragKind.MoveColumn
            End If
            Return DragKind.None
        End Function

        Private ReadOnly Property mAllowFreezingCols As Boolean
            Get
                Return AllowFreezing = AllowFreezingEnum.Both OrElse AllowFreezing = AllowFreezingEnum.Columns
            End Get
        End Property

        Private ReadOnly Property mAllowFreezingRows As Boolean
            Get
                Return AllowFreezing = AllowFreezingEnum.Both OrElse AllowFreezing = AllowFreezingEnum.Rows
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not Focused Then Focus()
            FinishEditing(False)
            Dim r, c As Integer
            Dim kind As DragKind = HitTest(e.Location, r, c)
            If e.Button <> MouseButtons.Left Then
                If r >= mRows.Fixed AndAlso c >= 0 AndAlso Not IsSelected(r, c) Then Row = r : Col = c
                Return
            End If
            mDragKind = kind : mDragging = False : mDragCol = c : mDragStart = e.Location
            Capture = mDragKind <> DragKind.None
            If kind = DragKind.None AndAlso r >= mRows.Fixed AndAlso c >= 0 Then
                If (ModifierKeys And Keys.Shift) <> 0 AndAlso mRow >= 0 Then
                    mRowSel = r : mColSel = c : Changed()
                Else
                    Row = r : Col = c
                    Dim rc As Rectangle = RangeBounds(New Rectangle(c, r, 1, 1), Spans(True), Spans(False))
                    If mCols(c).DataType Is GetType(Boolean) AndAlso CanEdit(r, c) AndAlso CheckBoxBounds(rc).Contains(e.Location) Then ToggleCheck(r, c)
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If mDragKind = DragKind.None Then
                ' Over an edge the cursor shows what a drag would do; elsewhere it is the grid's own again.
                Dim r, c As Integer, edge As Cursor = Nothing
                Select Case HitTest(e.Location, r, c)
                    Case DragKind.ResizeColumn, DragKind.FreezeColumns : edge = Cursors.VSplit
                    Case DragKind.FreezeRows : edge = Cursors.HSplit
                End Select
                If edge IsNot Nothing AndAlso mOwnCursor Is Nothing Then mOwnCursor = Cursor
                If edge IsNot Nothing Then
                    Cursor = edge
                ElseIf mOwnCursor IsNot Nothing Then
                    Cursor = mOwnCursor : mOwnCursor = Nothing
                End If
                Return
            End If
            If Not mDragging AndAlso Math.Abs(e.X - mDragStart.X) + Math.Abs(e.Y - mDragStart.Y) < 4 Then Return
            mDragging = True
            Select Case mDragKind
                Case DragKind.ResizeColumn
                    Dim left As Integer = RangeBounds(New Rectangle(mDragCol, 0, 1, 1), Spans(True), Spans(False)).Left
                    If mCols.Count > mDragCol Then mCols(mDragCol).Width = Math.Max(2, e.X - left)
                Case Else
                    mDragTarget = BoundaryAt(e.X)
                    Changed()
            End Select
        End Sub

        ''' <summary>The column boundary nearest x: the index of the column that would follow it.</summary>
        Private Function BoundaryAt(x As Integer) As Integer
            Dim cols As List(Of Integer()) = Spans(False)
            For Each cs As Integer() In cols
                If x < cs(1) + cs(2) \ 2 Then Return cs(0)
            Next
            Return If(cols.Count = 0, mCols.Count, cols(cols.Count - 1)(0) + 1)
        End Function

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim kind As DragKind = mDragKind, dragged As Boolean = mDragging
            mDragKind = DragKind.None : mDragging = False : Capture = False
            Select Case kind
                Case DragKind.ResizeColumn
                    If dragged Then RaiseEvent AfterResizeColumn(Me, New RowColEventArgs(-1, mDragCol))
                Case DragKind.MoveColumn
                    If Not dragged Then
                        SortByHeader(mDragCol)
                    Else
                        Dim target As Integer = Math.Max(mCols.Fixed, BoundaryAt(e.X))
                        Dim position As Integer = If(target > mDragCol, target - 1, target)
                        If position <> mDragCol AndAlso position < mCols.Count Then
                            mCols.Move(mDragCol, position)
                            If mCol = mDragCol Then mCol = position : mColSel = position
                            RaiseEvent AfterDragColumn(Me, New DragRowColEventArgs(mDragCol, position))
                        End If
                    End If
                Case DragKind.FreezeColumns, DragKind.FreezeRows
                    ' The rows (columns) in view before the drop point become the frozen ones, and
                    ' the grid scrolls back to the first scrollable one.
                    If Not dragged Then Exit Select
                    Dim forRows As Boolean = kind = DragKind.FreezeRows
                    Dim fixedCount As Integer = If(forRows, mRows.Fixed, mCols.Fixed)
                    Dim frozen As Integer = Spans(forRows).Where(Function(sp) sp(0) >= fixedCount AndAlso sp(1) + sp(2) \ 2 <= If(forRows, e.Y, e.X)).Count()
                    If forRows AndAlso frozen <> mRows.Frozen Then
                        mRows.Frozen = frozen : mTopRow = 0
                        RaiseEvent AfterFreezeRow(Me, New RowColEventArgs(fixedCount + frozen - 1, -1))
                    ElseIf Not forRows AndAlso frozen <> mCols.Frozen Then
                        mCols.Frozen = frozen : mLeftCol = 0
                        RaiseEvent AfterFreezeColumn(Me, New RowColEventArgs(-1, fixedCount + frozen - 1))
                    End If
            End Select
            Changed()
        End Sub

        ''' <summary>A click on a column header sorts on that column, ascending first, then the other way.</summary>
        Private Sub SortByHeader(col As Integer)
            If AllowSorting = AllowSortingEnum.None OrElse col < mCols.Fixed OrElse Not mCols(col).AllowSorting Then Return
            mSortDescending = col = mSortCol AndAlso Not mSortDescending
            mSortCol = col
            Sort(If(mSortDescending, SortFlags.Descending, SortFlags.Ascending), col)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            TopRow = mTopRow - Math.Sign(e.Delta) * 3
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If mRow >= mRows.Fixed AndAlso mCol >= 0 AndAlso mCols(mCol).DataType IsNot GetType(Boolean) Then StartEditing(mRow, mCol, Nothing)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Changed()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Changed()
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse mRows.Count <= mRows.Fixed OrElse mCols.Count <= mCols.Fixed Then Return
            Dim r As Integer = Math.Max(mRow, mRows.Fixed), c As Integer = Math.Max(mCol, mCols.Fixed)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= Math.Max(1, mPageRows)
                Case Keys.PageDown : r += Math.Max(1, mPageRows)
                Case Keys.Home : If e.Control Then r = 0 Else c = 0
                Case Keys.End : If e.Control Then r = mRows.Count - 1 Else c = mCols.Count - 1
                Case Keys.F2 : StartEditing(r, c, Nothing) : Return
                Case Keys.Space
                    If mCols(c).DataType Is GetType(Boolean) AndAlso CanEdit(r, c) Then ToggleCheck(r, c)
                    Return
                Case Else : Return
            End Select
            Row = Math.Max(mRows.Fixed, Math.Min(r, mRows.Count - 1))
            Col = Math.Max(mCols.Fixed, Math.Min(c, mCols.Count - 1))
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c Then Return
            If mRow >= mRows.Fixed AndAlso mCol >= 0 Then StartEditing(mRow, mCol, e.KeyChar.ToString()) : e.Handled = True
        End Sub
#End Region

#Region "Editing"
        ''' <summary>The cell editor keeps Enter, Tab and Escape from the form's default buttons.</summary>
        Private Class CellEditor
            Inherits TextBox
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Select Case keyData
                    Case Keys.Enter, Keys.Tab, Keys.Escape : Return True
                End Select
                Return MyBase.IsInputKey(keyData)
            End Function
        End Class

        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return AllowEditing AndAlso r >= mRows.Fixed AndAlso c >= mCols.Fixed AndAlso mCols(c).AllowEditing
        End Function

        Private Sub ToggleCheck(r As Integer, c As Integer)
            SetCellCheck(r, c, If(GetCellCheck(r, c) = CheckEnum.Checked, CheckEnum.Unchecked, CheckEnum.Checked))
        End Sub

        ''' <summary>Opens a text box over the cell, holding its text or the key typed.</summary>
        Private Sub StartEditing(r As Integer, c As Integer, typed As String)
            If Not CanEdit(r, c) OrElse mCols(c).DataType Is GetType(Boolean) Then Return
            ShowCell(r, c)
            ComputeLayout()
            Dim rc As Rectangle = RangeBounds(New Rectangle(c, r, 1, 1), Spans(True), Spans(False))
            If rc.Width <= 0 Then Return
            mEditRow = r : mEditCol = c
            mEditor.Font = Font
            mEditor.SetBounds(rc.X + 1, rc.Y + 1, rc.Width - 3, rc.Height - 3)
            mEditor.Text = If(typed, GetDataDisplay(r, c))
            mEditor.Visible = True
            mEditor.Focus()
            mEditor.SelectionStart = mEditor.Text.Length
        End Sub

        Private Sub FinishEditing(cancel As Boolean)
            If Not mEditor.Visible Then Return
            mEditor.Visible = False
            If Not cancel AndAlso mEditRow < mRows.Count AndAlso mEditCol < mCols.Count Then SetData(mEditRow, mEditCol, mEditor.Text)
            If ContainsFocus Then Focus()
        End Sub

        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Tab
                    FinishEditing(False) : e.Handled = True : e.SuppressKeyPress = True
                Case Keys.Escape
                    FinishEditing(True) : e.Handled = True : e.SuppressKeyPress = True
                Case Keys.Up, Keys.Down
                    FinishEditing(False)
                    OnKeyDown(e)
            End Select
        End Sub
#End Region
    End Class

End Namespace
