Imports ComFun.ModuleCommonFunction
Imports C1.Win.C1FlexGrid

''' <summary>
''' The daily charge reports per order (订单日话费汇总表) and per card (预付费卡日话费清单分析表), each opened
''' from its entry class as the menu opens it and refreshed for 2026-12-01 to 2026-12-03 on a new database:
''' cards C001, C002, C004 of business 1 and C003 of business 2 in orders O001-O004; bills in fen, one of them on a
''' phone that no order registers, two outside the range; ledger consumption for the same days.
''' </summary>
Public Class DailyReportTests
    Inherits TestDatabase

    Public Sub New()
        Assert.True(User.ModulePublic.SignIn("admin"))
        Exec("Insert Into crPrepayCard(CardNo, CardID, IsUsed, BusiNo) Values(1,'C001',1,1),(2,'C002',1,1),(3,'C003',1,2),(4,'C004',1,1)")
        Exec("Insert Into crOrder(OrderNo, OrderID, OrderDate, CustomerName, BusiNo, SalesNo, DocSalesNo, TelSalesNo) Values" &
             "(1,'O001','2026-11-01 00:00:00','甲',1,3,2,1),(2,'O002','2026-11-02 00:00:00','乙',1,3,2,1)," &
             "(3,'O003','2026-11-03 00:00:00','丙',1,3,2,4),(4,'O004','2026-11-04 00:00:00','丁',2,3,2,1)")
        Exec("Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values" &
             "(1,1,'81000001',1,'C001'),(1,2,'81000002',1,'C001'),(2,1,'82000001',2,'C002'),(3,1,'83000001',4,'C004'),(4,1,'84000001',3,'C003')")
        Exec("Insert Into crBillDetailNew(CardNo, TelCode, EndTime, PaidIn) Values" &
             "(1,'81000001','2026-12-01 10:00:00',150),(1,'81000001','2026-12-01 23:30:00',250),(1,'81000001','2026-12-02 08:05:00',100)," &
             "(1,'81000002','2026-12-02 11:10:00',300),(1,'81000002','2026-12-03 12:01:00',45),(1,'89999999','2026-12-01 13:07:00',700)," &
             "(2,'82000001','2026-12-01 14:20:00',1000),(2,'82000001','2026-12-03 15:30:00',999),(2,'82000001','2026-12-04 00:10:00',500)," &
             "(2,'82000001','2026-11-30 23:59:59',800),(4,'83000001','2026-12-02 16:03:00',200),(3,'84000001','2026-12-02 17:03:00',600)")
        Exec("Insert Into crDailyExpenditure([Year], [Month], CardNo, BusiNo, Consume1, Consume2, Consume3) Values" &
             "(2026,12,1,1,11.5,4.25,0.45),(2026,12,2,1,10,Null,9.99),(2026,12,4,1,Null,2,Null),(2026,12,3,2,1,6,1)")
        CollectMessageBoxes()
    End Sub

    ''' <summary>Opens the entry class's list as its menu item does, with the criteria set, and returns it.</summary>
    Private Function Open(Of T As Form)(ByVal Edit As User.PSNote.clsPSNoteEdit, ByVal BusiNo As Integer) As T
        CallByName(Edit, "BusiNo", CallType.Let, BusiNo)
        CallByName(Edit, "BeginDate", CallType.Let, #12/1/2026#)
        CallByName(Edit, "EndDate", CallType.Let, #12/3/2026#)
        Edit.ShowList()
        Assert.Empty(Messages)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    <Fact>
    Public Sub DailySumForOrder_SumsBillsPerOrderAndDay_WithSubtotalPerRoleAndTotal_AndPhoneDrillDown()
        Dim frm As frmDailySumForOrderForm = Open(Of frmDailySumForOrderForm)(New clsDailySumForOrderReport, 1)
        Run(frm, "DoAction", "Refresh")
        Dim vs As C1FlexGrid = frm.vslst
        ' Two bills of O001 end on 12-01 (one at 23:30); the unregistered phone and business 2 stay out.
        Dim r As Integer = RowOf(vs, "OrderID", "O001")
        Sum(4.0, vs, r, "Consume20261201")
        Sum(8.45, vs, r, "TotalSum")
        Sum(19.99, vs, RowOf(vs, "OrderID", "O002"), "TotalSum")
        Assert.Equal("小计：", vs.GetData(r + 2, "OrderID"))
        Assert.Equal("张明", vs.GetData(r + 2, "TelSalesName"))
        Sum(28.44, vs, r + 2, "TotalSum")
        Dim t As Integer = vs.Rows.Count - 1
        Assert.Equal("合计：", vs.GetData(t, "OrderID"))
        Sum(6.0, vs, t, "Consume20261202")
        Sum(30.44, vs, t, "TotalSum")

        vs.Row = r
        Run(frm, "vslst_DoubleClick", vs, EventArgs.Empty)
        Assert.Equal(1, CType(Ctl(frm, "TabControl1"), TabControl).SelectedIndex)
        Dim vsTel As C1FlexGrid = frm.vsTelCode
        Assert.Equal(2, vsTel.Rows.Count - vsTel.Rows.Fixed)
        Sum(1.0, vsTel, RowOf(vsTel, "TelCode", "81000001"), "Consume20261202")
        Sum(3.45, vsTel, RowOf(vsTel, "TelCode", "81000002"), "TotalSum")

        ' A name with an apostrophe still gets its subtotal.
        Exec("Update pbEmployee Set EmpName = 'Tom''s' Where EmpNo = 1")
        Run(frm, "DoAction", "Refresh")
        r = RowOf(vs, "OrderID", "O001")
        Assert.Equal("Tom's", vs.GetData(r + 2, "TelSalesName"))
        Sum(28.44, vs, r + 2, "TotalSum")

        ' A user tied to 李芳, a 跟单员, gets the subtotal of the orders she follows under her own role.
        Exec("Update pbSysUsers Set EmpNo = 2, PartType = 2, IsRelativeToEmp = 1 Where UserNo = 1")
        Assert.True(User.ModulePublic.SignIn("admin"))
        frm.Close()
        frm = Open(Of frmDailySumForOrderForm)(New clsDailySumForOrderReport, 1)
        Run(frm, "DoAction", "Refresh")
        vs = frm.vslst
        r = RowOf(vs, "OrderID", "小计：")
        Assert.Equal("李芳", vs.GetData(r, "DocSalesName"))
        Sum(30.44, vs, r, "TotalSum")
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub DailySumForOrder_FromSCE_SumsTheLedgerPerOrderAndDay()
        Dim frm As frmDailySumForOrderForm = Open(Of frmDailySumForOrderForm)(New clsDailySumForOrderReport, 1)
        CType(Ctl(frm, "chkIsFromSCE"), CheckBox).Checked = True
        Run(frm, "DoAction", "Refresh")
        Dim vs As C1FlexGrid = frm.vslst
        Sum(11.5, vs, RowOf(vs, "OrderID", "O001"), "Consume20261201")
        Sum(19.99, vs, RowOf(vs, "OrderID", "O002"), "TotalSum")
        Sum(38.19, vs, RowOf(vs, "OrderID", "合计："), "TotalSum")
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PrepayCardDCS_SumsBillsPerCardAndDay_AndDrillsDownToOrdersAndPhones()
        Dim frm As frmPrepayCardDCSForm = Open(Of frmPrepayCardDCSForm)(New clsPrepayCardDCSReport, 1)
        Run(frm, "DoAction", "Refresh")
        Dim vs As C1FlexGrid = frm.vslst
        ' Per card every bill counts, the unregistered phone too.
        Dim r As Integer = RowOf(vs, "CardID", "C001")
        Sum(11.0, vs, r, "Consume20261201")
        Sum(15.45, vs, r, "TotalSum")
        Assert.Equal("合计：", vs.GetData(vs.Rows.Count - 1, "CardID"))
        Sum(37.44, vs, vs.Rows.Count - 1, "TotalSum")

        vs.Row = r
        Run(frm, "vslst_DoubleClick", vs, EventArgs.Empty)
        Dim vsOrder As C1FlexGrid = frm.vsOrder
        Assert.Equal(1, vsOrder.Rows.Count - vsOrder.Rows.Fixed)
        Sum(8.45, vsOrder, RowOf(vsOrder, "OrderID", "O001"), "TotalSum")
        vsOrder.Row = vsOrder.Rows.Fixed
        Run(frm, "vsOrder_DoubleClick", vsOrder, EventArgs.Empty)
        Assert.Equal(2, CType(Ctl(frm, "TabControl1"), TabControl).SelectedIndex)
        Sum(0.45, frm.vsTelCode, RowOf(frm.vsTelCode, "TelCode", "81000002"), "Consume20261203")

        ' (全部) takes every business type: C003 of business 2 comes in.
        CType(Ctl(frm, "ucmbBusiType"), Infragistics.Win.UltraWinEditors.UltraComboEditor).SelectedIndex = 0
        Run(frm, "DoAction", "Refresh")
        Sum(6.0, vs, RowOf(vs, "CardID", "C003"), "Consume20261202")
        Sum(43.44, vs, vs.Rows.Count - 1, "TotalSum")

        ' A typed end date counts without the editor being left, as a toolbar click leaves it.
        CType(Ctl(frm, "udtEndDate"), Infragistics.Win.UltraWinEditors.UltraDateTimeEditor).DateTime = #12/2/2026#
        Run(frm, "DoAction", "Refresh")
        Sum(33.0, vs, vs.Rows.Count - 1, "TotalSum")
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PrepayCardDCS_FindAfterTheLastCell_StartsAgainAtTheFirstColumn()
        Dim frm As frmPrepayCardDCSForm = Open(Of frmPrepayCardDCSForm)(New clsPrepayCardDCSReport, 1)
        Run(frm, "DoAction", "Refresh")
        Dim find As ReportSetup.clsFindString = CType(Ctl(frm, "ReportFormat"), ReportSetup.clsReportFormat).FindString
        find.FindFrom = ReportSetup.Enum_FindFrom.FromCurrent
        find.FindString = "10.44"
        Run(frm, "DoFind")
        Assert.Equal(frm.vslst.Rows.Count - 1, frm.vslst.Row)
        Assert.Equal(frm.vslst.Cols.Count - 1, frm.vslst.Col)
        find.FindString = "C00"
        Run(frm, "DoFind")
        Assert.Equal(New Integer() {1, 0}, New Integer() {frm.vslst.Row, frm.vslst.Col})
        ' From the first row, the search starts again in the first column, not in the column of the last hit.
        find.FindString = "10.44"
        Run(frm, "DoFind")
        find.FindFrom = ReportSetup.Enum_FindFrom.FromFirst
        find.FindString = "C00"
        Run(frm, "DoFind")
        Assert.Equal(New Integer() {1, 0}, New Integer() {frm.vslst.Row, frm.vslst.Col})
    End Sub

End Class
