Imports C1.Win.C1FlexGrid

''' <summary>How the list is laid out on its grid: the displayed columns, fixed, frozen and merged parts.</summary>
Public Class clsFlexFormat
    Private mFrozenRows As Integer
    Private mFrozenCols As Integer
    Private mFixedRows As Integer = 1
    Private mFixedCols As Integer
    Private mMergeCells As AllowMergingEnum = AllowMergingEnum.None
    Private mMergeStartCol As Integer
    Private mMergeEndCol As Integer
    Private mMergeStartFixedRow As Integer
    Private mMergeEndFixedRow As Integer
    Friend mDisplayColumns As New clsColumns

    Public Property FrozenRows() As Integer
        Get
            Return mFrozenRows
        End Get
        Set(ByVal Value As Integer)
            mFrozenRows = Value
        End Set
    End Property

    Public Property FrozenCols() As Integer
        Get
            Return mFrozenCols
        End Get
        Set(ByVal Value As Integer)
            mFrozenCols = Value
        End Set
    End Property

    Public Property FixedRows() As Integer
        Get
            Return mFixedRows
        End Get
        Set(ByVal Value As Integer)
            mFixedRows = Value
        End Set
    End Property

    Public Property FixedCols() As Integer
        Get
            Return mFixedCols
        End Get
        Set(ByVal Value As Integer)
            mFixedCols = Value
        End Set
    End Property

    Public Property MergeCells() As AllowMergingEnum
        Get
            Return mMergeCells
        End Get
        Set(ByVal Value As AllowMergingEnum)
            mMergeCells = Value
        End Set
    End Property

    ''' <summary>First displayed column (0-based) whose cells may merge.</summary>
    Public Property MergeStartCol() As Integer
        Get
            Return mMergeStartCol
        End Get
        Set(ByVal Value As Integer)
            mMergeStartCol = Value
        End Set
    End Property

    ''' <summary>Last displayed column whose cells may merge (the forms give the column count: up to the last one).</summary>
    Public Property MergeEndCol() As Integer
        Get
            Return mMergeEndCol
        End Get
        Set(ByVal Value As Integer)
            mMergeEndCol = Value
        End Set
    End Property

    Public Property MergeStartFixedRow() As Integer
        Get
            Return mMergeStartFixedRow
        End Get
        Set(ByVal Value As Integer)
            mMergeStartFixedRow = Value
        End Set
    End Property

    Public Property MergeEndFixedRow() As Integer
        Get
            Return mMergeEndFixedRow
        End Get
        Set(ByVal Value As Integer)
            mMergeEndFixedRow = Value
        End Set
    End Property

    ''' <summary>The columns the list shows, in their order on the grid.</summary>
    Public ReadOnly Property DisplayColumns() As clsColumns
        Get
            Return mDisplayColumns
        End Get
    End Property
End Class

''' <summary>How a list is printed: the grid layout, title, header and footer texts, paper and margins.</summary>
Public Class clsPageSetup
    Private mFlexFormat As New clsFlexFormat
    Private mTitle As String = "#T"
    Private mHeader As String = "#CN"
    Private mFooter As String = "打印人：#R    打印日期：#D    第#P页 共#N页"
    Private mLandscape As Boolean
    Private mMargins As New System.Drawing.Printing.Margins(50, 50, 50, 50)
    Private mInsertSymbols As New List(Of String())

    Public Property FlexFormat() As clsFlexFormat
        Get
            Return mFlexFormat
        End Get
        Set(ByVal Value As clsFlexFormat)
            mFlexFormat = Value
        End Set
    End Property

    ''' <summary>Title printed large above the list on every page; may hold symbols.</summary>
    Friend Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    Friend Property Header() As String
        Get
            Return mHeader
        End Get
        Set(ByVal Value As String)
            mHeader = Value
        End Set
    End Property

    Friend Property Footer() As String
        Get
            Return mFooter
        End Get
        Set(ByVal Value As String)
            mFooter = Value
        End Set
    End Property

    Friend Property Landscape() As Boolean
        Get
            Return mLandscape
        End Get
        Set(ByVal Value As Boolean)
            mLandscape = Value
        End Set
    End Property

    ''' <summary>Page margins in hundredths of an inch.</summary>
    Friend Property Margins() As System.Drawing.Printing.Margins
        Get
            Return mMargins
        End Get
        Set(ByVal Value As System.Drawing.Printing.Margins)
            mMargins = Value
        End Set
    End Property

    ''' <summary>The symbols the page setup offers for insertion into the texts: {symbol, meaning}.</summary>
    Friend ReadOnly Property InsertSymbols() As List(Of String())
        Get
            Return mInsertSymbols
        End Get
    End Property

    ''' <summary>
    ''' Registers the symbols a title, header or footer may hold. The form's TranslateSymbol handler
    ''' gives #CN, #T and #R; the printing itself gives the date and page numbers.
    ''' </summary>
    Public Sub InitialInsertSymbols()
        mInsertSymbols.Clear()
        mInsertSymbols.Add(New String() {"#CN", "单位名称"})
        mInsertSymbols.Add(New String() {"#T", "报表标题"})
        mInsertSymbols.Add(New String() {"#R", "打印人"})
        mInsertSymbols.Add(New String() {"#D", "打印日期"})
        mInsertSymbols.Add(New String() {"#P", "页码"})
        mInsertSymbols.Add(New String() {"#N", "总页数"})
    End Sub
End Class

''' <summary>A list's report: its page setup and, through it, its grid layout and displayed columns.</summary>
Public Class clsReport
    Private mPageSetup As New clsPageSetup

    Public ReadOnly Property PageSetup() As clsPageSetup
        Get
            Return mPageSetup
        End Get
    End Property

    ''' <summary>The grid layout; the same object as PageSetup.FlexFormat, so a new one put there resets it.</summary>
    Public ReadOnly Property FlexFormat() As clsFlexFormat
        Get
            Return mPageSetup.FlexFormat
        End Get
    End Property

    Public ReadOnly Property DispColumns() As clsColumns
        Get
            Return mPageSetup.FlexFormat.DisplayColumns
        End Get
    End Property
End Class
