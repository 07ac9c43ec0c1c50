' Defines the data objects behind the prepaid card top-up screens: a schedule object and three
' list-edit classes built on clsPSNoteEdit. Every property stores its value through PropertyValue
' under its own name. The constructor registers that name and its default with AddProp, so the
' names used in AddProp and in the accessors must match exactly. clsPrepayCardSupplyEdit supplies
' the query, grid columns and delete command for stored top-up records, and owns a criteria object
' and a schedule object whose dirty flags it combines in WholeModified. The two to-supply classes
' create the same note and dialog types and return no query of their own; they differ only in list
' form, title and columns.
Option Strict On
Option Explicit On 

Imports System
Imports ComFun.ModuleCommonFunction
Imports ReportSetup
Imports User
Imports User.PSNote

''' <summary>
''' Holds a card number, a business number, a schedule date and a BeginDay–EndDay range; a new
''' instance covers the whole current month, starting at today's date.
''' </summary>
Public Class clsPrepaySchedule
    Inherits ComFun.clsPSObject

    Public Property PrepayCardNo() As String
        Get
            Return CStr(PropertyValue("PrepayCardNo"))
        End Get
        Set(ByVal Value As String)
            ' The empty Then branch is deliberate: assigning the value already held leaves
            ' Modified untouched, so only a real change marks the object dirty. Because Equals is
            ' called on Value, a string setter must not be given Nothing.
            If Value.Equals(PrepayCardNo) Then
            Else
                Me.PropertyValue("PrepayCardNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property BusiNo() As Integer
        Get
            ' CInt converts whatever the property store holds for this name; the constructor seeds
            ' it with 0.
            Return CInt(PropertyValue("BusiNo"))
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(BusiNo) Then
            Else
                Me.PropertyValue("BusiNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property ScheduleDate() As Date

        Get
            Return CDate(PropertyValue("ScheduleDate"))
        End Get
        Set(ByVal Value As Date)
            ' Date.Equals compares the full tick count, so the same day with a different time of
            ' day counts as a change and sets Modified.
            If Value.Equals(ScheduleDate) Then
            Else
                Me.PropertyValue("ScheduleDate") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property BeginDay() As Short
        Get
            ' The default registered for this property is the Integer literal 1; CShort converts
            ' it to Short on every read.
            Return CShort(PropertyValue("BeginDay"))
        End Get
        Set(ByVal Value As Short)
            If Value.Equals(BeginDay) Then
            Else
                Me.PropertyValue("BeginDay") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property EndDay() As Short
        Get
            ' The default comes from Date.DaysInMonth, an Integer, and is narrowed here; valid
            ' month lengths (28–31) always fit in Short.
            Return CShort(PropertyValue("EndDay"))
        End Get
        Set(ByVal Value As Short)
            If Value.Equals(EndDay) Then
            Else
                Me.PropertyValue("EndDay") = Value
                Modified = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Registers every property before any accessor can read it; the getters depend on these
    ''' entries existing.
    ''' </summary>
    Public Sub New()
        AddProp("BusiNo", 0)
        AddProp("PrepayCardNo", "")
        ' Now().Date drops the time part, so the default ScheduleDate is midnight of today. A
        ' later assignment from a value carrying a time will therefore differ and set Modified.
        AddProp("ScheduleDate", Now().Date)
        AddProp("BeginDay", 1)
        ' The month length is taken from the current year and month, so EndDay starts at, for
        ' example, 30 in a 30-day month or 29 in a leap-year February. BeginDay 1 to that value
        ' spans the whole month.
        AddProp("EndDay", Date.DaysInMonth(Now().Year, Now().Month))
    End Sub
End Class

''' <summary>
''' List and edit controller for stored top-up records: it builds the joined query and grid layout,
''' deletes a record through a stored procedure, and carries a criteria object and a schedule
''' object.
''' </summary>
Public Class clsPrepayCardSupplyEdit
    Inherits clsPSNoteEdit

    ''' <summary>
    ''' Returns True only when the delete command reports success; on failure it returns False and
    ''' writes no diary entry.
    ''' </summary>
    Public Overloads Overrides Function Delete(ByVal RecNo As Integer) As Boolean
        Dim mID As String
        Dim mCommand As String
        Dim Success As Boolean

        ' The record ID is read from a fresh note object before the delete runs, so the diary line
        ' can name the record that was removed.
        mID = Me.GetNewNote.GetRecIDFromNo(RecNo)
        ' RecNo is an Integer, so CStr yields only digits (and a minus sign if negative) as the
        ' single procedure argument.
        mCommand = "spcr_DeletecrPrepayCardSupply " & CStr(RecNo)

        If ExecuteCommand(mCommand, True) Then
            ' The diary module name matches the Title set in InitialColumns. The action is 删除
            ' (delete) and the result text is 成功 (success) followed by the record ID.
            Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, "M_PrepayCardSupply", "删除", "成功" & " 单据ID：" & mID)
            Success = True
        Else
            Success = False
        End If

        Return Success
    End Function

    ''' <summary>
    ''' Each call returns a new clsPrepayCardSupply; Delete also uses one of these just to translate
    ''' RecNo into a record ID.
    ''' </summary>
    Public Overloads Overrides Function GetNewNote() As User.PSNote.IPSNote
        Return New clsPrepayCardSupply
    End Function

    Public Overloads Overrides Function GetNewNoteEditDlg() As User.PSNote.IPSNoteDlg
        Return New frmPrepayCardSupply
    End Function

    ''' <summary>
    ''' No separate note-type object exists for this list, so Nothing is returned.
    ''' </summary>
    Public Overloads Overrides Function GetNewNoteType() As User.PSNote.IPSSimpleNote
        Return Nothing
    End Function

    Public Overloads Overrides Function GetNewRecordListForm() As User.PSNote.IPSRecordListForm
        Return New frmPrepayCardSupplyListForm
    End Function

    Public Overloads Overrides Function GetSelectString() As String
        Dim mCommand As String

        ' Left joins keep every top-up row even when its business type, handler employee or
        ' preparer user has no match; the joined columns are then null. The aliases give the two
        ' joined name tables distinct column names.
        mCommand = "Select " & _
                   "crPrepayCardSupply.*," & _
                   "pbBusiType.BusiID," & _
                   "pbBusiType.BusiName," & _
                   "Handler.EmpID as HandlerID," & _
                   "Handler.EmpName As HandlerName," & _
                   "Preparer.UserID As PreparerID " & _
                   "From crPrepayCardSupply " & _
                   "Left Join pbBusiType On crPrepayCardSupply.BusiNo = pbBusiType.BusiNo " & _
                   "Left Join pbEmployee As Handler On Handler.EmpNo = crPrepayCardSupply.HandlerNo " & _
                   "Left Join pbSysUsers As Preparer On Preparer.UserNo = crPrepayCardSupply.PreparerNo "

        ' Wrapping the query as derived table t makes the aliases (HandlerID, HandlerName,
        ' PreparerID) usable in a Where clause. The always-true "1 = 1" with its trailing space
        ' lets further conditions be appended as " And …" without checking whether a Where already
        ' exists.
        Return "Select * From (" & mCommand & ") as t Where 1 = 1 "
    End Function

    Public Overloads Overrides Function GetTypeNoFieldName() As String
        ' Names the column in the query output that holds the business type number; it comes from
        ' crPrepayCardSupply.*.
        Return "BusiNo"
    End Function

    ''' <summary>
    ''' Builds a new column collection on every call, replacing any earlier one.
    ''' </summary>
    Public Overloads Overrides Sub InitialColumns()
        mColumns = New ReportSetup.clsColumns
        With mColumns
            ' Title and ListFormCaption are set on Me, not on mColumns, even though they sit
            ' inside the With block. The caption reads "prepaid card top-up management".
            Me.Title = "M_PrepayCardSupply"
            Me.ListFormCaption = "预付费卡充值管理"

            ' Each column key must equal a column name produced by GetSelectString. SupplyID and
            ' SupplyDate come from crPrepayCardSupply.*, while BusiID, BusiName, HandlerName and
            ' PreparerID come from the joins and aliases.
            .Add(1, "SupplyID", "充值记录编号", 100, , , , , , , , , )
            .Add(2, "SupplyDate", "充值日期", 100, , ReportSetup.Enum_ColDataType.DateType, , , , , , , )

            .Add(3, "BusiID", "业务代码", 100, , , , , , , , , )
            .Add(4, "BusiName", "业务名称", 100, , , , , , , , , )
            .Add(5, "PrepayCardNo", "预付费卡号", 100, , , , , , , , , )
            ' The money columns share one layout: right-aligned, Double type and format "0.00", so
            ' 12.5 displays as 12.50.
            .Add(6, "EndAmount", "余额", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(7, "ToSupplyAmount", "待充金额", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(8, "SupplyAmount", "实充金额", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(9, "HandlerName", "充值人", 100, , , , , , , , , )
            .Add(10, "Remark", "备注", 100, , , , , , , , , )
            .Add(11, "PreparerID", "编制", 100, , , , , , , , , )
        End With
    End Sub

    ''' <summary>
    ''' These scalar properties follow the same pattern as the schedule class: store the value by
    ''' name and set Modified only on change.
    ''' </summary>
    Public Property BusiNo() As Integer
        Get
            Return CInt(PropertyValue("BusiNo"))
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(BusiNo) Then
            Else
                Me.PropertyValue("BusiNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property TelCode() As String
        Get
            Return CStr(PropertyValue("TelCode"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(TelCode) Then
            Else
                Me.PropertyValue("TelCode") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property OrderID() As String
        Get
            Return CStr(PropertyValue("OrderID"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(OrderID) Then
            Else
                Me.PropertyValue("OrderID") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property CustomerName() As String
        Get
            Return CStr(PropertyValue("CustomerName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(CustomerName) Then
            Else
                Me.PropertyValue("CustomerName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property SalesName() As String
        Get
            Return CStr(PropertyValue("SalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(SalesName) Then
            Else
                Me.PropertyValue("SalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property DocSalesName() As String
        Get
            Return CStr(PropertyValue("DocSalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(DocSalesName) Then
            Else
                Me.PropertyValue("DocSalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property TelSalesName() As String
        Get
            Return CStr(PropertyValue("TelSalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(TelSalesName) Then
            Else
                Me.PropertyValue("TelSalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the scalar properties, this setter neither compares nor sets Modified; replacing the
    ''' object is not recorded, and its own Modified flag is read through WholeModified instead.
    ''' </summary>
    Public Property ToSupplyCriteria() As clsToSupplyCriteria
        Get
            Return CType(PropertyValue("ToSupplyCriteria"), clsToSupplyCriteria)
        End Get
        Set(ByVal Value As clsToSupplyCriteria)
            Me.PropertyValue("ToSupplyCriteria") = Value
        End Set
    End Property

    Public Property PrepaySchedule() As clsPrepaySchedule
        Get
            Return CType(PropertyValue("PrepaySchedule"), clsPrepaySchedule)
        End Get
        Set(ByVal Value As clsPrepaySchedule)
            Me.PropertyValue("PrepaySchedule") = Value
        End Set
    End Property

    ''' <summary>
    ''' Reports the whole object as dirty when this object or either child object is modified.
    ''' </summary>
    Public Overrides Property WholeModified() As Boolean
        Get
            ' Or (not OrElse) evaluates all three operands, so both child objects must be
            ' non-Nothing or the read throws.
            Return Me.Modified Or ToSupplyCriteria.Modified Or PrepaySchedule.Modified
        End Get
        Set(ByVal Value As Boolean)
            ' Setting False clears the flag on this object and on both children together, which is
            ' how a save or reset marks everything clean in one step.
            Me.Modified = Value
            ToSupplyCriteria.Modified = Value
            PrepaySchedule.Modified = Value
        End Set
    End Property

    ''' <summary>
    ''' Both child objects are created here, so WholeModified works on a new instance without
    ''' further setup.
    ''' </summary>
    Public Sub New()
        AddProp("BusiNo", 0)
        AddProp("TelCode", "")
        AddProp("OrderID", "")
        AddProp("CustomerName", "")
        AddProp("SalesName", "")
        AddProp("DocSalesName", "")
        AddProp("TelSalesName", "")
        AddProp("ToSupplyCriteria", New clsToSupplyCriteria)
        AddProp("PrepaySchedule", New clsPrepaySchedule)
    End Sub
End Class


''' <summary>
''' Controller for the "to-supply prepaid card calculation" list. It creates the same note and
''' dialog types as the top-up list but uses its own list form and columns.
''' </summary>
Public Class clsPrepayCardToSupplyEdit
    Inherits clsPSNoteEdit

    Public Overloads Overrides Function GetNewNote() As IPSNote
        Return New clsPrepayCardSupply
    End Function

    Public Overloads Overrides Function GetNewNoteEditDlg() As IPSNoteDlg
        Return New frmPrepayCardSupply
    End Function

    Public Overloads Overrides Function GetNewNoteType() As IPSSimpleNote
        Return Nothing
    End Function

    Public Overloads Overrides Function GetNewRecordListForm() As IPSRecordListForm
        Return New frmPrepayCardToSupplyListForm
    End Function

    ''' <summary>
    ''' Returns no query text. The field name below is also Nothing, so this class supplies no SQL
    ''' to the base class for building its list.
    ''' </summary>
    Public Overloads Overrides Function GetSelectString() As String
        Return Nothing
    End Function

    Public Overloads Overrides Function GetTypeNoFieldName() As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Twenty columns: calculation figures first, then order and customer details. Each key must
    ''' match a column name in whatever rows the list form loads.
    ''' </summary>
    Public Overloads Overrides Sub InitialColumns()
        mColumns = New ReportSetup.clsColumns
        With mColumns
            Me.Title = "M_PrepayCardToSupply"
            Me.ListFormCaption = "待充值预付费卡计算表"

            .Add(1, "BusiID", "业务代码", 100, , , , , , , , , )
            .Add(2, "BusiName", "业务名称", 100, , , , , , , , , )
            .Add(3, "CardID", "预付费卡号", 100, , , , , , , , , )
            .Add(4, "BeginAvgAmount", "上月平均话费", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(5, "BeginConsumeDays", "上月使用天数", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.IntegerType, , "0", , , , , )
            .Add(6, "ConsumeDays", "本月使用天数", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.IntegerType, , "0", , , , , )
            .Add(7, "MonthAvgAmount", "本月平均话费", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(8, "EndAmount", "当前帐期话费余额", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(9, "ToSupplyAmount", "待充金额", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            ' Card-count columns for 200- and 50-denomination cards, integer type with format "0".
            .Add(10, "Card200", "200元卡张数", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.IntegerType, , "0", , , , , )
            .Add(11, "Card50", "50元卡张数", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.IntegerType, , "0", , , , , )
            .Add(12, "CustomerValue", "客户价值", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )

            .Add(13, "OrderID", "订单代码", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, , , , , , , , )
            .Add(14, "OrderDate", "订单日期", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, , , , , , , , )
            .Add(15, "CustomerID", "客户代码", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, , , , , , , , )
            .Add(16, "CustomerName", "客户名称", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, , , , , , , , )
            .Add(17, "TelSalesName", "约恰员", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, , , , , , , , )
            .Add(18, "DocSalesName", "跟单员", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, , , , , , , , )
            .Add(19, "SalesName", "业务员", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, , , , , , , , )
            ' The seventh optional argument is Enum_ColApplyFor.Export, which sets TelCodes apart
            ' from the other columns; the other nineteen leave it empty.
            .Add(20, "TelCodes", "主叫电话", 100, C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, , ReportSetup.Enum_ColApplyFor.Export, , , , , , )
        End With
    End Sub

    ''' <summary>
    ''' Same compare-then-mark pattern as the other scalar properties; CardID has no counterpart in
    ''' clsPrepayCardSupplyEdit.
    ''' </summary>
    Public Property CardID() As String
        Get
            Return CStr(PropertyValue("CardID"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(CardID) Then
            Else
                Me.PropertyValue("CardID") = Value
                Modified = True
            End If
        End Set
    End Property
    Public Property BusiNo() As Integer
        Get
            Return CInt(PropertyValue("BusiNo"))
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(BusiNo) Then
            Else
                Me.PropertyValue("BusiNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property TelCode() As String
        Get
            Return CStr(PropertyValue("TelCode"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(TelCode) Then
            Else
                Me.PropertyValue("TelCode") = Value
                Modified = True
            End If
        End Set
    End Property
    Public Property OrderID() As String
        Get
            Return CStr(PropertyValue("OrderID"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(OrderID) Then
            Else
                Me.PropertyValue("OrderID") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property CustomerName() As String
        Get
            Return CStr(PropertyValue("CustomerName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(CustomerName) Then
            Else
                Me.PropertyValue("CustomerName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property SalesName() As String
        Get
            Return CStr(PropertyValue("SalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(SalesName) Then
            Else
                Me.PropertyValue("SalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property DocSalesName() As String
        Get
            Return CStr(PropertyValue("DocSalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(DocSalesName) Then
            Else
                Me.PropertyValue("DocSalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property TelSalesName() As String
        Get
            Return CStr(PropertyValue("TelSalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(TelSalesName) Then
            Else
                Me.PropertyValue("TelSalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Registered with a default of 3 in the constructor and read back with CInt.
    ''' </summary>
    Public Property SupplyForDays() As Integer
        Get
            Return CInt(PropertyValue("SupplyForDays"))
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(SupplyForDays) Then
            Else
                Me.PropertyValue("SupplyForDays") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property IsLimitToSupplyAmount() As Boolean
        Get
            Return CBool(PropertyValue("IsLimitToSupplyAmount"))
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(IsLimitToSupplyAmount) Then
            Else
                Me.PropertyValue("IsLimitToSupplyAmount") = Value
                Modified = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' The lower and upper bounds are Single; equality in the setter is exact, so any different
    ''' float value sets Modified.
    ''' </summary>
    Public Property ToSupplyLower() As Single
        Get
            Return CSng(PropertyValue("ToSupplyLower"))
        End Get
        Set(ByVal Value As Single)
            If Value.Equals(ToSupplyLower) Then
            Else
                Me.PropertyValue("ToSupplyLower") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property ToSupplyUpper() As Single
        Get
            Return CSng(PropertyValue("ToSupplyUpper"))
        End Get
        Set(ByVal Value As Single)
            If Value.Equals(ToSupplyUpper) Then
            Else
                Me.PropertyValue("ToSupplyUpper") = Value
                Modified = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Defaults: empty strings for the text properties, 0 for BusiNo, 3 for SupplyForDays, the
    ''' limit switch off, and both bounds 0.
    ''' </summary>
    Public Sub New()
        AddProp("BusiNo", 0)
        AddProp("TelCode", "")
        AddProp("OrderID", "")
        AddProp("CustomerName", "")
        AddProp("SalesName", "")
        AddProp("DocSalesName", "")
        AddProp("TelSalesName", "")
        AddProp("CardID", "")
        AddProp("SupplyForDays", 3)
        AddProp("IsLimitToSupplyAmount", False)
        ' The F suffix makes the defaults Single literals, the same type the CSng getters return.
        AddProp("ToSupplyLower", 0.0F)
        AddProp("ToSupplyUpper", 0.0F)
    End Sub
End Class
''' <summary>
''' Second variant of the to-supply list: same note, dialog and properties as
''' clsPrepayCardToSupplyEdit, but a different list form and title and a shorter column set.
''' </summary>
Public Class clsPrepayCardToSupplyEdit2
    Inherits clsPSNoteEdit

    Public Overloads Overrides Function GetNewNote() As IPSNote
        Return New clsPrepayCardSupply
    End Function

    Public Overloads Overrides Function GetNewNoteEditDlg() As IPSNoteDlg
        Return New frmPrepayCardSupply
    End Function

    Public Overloads Overrides Function GetNewNoteType() As IPSSimpleNote
        Return Nothing
    End Function

    Public Overloads Overrides Function GetNewRecordListForm() As IPSRecordListForm
        ' The only factory method that differs from the first variant; it returns the second list
        ' form.
        Return New frmPrepayCardToSupplyListForm2
    End Function

    Public Overloads Overrides Function GetSelectString() As String
        Return Nothing
    End Function

    Public Overloads Overrides Function GetTypeNoFieldName() As String
        Return Nothing
    End Function

    Public Overloads Overrides Sub InitialColumns()
        mColumns = New ReportSetup.clsColumns
        With mColumns
            Me.Title = "M_PrepayCardToSupply2"
            Me.ListFormCaption = "待充值预付费卡计算表2"

            .Add(1, "BusiID", "业务代码", 100, , , , , , , , , )
            .Add(2, "BusiName", "业务名称", 100, , , , , , , , , )
            .Add(3, "CardID", "预付费卡号", 100, , , , , , , , , )
            .Add(4, "BeginAvgAmount", "上月平均话费", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(5, "BeginConsumeDays", "上月使用天数", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.IntegerType, , "0", , , , , )
            .Add(6, "ConsumeDays", "本月使用天数", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.IntegerType, , "0", , , , , )
            .Add(7, "MonthAvgAmount", "本月平均话费", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(8, "EndAmount", "当前帐期话费余额", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            .Add(9, "ToSupplyAmount", "待充金额", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.DoubleType, , "0.00", , , , , )
            ' This layout has ten columns and ends at the to-supply amount plus a single count
            ' column for 250-denomination cards. It has none of the order or customer columns of
            ' the first variant.
            .Add(10, "Card250", "250元卡张数", 100, C1.Win.C1FlexGrid.TextAlignEnum.RightCenter, ReportSetup.Enum_ColDataType.IntegerType, , "0", , , , , )

        End With
    End Sub

    Public Property CardID() As String
        Get
            Return CStr(PropertyValue("CardID"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(CardID) Then
            Else
                Me.PropertyValue("CardID") = Value
                Modified = True
            End If
        End Set
    End Property
    Public Property BusiNo() As Integer
        Get
            Return CInt(PropertyValue("BusiNo"))
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(BusiNo) Then
            Else
                Me.PropertyValue("BusiNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property TelCode() As String
        Get
            Return CStr(PropertyValue("TelCode"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(TelCode) Then
            Else
                Me.PropertyValue("TelCode") = Value
                Modified = True
            End If
        End Set
    End Property
    Public Property OrderID() As String
        Get
            Return CStr(PropertyValue("OrderID"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(OrderID) Then
            Else
                Me.PropertyValue("OrderID") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property CustomerName() As String
        Get
            Return CStr(PropertyValue("CustomerName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(CustomerName) Then
            Else
                Me.PropertyValue("CustomerName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property SalesName() As String
        Get
            Return CStr(PropertyValue("SalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(SalesName) Then
            Else
                Me.PropertyValue("SalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property DocSalesName() As String
        Get
            Return CStr(PropertyValue("DocSalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(DocSalesName) Then
            Else
                Me.PropertyValue("DocSalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property TelSalesName() As String
        Get
            Return CStr(PropertyValue("TelSalesName"))
        End Get
        Set(ByVal Value As String)
            If Value.Equals(TelSalesName) Then
            Else
                Me.PropertyValue("TelSalesName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property SupplyForDays() As Integer
        Get
            Return CInt(PropertyValue("SupplyForDays"))
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(SupplyForDays) Then
            Else
                Me.PropertyValue("SupplyForDays") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property IsLimitToSupplyAmount() As Boolean
        Get
            Return CBool(PropertyValue("IsLimitToSupplyAmount"))
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(IsLimitToSupplyAmount) Then
            Else
                Me.PropertyValue("IsLimitToSupplyAmount") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property ToSupplyLower() As Single
        Get
            Return CSng(PropertyValue("ToSupplyLower"))
        End Get
        Set(ByVal Value As Single)
            If Value.Equals(ToSupplyLower) Then
            Else
                Me.PropertyValue("ToSupplyLower") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property ToSupplyUpper() As Single
        Get
            Return CSng(PropertyValue("ToSupplyUpper"))
        End Get
        Set(ByVal Value As Single)
            If Value.Equals(ToSupplyUpper) Then
            Else
                Me.PropertyValue("ToSupplyUpper") = Value
                Modified = True
            End If
        End Set
    End Property


    ''' <summary>
    ''' Same defaults as the first variant, including SupplyForDays 3 and both bounds 0.
    ''' </summary>
    Public Sub New()
        AddProp("BusiNo", 0)
        AddProp("TelCode", "")
        AddProp("OrderID", "")
        AddProp("CustomerName", "")
        AddProp("SalesName", "")
        AddProp("DocSalesName", "")
        AddProp("TelSalesName", "")
        AddProp("CardID", "")
        AddProp("SupplyForDays", 3)
        AddProp("IsLimitToSupplyAmount", False)
        AddProp("ToSupplyLower", 0.0F)
        AddProp("ToSupplyUpper", 0.0F)
    End Sub
End Class
