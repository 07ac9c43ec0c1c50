Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports PrepayCard

''' <summary>
''' Top-ups (预付费卡充值管理): the dialog saves a top-up that the list shows and moves through, ValidBeforeSave
''' refuses what may not be saved, tabs 2 and 3 of the list fill from the ledger, and the ledger date moves on.
''' Each test runs on a new database whose ledger date is 2024-03-15, with cards C1001 (order OD1, sales 张明)
''' and C1002 (order OD2, sales 赵丽) in use in business 1 and their ledger of days 1-14 of March.
''' </summary>
Public Class SupplyTests
    Inherits TestDatabase

    Private ReadOnly mDate As Date = #3/15/2024#

    Public Sub New()
        User.ModulePublic.SignIn("admin")
        Dim sCols As String = "", s1 As String = "", s2 As String = ""
        Dim d1 As Double = 200, d2 As Double = 100
        ' C1001: 10 a day but none on day 5, 50 topped up on day 3; C1002: 7 a day.
        For d As Integer = 1 To 14
            Dim c1 As Double = If(d = 5, 0, 10), p1 As Double = If(d = 3, 50, 0)
            d1 += p1 - c1
            d2 -= 7
            sCols &= ", Supply" & d & ", Consume" & d & ", EndAmount" & d
            s1 &= ", " & p1 & ", " & c1 & ", " & d1
            s2 &= ", 0, 7, " & d2
        Next
        For Each sSQL As String In New String() {
            "Update pbSystemParam Set ParamValue = '2024-03-15 00:00:00' Where ParamName = 'CR_Period'",
            "Insert Into crPrepayCard(CardNo, CardID, Password, IsUsed, BusiNo) Values(101, 'C1001', '1234', 1, 1), (102, 'C1002', '5678', 1, 1), " &
                "(103, 'C1003', '9', 0, 1), (104, 'C1004', '9', 1, 1), (105, 'C1005', '9', 1, 1)",
            "Insert Into crOrder(OrderNo, OrderID, OrderDate, OrderStatus, CustomerName, BusiNo, SalesNo) Values(201, 'OD1', '2024-01-01 00:00:00', 2, '华东公司', 1, 1), " &
                "(202, 'OD2', '2024-01-05 00:00:00', 2, '西城商店', 1, 4), (203, 'OD3', '2024-01-05 00:00:00', 2, '', 1, 1), (204, 'OD4', '2024-01-05 00:00:00', 1, '', 1, 1)",
            "Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(201, 1, '13800001111', 101, 'C1001'), (201, 2, '13800002222', 101, 'C1001'), " &
                "(202, 1, '13900003333', 102, 'C1002'), (203, 1, '1', 103, 'C1003'), (204, 1, '2', 104, 'C1004')",
            "Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo, BeginAmount, BeginAvgAmount" & sCols & ") Values(2024, 3, 101, 'C1001', 1, 200, 20" & s1 & "), " &
                "(2024, 3, 102, 'C1002', 1, 100, 30" & s2 & ")"}
            Assert.True(ExecuteCommand(sSQL, True), sSQL)
        Next
    End Sub

    ''' <summary>Runs Act on the dialog, which fills the month grid on the dialog's own thread before it returns.</summary>
    Private Shared Sub Filled(ByVal dlg As frmPrepayCardSupply, ByVal Act As Action)
        Dim pnl As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = CType(Ctl(dlg, "uStatusBar"), Infragistics.Win.UltraWinStatusBar.UltraStatusBar).Panels("Status")
        Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = CType(Ctl(dlg, "vslst"), C1.Win.C1FlexGrid.C1FlexGrid)
        pnl.Text = ""
        vs.Rows.Count = vs.Rows.Fixed
        Act()
        ' With no card the fill only says so in the status bar; otherwise it ends by redrawing the grid.
        Assert.True(pnl.Text <> "" OrElse (vs.Rows.Count > vs.Rows.Fixed AndAlso vs.Redraw), "the month grid was not filled")
    End Sub

    ''' <summary>The top-up list as its menu item opens it.</summary>
    Private Shared Function OpenList() As frmPrepayCardSupplyListForm
        Call New clsPrepayCardSupplyEdit().ShowList()
        Return Application.OpenForms.OfType(Of frmPrepayCardSupplyListForm)().Single()
    End Function

    ''' <summary>A top-up of C1001 on the ledger date, which may be saved.</summary>
    Private Function NewSupply(ByVal SupplyID As String) As clsPrepayCardSupply
        Dim oSupply As New clsPrepayCardSupply
        oSupply.SupplyID = SupplyID
        oSupply.BusiNo = 1
        oSupply.CardNo = 101
        oSupply.CardID = "C1001"
        oSupply.SupplyDate = mDate
        oSupply.SupplyAmount = 100
        Return oSupply
    End Function

    Private Shared Function Cell(ByVal vs As C1.Win.C1FlexGrid.C1FlexGrid, ByVal Row As Integer, ByVal ColName As String) As String
        Return vs.GetDataDisplay(Row, vs.Cols.IndexOf(ColName))
    End Function

    <Fact>
    Public Sub TopUpIsSavedListedMovedThroughAndDeleted()
        Dim lf As frmPrepayCardSupplyListForm = OpenList()
        Dim oFirst As clsPrepayCardSupply = NewSupply("SP24030001")
        oFirst.PreparerNo = 2
        Assert.True(oFirst.Save(True))

        ' The dialog, wired to the list as the framework wires it: a new top-up of C1001 on the ledger date.
        Dim dlg As New frmPrepayCardSupply
        AddHandler dlg.RefreshClass, Sub(sender As Object, e As RefreshClassEventArgs) lf.RefreshList(e.Note, lf.Columns)
        AddHandler dlg.MoveToRecord, Sub(sender As Object, e As MoveToRecordEventArgs) lf.GetNoFromMainList(e.MoveButton, e.RecNo, e.RecID)
        Filled(dlg, Sub() dlg.Action = Enum_Action.AddNew)
        dlg.Show()
        CType(Ctl(dlg, "ucmbBusiType"), Infragistics.Win.UltraWinEditors.UltraComboEditor).SelectedIndex = 0
        Filled(dlg, Sub() CType(Ctl(dlg, "udtSupplyDate"), Infragistics.Win.UltraWinEditors.UltraDateTimeEditor).DateTime = mDate.AddHours(9))
        CType(Ctl(dlg, "txtPrepayCardNo"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "C1001"
        Run(dlg, "txtPrepayCardNo_Leave")
        Assert.Equal("1234", CType(Ctl(dlg, "txtPrepayCardPwd"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text)
        Run(dlg, "btnRefresh_Click")
        ' Balance of day 14, month average 130 / 13 days, and 3 days of (20 + 10) / 2 less the balance.
        Assert.Equal({120.0, 10.0, -75.0}, {"ueEndAmount", "ueMonthAvgAmount", "ueToSupplyAmount"}.Select(Function(n) CDbl(CType(Ctl(dlg, n), Infragistics.Win.UltraWinEditors.UltraNumericEditor).Value)).ToArray())
        ' With no day of spending yet, the month-start average stands for each day: 3 * 20 less the balance.
        CType(Ctl(dlg, "lblValidUseDays"), Label).Text = "0"
        Run(dlg, "btnCalc_Click")
        Assert.Equal(-60.0, CDbl(CType(Ctl(dlg, "ueToSupplyAmount"), Infragistics.Win.UltraWinEditors.UltraNumericEditor).Value))
        Run(dlg, "btnRefresh_Click")
        CType(Ctl(dlg, "ueSupplyAmount"), Infragistics.Win.UltraWinEditors.UltraNumericEditor).Value = 60
        CType(Ctl(dlg, "txtHandler"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "E002"
        Run(dlg, "txtHandler_Leave")
        Dim sID As String = CType(Ctl(dlg, "txtSupplyID"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text
        Assert.True(dlg.Save(False))

        ' The new top-up shows in the list, and reads back as saved.
        Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = lf.ListControl
        Assert.Equal(2, vs.Rows.Count)
        Assert.Equal({sID, "C1001", "60.00", "李芳"}, {"SupplyID", "PrepayCardNo", "SupplyAmount", "HandlerName"}.Select(Function(c) Cell(vs, 1, c)).ToArray())
        Dim iNo As Integer = CInt(vs.Rows(1).UserData)
        Dim oRead As New clsPrepayCardSupply
        Assert.True(oRead.FillValue(iNo))
        Assert.Equal({"C1001", "1234"}, {oRead.CardID, oRead.CardPassword})
        Assert.Equal({120.0, -75.0, 60.0}, {oRead.EndAmount, oRead.ToSupplyAmount, oRead.SupplyAmount})

        ' Refresh lists both top-ups, filtered by the customer of the card's order.
        CType(Ctl(lf, "txtCustomerName"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "西城"
        Run(lf, "DoAction", "Refresh")
        Assert.Equal(1, vs.Rows.Count)
        CType(Ctl(lf, "txtCustomerName"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "华东"
        Run(lf, "DoAction", "Refresh")
        Assert.Equal({"SP24030001", sID}, {Cell(vs, 1, "SupplyID"), Cell(vs, 2, "SupplyID")})
        ' In a new top-up, PageDown doesn't open a saved one, as the disabled 下一条记录 can't.
        Dim sNewID As String = CType(Ctl(dlg, "txtSupplyID"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text
        vs.Row = 1
        Run(dlg, "frmPrepayCardSupply_KeyDown", dlg, New KeyEventArgs(Keys.PageDown))
        Assert.Equal(sNewID, CType(Ctl(dlg, "txtSupplyID"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text)

        ' The dialog shows a top-up with its month and moves through the list's rows.
        dlg.Action = Enum_Action.Modify
        vs.Row = 2
        Filled(dlg, Sub() dlg.Display(CInt(vs.Rows(2).UserData)))
        Assert.Equal("13", CType(Ctl(dlg, "lblValidUseDays"), Label).Text)
        Filled(dlg, Sub() Run(dlg, "DoMoveToRecord", Enum_MoveButton.Previous))
        Assert.Equal("SP24030001", CType(Ctl(dlg, "txtSupplyID"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text)
        ' After a record that is no longer there, the dialog still takes what is typed.
        dlg.Display(999)
        CType(Ctl(dlg, "txtPrepayCardNo"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "C1002"
        Run(dlg, "txtPrepayCardNo_Leave")
        Assert.Equal("5678", CType(Ctl(dlg, "txtPrepayCardPwd"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text)
        dlg.Dispose()

        ' A user whose right reaches only the top-ups he prepared lists only those.
        Assert.True(ExecuteCommand("Insert Into pbSysUsers(UserNo, UserID, UserName, UserGroup, EmpNo, PartType, IsRelativeToEmp) Values(2, 'clerk', 'clerk', 2, 0, 0, 0)", True))
        Assert.True(ExecuteCommand("Insert Into pbUserRight(UserNo, FunctionName, TypeNo, UserRight, RightApply) Values(2, 'M_PrepayCardSupply', -1, 255, 1)", True))
        Assert.True(User.ModulePublic.SignIn("clerk"))
        Run(lf, "DoAction", "Refresh")
        Assert.Equal({2, 1}, {vs.Rows.Count, CInt(vs.Rows(1).UserData)})

        Assert.True(New clsPrepayCardSupplyEdit().Delete(iNo))
        Assert.False(oRead.FillValue(iNo))
        lf.Close()
    End Sub

    <Fact>
    Public Sub ValidBeforeSaveRefusesWhatMayNotBeSaved()
        Assert.True(NewSupply("SP24030001").Save(True))
        Dim cases As New Dictionary(Of String, Action(Of clsPrepayCardSupply)) From {
            {"请输入记录编号", Sub(o) o.SupplyID = ""},
            {"请输入预付费卡号", Sub(o) o.CardID = ""},
            {"请输入有效的预付费卡号", Sub(o) o.CardNo = 999},
            {"请输入充值金额", Sub(o) o.SupplyAmount = 0},
            {"当前台帐日期为：2024年03月15日", Sub(o) o.SupplyDate = mDate.AddDays(-1)},
            {"记录单编号：sp24030001 已存在", Sub(o) o.SupplyID = "sp24030001"},
            {"业务种类不存在", Sub(o) o.BusiNo = 9},
            {"的订单中没有编号为：C1005", Sub(o)
                                            o.CardNo = 105
                                            o.CardID = "C1005"
                                        End Sub},
            {"下存在没有开通的订单", Sub(o)
                                   o.CardNo = 104
                                   o.CardID = "C1004"
                               End Sub},
            {"不存在或者不能被使用", Sub(o)
                                   o.CardNo = 103
                                   o.CardID = "C1003"
                               End Sub}}
        For Each c As KeyValuePair(Of String, Action(Of clsPrepayCardSupply)) In cases
            Dim o As clsPrepayCardSupply = NewSupply("SP24030002")
            c.Value.Invoke(o)
            Dim bSaved As Boolean = True
            Assert.Contains(c.Key, Answered(Sub() bSaved = o.Save(True)))
            Assert.False(bSaved, c.Key)
        Next
        Assert.Equal(1, CInt(GetDataSet("Select Count(*) From crPrepayCardSupply").Tables(0).Rows(0)(0)))

        ' A save that the database refuses is not taken for done.
        Exec("Create Unique Index Refused On crPrepayCardSupply(CardNo)")
        Dim bRefused As Boolean = True
        Assert.Contains("UNIQUE", Answered(Sub() bRefused = NewSupply("SP24030002").Save(True)))
        Assert.False(bRefused)
    End Sub

    <Fact>
    Public Sub CardsToTopUpListTheirAmountsAndPhones()
        Dim lf As frmPrepayCardSupplyListForm = OpenList()
        Run(lf, "btnRefreshToSupply_Click")
        Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = lf.vsCard
        Assert.Equal(3, vs.Rows.Count)
        ' C1002: 14 days of 7 and a balance of 2, so 3 * (30 + 7) / 2 - 2.
        Assert.Equal({"C1002", "5678", "14", "7.00", "2.00", "53.50", "OD2", "西城商店", "赵丽", "13900003333"},
                     {"PrepayCardNo", "PrepayCardPwd", "ConsumeDays", "MonthAvgAmount", "EndAmount", "ToSupplyAmount", "OrderID", "CustomerName", "SalesName", "TelCodes"}.Select(Function(c) Cell(vs, 2, c)).ToArray())
        Assert.Equal({"C1001", "-75.00", "13800001111,13800002222"}, {"PrepayCardNo", "ToSupplyAmount", "TelCodes"}.Select(Function(c) Cell(vs, 1, c)).ToArray())

        ' The tab's own sales name and amount bounds narrow the list.
        CType(Ctl(lf, "txtSalesName2"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "张明"
        Run(lf, "btnRefreshToSupply_Click")
        Assert.Equal("C1001", Cell(vs, 1, "PrepayCardNo"))
        Assert.Equal(2, vs.Rows.Count)
        CType(Ctl(lf, "txtSalesName2"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = ""
        CType(Ctl(lf, "chkIsLimitToSupplyAmount"), CheckBox).Checked = True
        CType(Ctl(lf, "ueToSupplyUpper2"), Infragistics.Win.UltraWinEditors.UltraNumericEditor).Value = 100
        Run(lf, "btnRefreshToSupply_Click")
        Assert.Equal("C1002", Cell(vs, 1, "PrepayCardNo"))
        Assert.Equal(2, vs.Rows.Count)

        ' Double-clicking a card opens its order.
        Dim sOrder As String = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f As Order.frmOrder = Application.OpenForms.OfType(Of Order.frmOrder)().FirstOrDefault()
                               If f Is Nothing Then Exit Sub
                               sOrder = f.Text
                               f.Close()
                           End Sub
        t.Start()
        vs.Row = 1
        Run(lf, "vsCard_DoubleClick")
        t.Dispose()
        Assert.Contains("OD2", sOrder)
        lf.Close()
    End Sub

    <Fact>
    Public Sub MonthScheduleShowsACardsDays()
        Dim lf As frmPrepayCardSupplyListForm = OpenList()
        CType(Ctl(lf, "udtDispDate3"), Infragistics.Win.UltraWinEditors.UltraDateTimeEditor).DateTime = mDate
        CType(Ctl(lf, "ueStartDay3"), Infragistics.Win.UltraWinEditors.UltraNumericEditor).Value = 3
        CType(Ctl(lf, "ueEndDay3"), Infragistics.Win.UltraWinEditors.UltraNumericEditor).Value = 5
        CType(Ctl(lf, "txtPrepayCardNo3"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "1001"
        Run(lf, "btnRefreshvsEnd_Click")
        Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = lf.vsEnd
        Assert.Equal({3 + 3 * 3, 3}, {vs.Cols.Count, vs.Rows.Count})
        Assert.Equal("C1001", Cell(vs, 2, "PrepayCardNo"))
        Assert.Equal({200.0, 50.0, 10.0, 220.0, 0.0, 210.0}, {"BeginAmount", "Supply3", "Consume3", "EndAmount3", "Consume5", "EndAmount5"}.Select(Function(c) CDbl(vs.GetData(2, vs.Cols.IndexOf(c)))).ToArray())
        lf.Close()
    End Sub

    <Fact>
    Public Sub LedgerDateMovesToTheNextDay()
        Dim frm As New frmPrepayCardEndToNextDay
        frm.Show()
        Dim lbl As Label = CType(Ctl(frm, "lblPeriod"), Label)
        Assert.Equal("2024-03-15", lbl.Text)
        Assert.Contains("2024-03-16", Answered(Sub() Run(frm, "btnEndToNextDay_Click"), DialogResult.No))
        Assert.Equal(mDate, ReadSystemParam(Enum_SystemParam.CR_Period))
        ' The day closed gets its consumption from the balances: C1001 120 + 20 - 125; C1002's balance is unknown.
        Exec("Update crDailyExpenditure Set Supply15 = 20, EndAmount15 = 125 Where CardNo = 101",
             "Update crDailyExpenditure Set Consume15 = 7, EndAmount15 = -100 Where CardNo = 102")
        Answered(Sub() Run(frm, "btnEndToNextDay_Click"), DialogResult.Yes)
        Assert.Equal(mDate.AddDays(1), ReadSystemParam(Enum_SystemParam.CR_Period))
        Assert.Equal({15D, 7D}, Column("Select Consume15 From crDailyExpenditure Order By CardNo").Select(Function(v) CDec(v)).ToArray())
        Assert.Equal("2024-03-16", lbl.Text)
        frm.Close()
    End Sub

End Class
