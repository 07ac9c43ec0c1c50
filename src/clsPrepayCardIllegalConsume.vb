' Holds the filter values and grid layout for the prepaid card illegal consumption report. Values
' live in the base class's named property store. They are registered with defaults in New and
' accessed through typed properties. Unlike the call-charge reports, it has no per-day columns:
' InitialColumns defines a fixed list of five columns. Only GetNewRecordListForm returns an
' object; the other factory overrides return Nothing.
Option Explicit On 
Imports User.PSNote
Imports User
Imports ComFun
Imports ReportSetup
Imports ReportSetup.clsReportTool
Imports Order
Public Class clsPrepayCardIllegalConsume
    Inherits clsPSNoteEdit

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
    Public Property IsLimitDate() As Boolean
        Get
            Return MyBase.PropertyValue("IsLimitDate")
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(Me.IsLimitDate) Then Exit Property
            MyBase.PropertyValue("IsLimitDate") = Value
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
    Public Property IllegalType() As Enum_IllegalType
        Get
            Return MyBase.PropertyValue("IllegalType")
        End Get
        Set(ByVal Value As Enum_IllegalType)
            If Value.Equals(Me.IllegalType) Then Exit Property
            MyBase.PropertyValue("IllegalType") = Value
            Modified = True
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Registers every property by name before any accessor is used. IsLimitDate starts False, both
    ''' dates start at today's midnight, and IllegalType starts at CallerIsNotRegisted. No columns
    ''' are added here: this class defines no Columns property and builds its grid only in
    ''' InitialColumns.
    ''' </summary>
    Public Sub New()
        AddProp("BusiNo", 0)
        AddProp("CardID", "")
        AddProp("IsLimitDate", False)
        AddProp("BeginDate", Now.Date)
        AddProp("EndDate", Now.Date)

        AddProp("TelCode", "")
        AddProp("SalesName", "")
        AddProp("IllegalType", Enum_IllegalType.CallerIsNotRegisted)
    End Sub

    ''' <summary>
    ''' Replaces mColumns with a new collection, writing to the field directly rather than through a
    ''' property. The text columns are explicitly left-aligned, while the time column takes no
    ''' alignment argument.
    ''' </summary>
    Public Overrides Sub InitialColumns()
        mColumns = New clsColumns

        Title = "M_PrepayCardIllegalConsumeReport"

        ListFormCaption = "预付费卡非法消费统计分析表"

        With mColumns
            .Add(1, "SalesName", "业务员", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, Enum_ColDataType.Text_Normal)
            .Add(2, "CardID", "预付费卡号", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, Enum_ColDataType.Text_Normal)
            .Add(3, "TelCode", "主叫号码", 150, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, Enum_ColDataType.Text_Normal)
            ' Typed as a date-time with seconds shown. At width 200 it is the widest column,
            ' leaving room for the 19-character timestamp this format produces.
            .Add(4, "BeginTime", "开始消费时间", 200, , Enum_ColDataType.Text_DateTime, , "yyyy-MM-dd HH:mm:ss")
            .Add(5, "OrderID", "订单代码", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, Enum_ColDataType.Text_Normal)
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
        Return New frmPrepayCardIllegalConsumeForm
    End Function

    Public Overrides Function GetNewNoteEditDlg() As IPSNoteDlg
        Return Nothing
    End Function
End Class
