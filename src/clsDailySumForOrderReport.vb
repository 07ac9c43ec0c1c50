' Defines the order daily call-charge summary report: its filter values and a grid of six fixed
' columns followed by one numeric column per calendar day. Filter values live in the base class's
' named property store. They are registered with defaults in New and accessed through typed
' properties. AddDayColumns appends the day columns after the fixed ones, so Columns must already
' exist when it runs. Only GetNewRecordListForm returns an object; the other factory overrides
' return Nothing.
Imports User.PSNote
Imports User
Imports ComFun
Imports ReportSetup
Imports ReportSetup.clsReportTool
Imports Order
''' <summary>
''' 订单日话费汇总表
''' </summary>
Public Class clsDailySumForOrderReport
    Inherits clsPSNoteEdit

    ''' <summary>
    ''' Adds one column per day from BeginDate to EndDate inclusive. The column number is EntryCount
    ''' + 1, read afresh on each pass, so after the six fixed columns a three-day range adds columns
    ''' 7, 8 and 9. Earlier day columns are kept, so calling it again appends another set. An
    ''' EndDate before BeginDate adds nothing.
    ''' </summary>
    Public Sub AddDayColumns(ByVal BeginDate As Date, ByVal EndDate As Date)
        Dim dDate As Date = BeginDate
        Dim iCol As Short

        ' The test compares whole Date values, time of day included, so a BeginDate later in the
        ' day than EndDate leaves the last day without a column.
        While dDate <= EndDate
            With Columns
                iCol = .EntryCount + 1
                ' The key carries the full yyyyMMdd day, so it stays distinct across months and
                ' years, while the caption shows only MM-dd.
                .Add(iCol, "Consume" & Format(dDate, "yyyyMMdd"), Format(dDate, "MM-dd"), 50, , Enum_ColDataType.DoubleType, , "0.00")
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
    Public Property CardID() As String
        Get
            Return MyBase.PropertyValue("CardID")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.CardID) Then Exit Property
            MyBase.PropertyValue("CardID") = Value
            Modified = True
        End Set
    End Property
    Public Property OrderID() As String
        Get
            Return MyBase.PropertyValue("OrderID")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.OrderID) Then Exit Property
            MyBase.PropertyValue("OrderID") = Value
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

    Public Property TelCode() As String
        Get
            Return MyBase.PropertyValue("TelCode")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.TelCode) Then Exit Property
            MyBase.PropertyValue("TelCode") = Value
            Modified = True
        End Set
    End Property

    Public Property CustomerName() As String
        Get
            Return MyBase.PropertyValue("CustomerName")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.CustomerName) Then Exit Property
            MyBase.PropertyValue("CustomerName") = Value
            Modified = True
        End Set
    End Property

    Public Property SalesName() As String
        Get
            Return MyBase.PropertyValue("SalesName")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.SalesName) Then Exit Property
            MyBase.PropertyValue("SalesName") = Value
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
#End Region

    Public ReadOnly Property Columns() As clsColumns
        Get
            Return mColumns
        End Get
    End Property

    ''' <summary>
    ''' Each property must be registered here before its typed accessor is used, since the accessors
    ''' look values up by name. Both dates default to today at midnight, so the closing
    ''' AddDayColumns call adds exactly one day column. The date setters never rebuild columns.
    ''' </summary>
    Public Sub New()
        AddProp("BusiNo", 0)
        AddProp("CardID", "")
        AddProp("OrderID", "")
        AddProp("BeginDate", Now.Date)
        AddProp("EndDate", Now.Date)

        AddProp("TelCode", "")
        AddProp("CustomerName", "")
        AddProp("SalesName", "")
        AddProp("TelSalesName", "")
        AddProp("SalesType", Enum_SalesType.TelSales)
        AddDayColumns(BeginDate, EndDate)
    End Sub

    ''' <summary>
    ''' Swaps in a new collection, which drops any day columns added before. The fixed columns are
    ''' numbered 1 to 6 by hand, which is why day columns start at 7.
    ''' </summary>
    Public Overrides Sub InitialColumns()
        mColumns = New clsColumns

        Title = "M_DailySumForOrderReport"

        ListFormCaption = "订单日话费汇总表"

        With Columns
            .Add(1, "TelSalesName", "约洽员", 100, , Enum_ColDataType.Text_Normal)
            .Add(2, "DocSalesName", "跟单员", 100, , Enum_ColDataType.Text_Normal)
            .Add(3, "SalesName", "业务员", 100, , Enum_ColDataType.Text_Normal)
            .Add(4, "OrderID", "订单号", 100, , Enum_ColDataType.Text_Normal)
            .Add(5, "CustomerName", "客户名称", 100, , Enum_ColDataType.Text_Normal)
            .Add(6, "TotalSum", "合计", 50, , Enum_ColDataType.DoubleType, , "0.00")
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
        Return New frmDailySumForOrderForm
    End Function

    Public Overrides Function GetNewNoteEditDlg() As IPSNoteDlg
        Return Nothing
    End Function


End Class
