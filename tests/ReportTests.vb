Imports ComFun.ModuleCommonFunction
Imports C1.Win.C1FlexGrid

''' <summary>
''' The sales staff daily charges (营销员日话费汇总表), illegal consumption (预付费卡非法消费统计分析表) and
''' top-up/consumption/balance schedule (预付费卡充值、消费、余额一览表) reports, each opened from its entry
''' class as the menu opens it and refreshed on a new database: cards C011, C012, C013 of business 1; order 101
''' (new business, opened), 102 (before the period, opened) and 103 (cancelled) with one phone each; bills in fen
''' on 2026-12-01..03, one from an unregistered phone, one from a phone on the wrong card, one before the range;
''' the ledger of December for C011 and C012.
''' </summary>
Public Class ReportTests
    Inherits TestDatabase

    Public Sub New()
        Exec("Insert Into crPrepayCard(CardNo, CardID, IsUsed, BusiNo, SalesNo, PreparerNo) Values(11,'C011',1,1,1,1),(12,'C012',1,1,1,2),(13,'C013',1,1,4,1)")
        Exec("Insert Into crOrder(OrderNo, OrderID, OrderDate, OrderStatus, BusiNo, SalesNo, DocSalesNo, TelSalesNo) Values" &
             "(101,'ORD101','2026-12-01 08:00:00',2,1,1,2,3),(102,'ORD102','2026-10-10 09:00:00',2,1,1,2,4),(103,'ORD103','2026-11-01 09:00:00',3,1,1,2,3)")
        Exec("Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values" &
             "(101,1,'81000001',11,'C011'),(102,1,'81000002',12,'C012'),(103,1,'81000003',13,'C013')")
        Exec("Insert Into crBillDetailNew(CardNo, TelCode, BeginTime, EndTime, PaidIn) Values" &
             "(11,'81000001','2026-12-01 10:00:00','2026-12-01 10:05:00',150),(11,'81000001','2026-12-02 10:00:00','2026-12-02 10:05:00',250)," &
             "(12,'81000002','2026-12-01 11:00:00','2026-12-01 11:05:00',300),(12,'81000002','2026-12-03 11:00:00','2026-12-03 11:05:00',120)," &
             "(13,'81000003','2026-12-02 12:00:00','2026-12-02 12:05:00',500),(11,'89999999','2026-12-02 13:00:00','2026-12-02 13:05:00',70)," &
             "(12,'81000001','2026-12-03 14:00:00','2026-12-03 14:05:00',90),(11,'81000001','2026-11-30 10:00:00','2026-11-30 10:05:00',1000)")
        Exec("Insert Into crDailyExpenditure([Year], [Month], CardNo, BusiNo, BeginAmount, BeginAvgAmount, Supply1, Consume1, EndAmount1," &
             " Supply2, Consume2, EndAmount2, Supply3, Consume3, EndAmount3) Values" &
             "(2026,12,11,1,100,5,50,1.5,148.5,0,2.5,146,0,0,146),(2026,12,12,1,20,3,0,3,17,10,0,27,0,1.2,25.8)")
        Assert.True(User.ModulePublic.SignIn("admin"))
        CollectMessageBoxes()
    End Sub

    ''' <summary>Opens the entry class's list for business 1 as its menu item does and returns it.</summary>
    Private Function Open(Of T As Form)(ByVal Edit As User.PSNote.clsPSNoteEdit) As T
        CallByName(Edit, "BusiNo", CallType.Let, 1)
        Edit.ShowList()
        Assert.Empty(Messages)
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Private Function MonthlyReport(ByVal PeriodBusiNo As Integer) As clsMonthlySumForSalesReport
        Dim edit As New clsMonthlySumForSalesReport
        edit.PeriodNo = CInt(GetDataSet("Select PeriodNo From pbBusiPeriod Where BusiNo = " & PeriodBusiNo & " And BeginDate = '2026-12-01 00:00:00'").Tables(0).Rows(0)(0))
        edit.BeginDate = #12/1/2026#
        edit.EndDate = #12/3/2026#
        Return edit
    End Function

    <Fact>
    Public Sub MonthlySumForSales_SplitsEachTelSalesDayIntoNewAndOldBusinessAtThePeriodBegin_WithTotal()
        Dim frm As frmMonthlySumForSalesForm = Open(Of frmMonthlySumForSalesForm)(MonthlyReport(1))
        Run(frm, "DoAction", "Refresh")
        Dim vs As C1FlexGrid = frm.vslst
        ' 王强 has order 101 of the period and the cancelled 103 from before it; 赵丽 has 102.
        Dim r As Integer = RowOf(vs, "SalesID", "E003")
        Sum(4.0, vs, r, "NewTotalSum")
        Sum(5.0, vs, r, "OldTotalSum")
        Sum(7.5, vs, r, "Consume20261202")
        Sum(4.2, vs, RowOf(vs, "SalesID", "E004"), "OldTotalSum")
        Dim t As Integer = RowOf(vs, "SalesName", "合计：")
        Assert.Equal(vs.Rows.Count - 1, t)
        Sum(4.5, vs, t, "Consume20261201")
        Sum(13.2, vs, t, "TotalSum")

        ' A user tied to 张明, a 业务员, sees the orders he sold, under his own role.
        Exec("Update pbSysUsers Set EmpNo = 1, PartType = 1, IsRelativeToEmp = 1 Where UserNo = 1")
        Assert.True(User.ModulePublic.SignIn("admin"))
        frm.Close()
        frm = Open(Of frmMonthlySumForSalesForm)(MonthlyReport(1))
        Run(frm, "DoAction", "Refresh")
        vs = frm.vslst
        Assert.Equal("业务员", vs.GetData(RowOf(vs, "SalesID", "E001"), "SalesType"))
        Sum(13.2, vs, RowOf(vs, "SalesID", "E001"), "TotalSum")
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub MonthlySumForSales_RefusesAPeriodOfAnotherBusiness()
        Dim frm As frmMonthlySumForSalesForm = Open(Of frmMonthlySumForSalesForm)(MonthlyReport(2))
        Run(frm, "DoAction", "Refresh")
        Assert.Single(Messages)
        Assert.Equal(frm.vslst.Rows.Fixed, frm.vslst.Rows.Count)
    End Sub

    ''' <summary>The first Refresh, with no type chosen, lists the calls from phones no order of the business registers.</summary>
    <Fact>
    Public Sub IllegalConsume_FirstRefresh_ListsCallersNotRegistered()
        Dim frm As frmPrepayCardIllegalConsumeForm = Open(Of frmPrepayCardIllegalConsumeForm)(New clsPrepayCardIllegalConsume)
        Run(frm, "DoAction", "Refresh")
        Dim vs As C1FlexGrid = frm.vslst
        Assert.Equal(1, vs.Rows.Count - vs.Rows.Fixed)
        Assert.Equal("C011", vs.GetData(vs.Rows.Fixed, "CardID"))
        Assert.Equal("89999999", vs.GetData(vs.Rows.Fixed, "TelCode"))
        Assert.Equal("张明", vs.GetData(vs.Rows.Fixed, "SalesName"))

        ' A 业务员 tied to his own employees sees only the cards they sold: 赵丽 sold none of these.
        Exec("Update pbSysUsers Set EmpNo = 4, PartType = 1, IsRelativeToEmp = 1 Where UserNo = 1")
        Assert.True(User.ModulePublic.SignIn("admin"))
        Run(frm, "DoAction", "Refresh")
        Assert.Equal(vs.Rows.Fixed, vs.Rows.Count)
        Assert.Empty(Messages)
    End Sub

    <Theory>
    <InlineData(ComFun.ModuleEnum.Enum_IllegalType.CallerBingTheWrongCard, "C012", "81000001", "")>
    <InlineData(ComFun.ModuleEnum.Enum_IllegalType.OrderHasBeenCanceled, "C013", "81000003", "ORD103")>
    Public Sub IllegalConsume_ListsTheCallsOfTheChosenType(ByVal IllegalType As ComFun.ModuleEnum.Enum_IllegalType, ByVal CardID As String, ByVal TelCode As String, ByVal OrderID As String)
        Dim frm As frmPrepayCardIllegalConsumeForm = Open(Of frmPrepayCardIllegalConsumeForm)(New clsPrepayCardIllegalConsume)
        CType(Ctl(frm, "optIllegalType"), Infragistics.Win.UltraWinEditors.UltraOptionSet).Value = IllegalType
        Run(frm, "DoAction", "Refresh")
        Dim vs As C1FlexGrid = frm.vslst
        Assert.Equal(1, vs.Rows.Count - vs.Rows.Fixed)
        Assert.Equal(CardID, vs.GetData(vs.Rows.Fixed, "CardID"))
        Assert.Equal(TelCode, vs.GetData(vs.Rows.Fixed, "TelCode"))
        Assert.Equal(OrderID, Convert.ToString(vs.GetData(vs.Rows.Fixed, "OrderID")))
        Assert.Empty(Messages)
    End Sub

    Private Function Schedule() As frmPrepayCardSCEScheduleForm
        Dim edit As New clsPrepayCardSCESchedule
        edit.ScheduleDate = #12/15/2026#
        edit.EndDay = 3
        Return Open(Of frmPrepayCardSCEScheduleForm)(edit)
    End Function

    <Fact>
    Public Sub SCESchedule_ListsEachCardsDaysOfTheMonth_WithTotal()
        Dim frm As frmPrepayCardSCEScheduleForm = Schedule()
        Run(frm, "DoAction", "Refresh")
        Dim vs As C1FlexGrid = frm.vslst
        Sum(146.0, vs, RowOf(vs, "CardID", "C011"), "EndAmount2")
        Dim t As Integer = RowOf(vs, "CardID", "合计")
        Assert.Equal(vs.Rows.Count - 1, t)
        Sum(120.0, vs, t, "BeginAmount")
        Sum(171.8, vs, t, "EndAmount3")
        ' A day's three captions: the day over each, 充值 / 消费 / 余额 under it.
        Assert.Equal({"2日", "2日", "2日", "充值", "消费", "余额"}, {0, 1}.SelectMany(Function(r) {"Supply2", "Consume2", "EndAmount2"}.Select(Function(c) vs.GetData(r, c))).ToArray())
        Assert.Empty(Messages)
    End Sub

    ''' <summary>A right that reaches only the user's own records lists only the cards the user prepared.</summary>
    <Fact>
    Public Sub SCESchedule_WithASelfRight_ListsOnlyTheCardsTheUserPrepared()
        Exec("Update pbUserRight Set RightApply = 1 Where FunctionName = 'M_PrepayCardSCESchedule'")
        Assert.True(User.ModulePublic.SignIn("admin"))
        Dim frm As frmPrepayCardSCEScheduleForm = Schedule()
        Run(frm, "DoAction", "Refresh")
        Dim vs As C1FlexGrid = frm.vslst
        Assert.Equal(2, vs.Rows.Count - vs.Rows.Fixed)
        Sum(146.0, vs, RowOf(vs, "CardID", "C011"), "EndAmount3")
        Sum(146.0, vs, RowOf(vs, "CardID", "合计"), "EndAmount3")
        Assert.Empty(Messages)
    End Sub

End Class
