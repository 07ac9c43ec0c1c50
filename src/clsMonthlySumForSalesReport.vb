' Defines the sales staff daily call-charge summary report: its filter values and a grid of six
' fixed columns followed by three numeric columns per calendar day, keyed NewConsume, OldConsume
' and Consume. Filter values live in the base class's named property store. They are registered
' with defaults in New and accessed through typed properties. AddDayColumns appends the day
' columns after the fixed ones and needs Columns to exist when it runs. Only GetNewRecordListForm
' returns an object.
Imports User.PSNote
Imports User
Imports ComFun
Imports ReportSetup
Imports ReportSetup.clsReportTool
Imports Order
Public Class clsMonthlySumForSalesReport
    Inherits clsPSNoteEdit

    ''' <summary>
    ''' Adds three columns per day from BeginDate to EndDate inclusive, in the order NewConsume,
    ''' OldConsume, Consume. iCol is EntryCount + 1 at the start of each pass, and the other two
    ''' columns take iCol + 1 and iCol + 2. After the six fixed columns, day one therefore gets 7, 8
    ''' and 9, and day two gets 10, 11 and 12. An EndDate before BeginDate adds nothing, and a
    ''' repeat call appends another set.
    ''' </summary>
    Public Sub AddDayColumns(ByVal BeginDate As Date, ByVal EndDate As Date)
        Dim dDate As Date = BeginDate
        Dim iCol As Short

        ' Whole Date values are compared, time of day included, so a BeginDate later in the day
        ' than EndDate skips the last day entirely.
        While dDate <= EndDate
            With Columns
                iCol = .EntryCount + 1
                ' Keys carry the yyyyMMdd day so they stay distinct across months. The new and old
                ' captions put a literal character before MM-dd, which Format passes through
                ' unchanged, and this sets them apart from the plain combined caption.
                .Add(iCol, "NewConsume" & Format(dDate, "yyyyMMdd"), Format(dDate, "新MM-dd"), 60, , Enum_ColDataType.DoubleType, , "0.00")
                .Add(iCol + 1, "OldConsume" & Format(dDate, "yyyyMMdd"), Format(dDate, "旧MM-dd"), 60, , Enum_ColDataType.DoubleType, , "0.00")
                .Add(iCol + 2, "Consume" & Format(dDate, "yyyyMMdd"), Format(dDate, "MM-dd"), 60, , Enum_ColDataType.DoubleType, , "0.00")
            End With
            dDate = dDate.AddDays(1)
        End While
    End Sub

#Region "Property"
    Public Property BusiNo() As Integer
        Get
            Return MyBase.PropertyValue("BusiNo")
        End Get
        Set(ByVal Value As Integer)
            ' An equal assignment returns early, so Modified is raised only by a real change;
            ' every setter here follows this pattern.
            If Value.Equals(Me.BusiNo) Then Exit Property
            MyBase.PropertyValue("BusiNo") = Value
            Modified = True
        End Set
    End Property

    Public Property PeriodYear() As Integer
        Get
            Return MyBase.PropertyValue("PeriodYear")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.PeriodYear) Then Exit Property
            MyBase.PropertyValue("PeriodYear") = Value
            Modified = True
        End Set
    End Property

    Public Property PeriodNo() As Integer
        Get
            Return MyBase.PropertyValue("PeriodNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.PeriodNo) Then Exit Property
            MyBase.PropertyValue("PeriodNo") = Value
            Modified = True
        End Set
    End Property

    Public Property BeginDate() As Date
        Get
            Return MyBase.PropertyValue("BeginDate")
        End Get
        Set(ByVal Value As Date)
            If Value.Equals(Me.BeginDate) Then Exit Property
            MyBase.PropertyValue("BeginDate") = Value
            Modified = True
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return MyBase.PropertyValue("EndDate")
        End Get
        Set(ByVal Value As Date)
            If Value.Equals(Me.EndDate) Then Exit Property
            MyBase.PropertyValue("EndDate") = Value
            Modified = True
        End Set
    End Property
    Public Property IsLimitOrderDate() As Boolean
        Get
            Return MyBase.PropertyValue("IsLimitOrderDate")
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(Me.IsLimitOrderDate) Then Exit Property
            MyBase.PropertyValue("IsLimitOrderDate") = Value
            Modified = True
        End Set
    End Property
    Public Property OrderBeginDate() As Date
        Get
            Return MyBase.PropertyValue("OrderBeginDate")
        End Get
        Set(ByVal Value As Date)
            If Value.Equals(Me.OrderBeginDate) Then Exit Property
            MyBase.PropertyValue("OrderBeginDate") = Value
            Modified = True
        End Set
    End Property
    Public Property OrderEndDate() As Date
        Get
            Return MyBase.PropertyValue("OrderEndDate")
        End Get
        Set(ByVal Value As Date)
            If Value.Equals(Me.OrderEndDate) Then Exit Property
            MyBase.PropertyValue("OrderEndDate") = Value
            Modified = True
        End Set
    End Property

    Public Property SalesType() As Enum_SalesType
        Get
            Return MyBase.PropertyValue("SalesType")
        End Get
        Set(ByVal Value As Enum_SalesType)
            If Value.Equals(Me.SalesType) Then Exit Property
            MyBase.PropertyValue("SalesType") = Value
            Modified = True
        End Set
    End Property
    Public Property TelSalesName() As String
        Get
            Return MyBase.PropertyValue("TelSalesName")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.TelSalesName) Then Exit Property
            MyBase.PropertyValue("TelSalesName") = Value
            Modified = True
        End Set
    End Property
#End Region

    Public ReadOnly Property Columns() As clsColumns
        Get
            Return mColumns
        End Get
    End Property

    ''' <summary>
    ''' Registers every property by name before its accessor can be used. PeriodYear defaults to the
    ''' current year and PeriodNo to 0. BeginDate, EndDate and both order dates default to today at
    ''' midnight, so the closing AddDayColumns call covers one day, which means three columns. Later
    ''' date changes do not rebuild the columns.
    ''' </summary>
    Public Sub New()
        AddProp("BusiNo", 0)
        AddProp("PeriodYear", Now.Year)
        AddProp("PeriodNo", 0)
        AddProp("BeginDate", Now.Date)
        AddProp("EndDate", Now.Date)
        AddProp("IsLimitOrderDate", False)
        AddProp("OrderBeginDate", Now.Date)
        AddProp("OrderEndDate", Now.Date)

        AddProp("SalesType", Enum_SalesType.TelSales)

        AddProp("TelSalesName", "")

        AddDayColumns(BeginDate, EndDate)
    End Sub

    ''' <summary>
    ''' Swaps in a new collection, which drops any earlier day columns. The six fixed columns are
    ''' numbered by hand, so day columns start at 7. The three totals are right-aligned at width 80,
    ''' while the day columns use the default alignment at width 60.
    ''' </summary>
    Public Overrides Sub InitialColumns()
        mColumns = New clsColumns

        Title = "M_MonthlySumForTelSalesReport"

        ListFormCaption = "营销员日话费汇总表"

        With Columns
            .Add(1, "SalesID", "营销员代码", 100, , Enum_ColDataType.Text_Normal)
            .Add(2, "SalesName", "营销员名称", 100, , Enum_ColDataType.Text_Normal)
            .Add(3, "SalesType", "营销员角色", 100, , Enum_ColDataType.Text_Normal)

            .Add(4, "NewTotalSum", "新本期合计", 80, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, Enum_ColDataType.DoubleType, , "0.00")
            .Add(5, "OldTotalSum", "旧本期合计", 80, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, Enum_ColDataType.DoubleType, , "0.00")
            .Add(6, "TotalSum", "本期合计", 80, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, Enum_ColDataType.DoubleType, , "0.00")
        End With
    End Sub

    ''' <summary>
    ''' This report has no select string, type field, note objects or edit dialog, so these
    ''' overrides return Nothing.
    ''' </summary>
    Public Overrides Function GetSelectString() As String
        Return Nothing
    End Function

    Public Overrides Function GetTypeNoFieldName() As String
        Return Nothing
    End Function

    Public Overrides Function GetNewNote() As IPSNote
        Return Nothing
    End Function

    Public Overrides Function GetNewNoteType() As IPSSimpleNote
        Return Nothing
    End Function

    ''' <summary>
    ''' The one factory that yields an object: a new list form instance on every call.
    ''' </summary>
    Public Overrides Function GetNewRecordListForm() As IPSRecordListForm
        Return New frmMonthlySumForSalesForm
    End Function

    Public Overrides Function GetNewNoteEditDlg() As IPSNoteDlg
        Return Nothing
    End Function


End Class
