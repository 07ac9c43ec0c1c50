Imports C1.Win.C1FlexGrid

''' <summary>
''' Kind of value a list column holds. It gives the column its display format when the definition
''' names none, and tells the Filter pane how to write a value into SQL.
''' </summary>
Public Enum Enum_ColDataType
    Text_Normal = 0
    IntegerType = 1
    DoubleType = 2
    DateType = 3
    Text_DateTime = 4
End Enum

''' <summary>Where a column is meant for: the list itself, or only the exported data.</summary>
Public Enum Enum_ColApplyFor
    List = 0
    Export = 1
End Enum

''' <summary>One column of a list or report: the field it shows and how it is shown.</summary>
Public Class clsColumn
    Private mColName As String = ""
    Private mCaption As String = ""
    Private mWidth As Integer
    Private mAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
    Private mDataType As Enum_ColDataType = Enum_ColDataType.Text_Normal
    Private mApplyFor As Enum_ColApplyFor = Enum_ColApplyFor.List
    Private mFormat As String = ""
    Private mVisible As Boolean = True

    ''' <summary>Field name: the grid column's Name and the result-set column the list fills it from.</summary>
    Public Property ColName() As String
        Get
            Return mColName
        End Get
        Set(ByVal Value As String)
            mColName = Value
        End Set
    End Property

    Friend Property Caption() As String
        Get
            Return mCaption
        End Get
        Set(ByVal Value As String)
            mCaption = Value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return mWidth
        End Get
        Set(ByVal Value As Integer)
            mWidth = Value
        End Set
    End Property

    Friend Property Align() As TextAlignEnum
        Get
            Return mAlign
        End Get
        Set(ByVal Value As TextAlignEnum)
            mAlign = Value
        End Set
    End Property

    Friend Property DataType() As Enum_ColDataType
        Get
            Return mDataType
        End Get
        Set(ByVal Value As Enum_ColDataType)
            mDataType = Value
        End Set
    End Property

    Friend Property ApplyFor() As Enum_ColApplyFor
        Get
            Return mApplyFor
        End Get
        Set(ByVal Value As Enum_ColApplyFor)
            mApplyFor = Value
        End Set
    End Property

    ''' <summary>Display format as given by the definition ("" = the data type's format).</summary>
    Friend Property Format() As String
        Get
            Return mFormat
        End Get
        Set(ByVal Value As String)
            mFormat = Value
        End Set
    End Property

    ''' <summary>False for a column the list keeps but does not show (an export-only column).</summary>
    Friend Property Visible() As Boolean
        Get
            Return mVisible
        End Get
        Set(ByVal Value As Boolean)
            mVisible = Value
        End Set
    End Property

    ''' <summary>The format the column is shown with: its own, else the one of its data type.</summary>
    Friend ReadOnly Property DisplayFormat() As String
        Get
            If mFormat <> "" Then Return mFormat
            Select Case mDataType
                Case Enum_ColDataType.IntegerType
                    Return "0"
                Case Enum_ColDataType.DoubleType
                    Return "0.00"
                Case Enum_ColDataType.DateType
                    Return "yyyy-MM-dd"
                Case Enum_ColDataType.Text_DateTime
                    Return "yyyy-MM-dd HH:mm:ss"
                Case Else
                    Return ""
            End Select
        End Get
    End Property

    Friend ReadOnly Property IsNumber() As Boolean
        Get
            Return mDataType = Enum_ColDataType.IntegerType Or mDataType = Enum_ColDataType.DoubleType
        End Get
    End Property

    Friend Function Clone() As clsColumn
        Return CType(MemberwiseClone(), clsColumn)
    End Function
End Class

''' <summary>
''' The ordered columns of a list. A column's entry is its 1-based position; grid column i shows
''' entry i + 1.
''' </summary>
Public Class clsColumns
    Private mItems As New List(Of clsColumn)

    ''' <summary>
    ''' Adds a column at entry Index; the columns from that entry on move one place on. An Index
    ''' past the end appends. Without Align the grid's general alignment holds (numbers right,
    ''' text left). The last five arguments are given by no caller and are not used.
    ''' </summary>
    Public Sub Add(ByVal Index As Integer, ByVal ColName As String, ByVal Caption As String, ByVal Width As Integer, _
                   Optional ByVal Align As TextAlignEnum = TextAlignEnum.GeneralCenter, _
                   Optional ByVal DataType As Enum_ColDataType = Enum_ColDataType.Text_Normal, _
                   Optional ByVal ApplyFor As Enum_ColApplyFor = Enum_ColApplyFor.List, _
                   Optional ByVal Format As String = "", _
                   Optional ByVal Reserved1 As Boolean = False, Optional ByVal Reserved2 As String = "", _
                   Optional ByVal Reserved3 As Boolean = False, Optional ByVal Reserved4 As Boolean = False, _
                   Optional ByVal Reserved5 As String = "")
        Dim col As New clsColumn
        col.ColName = ColName
        col.Caption = Caption
        col.Width = Width
        col.Align = Align
        col.DataType = DataType
        col.ApplyFor = ApplyFor
        col.Format = If(Format, "")
        col.Visible = (ApplyFor = Enum_ColApplyFor.List)
        Insert(Index, col)
    End Sub

    Friend Sub Insert(ByVal Index As Integer, ByVal col As clsColumn)
        If Index < 1 Then Index = 1
        If Index > mItems.Count Then
            mItems.Add(col)
        Else
            mItems.Insert(Index - 1, col)
        End If
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return mItems.Count
        End Get
    End Property

    ''' <summary>The highest entry in use; the next column appended takes EntryCount + 1.</summary>
    Public ReadOnly Property EntryCount() As Integer
        Get
            Return mItems.Count
        End Get
    End Property

    ''' <summary>The column at a 1-based entry; Nothing outside 1..Count.</summary>
    Public Function ItemByEntry(ByVal Entry As Integer) As clsColumn
        If Entry < 1 Or Entry > mItems.Count Then Return Nothing
        Return mItems(Entry - 1)
    End Function

    ''' <summary>The column with this field name (case ignored); Nothing when there is none.</summary>
    Public Function ItemByName(ByVal Name As String) As clsColumn
        For Each col As clsColumn In mItems
            If String.Compare(col.ColName, Name, True) = 0 Then Return col
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Moves the column that was at entry OldEntry to entry NewEntry, the columns between moving
    ''' one place, as the grid does when the user drags a column (the forms pass the drop position
    ''' first: SetColEntry(e.Position + 1, e.Col + 1)). Entries out of range change nothing.
    ''' </summary>
    Public Sub SetColEntry(ByVal NewEntry As Integer, ByVal OldEntry As Integer)
        If OldEntry < 1 Or OldEntry > mItems.Count Or NewEntry < 1 Or NewEntry > mItems.Count Then Exit Sub
        Dim col As clsColumn = mItems(OldEntry - 1)
        mItems.RemoveAt(OldEntry - 1)
        mItems.Insert(NewEntry - 1, col)
    End Sub

    Friend Function Clone() As clsColumns
        Dim c As New clsColumns
        For Each col As clsColumn In mItems
            c.mItems.Add(col.Clone())
        Next
        Return c
    End Function
End Class
