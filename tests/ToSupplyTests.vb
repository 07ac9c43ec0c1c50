Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports PrepayCard

''' <summary>
''' The to-supply calculations (待充值预付费卡计算表 and …2): each list opened by its entry class, refreshed through its
''' own FillList on cards made here, and the top-up dialog opened from the list. Each test runs on a new database.
''' </summary>
Public Class ToSupplyTests
    Inherits TestDatabase

    Public Sub New()
        ' Ledger date 2024-03-15. Both cards of business 1 spent 14 days this month and the balance of the 14th is
        ' known: PC001 30 a day (month start 30) with 40 left, PC002 100 a day (month start 100) with 20 left; for
        ' 3 days that is 3 * (30 + 30) / 2 - 40 = 50 and 3 * (100 + 100) / 2 - 20 = 280.
        For Each s As String In {"Update pbSystemParam Set ParamValue = '2024-03-15 00:00:00' Where ParamName = 'CR_Period'",
                "Insert Into crPrepayCard(CardNo, CardID, Password, IsUsed, BusiNo) Values(1, 'PC001', '1111', 1, 1), (2, 'PC002', '2222', 1, 1)",
                "Insert Into crOrder(OrderNo, OrderID, OrderDate, OrderStatus, CustomerName, BusiNo) Values(1, 'O1', '2024-01-02 00:00:00', 2, '甲', 1), (2, 'O2', '2024-01-03 00:00:00', 2, '乙', 1)",
                "Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(1, 1, '1381', 1, 'PC001'), (2, 1, '1391', 2, 'PC002')",
                "Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo, BeginAvgAmount, EndAmount14) Values(2024, 3, 1, 'PC001', 1, 30, 40), (2024, 3, 2, 'PC002', 1, 100, 20)"}
            Assert.True(ExecuteCommand(s), s)
        Next
        For d As Integer = 1 To 14
            Assert.True(ExecuteCommand("Update crDailyExpenditure Set Consume" & d & " = BeginAvgAmount"))
        Next
        Assert.True(User.ModulePublic.SignIn("admin"))
    End Sub

    ''' <summary>Opens the entry class's list as the menu does and presses its Refresh tool.</summary>
    Private Shared Function OpenAndRefresh(Of T As Form)(ByVal Edit As User.PSNote.clsPSNoteEdit, Optional ByVal SetCriteria As Action(Of T) = Nothing) As C1.Win.C1FlexGrid.C1FlexGrid
        Edit.ShowList()
        Dim frm As T = Application.OpenForms.OfType(Of T).Single()
        If SetCriteria IsNot Nothing Then SetCriteria(frm)
        Run(frm, "DoAction", "Refresh")
        Return CType(frm, User.PSNote.IPSRecordListForm).ListControl
    End Function

    ''' <summary>Card ID, amount to supply and the named card columns of every row, the totals row last.</summary>
    Private Shared Function Rows(ByVal vs As C1.Win.C1FlexGrid.C1FlexGrid, ByVal ParamArray CardCols() As String) As String
        Dim lst As New List(Of String)
        For r As Integer = vs.Rows.Fixed To vs.Rows.Count - 1
            Dim s As String = vs.GetData(r, "CardID") & " " & Format(vs.GetData(r, "ToSupplyAmount"), "0.00")
            For Each c As String In CardCols
                s &= " " & CStr(vs.GetData(r, c))
            Next
            lst.Add(s)
        Next
        Return String.Join("|", lst)
    End Function

    <Fact>
    Public Sub List_GivesEachCardItsAmountAndTheTotals()
        Dim vs = OpenAndRefresh(Of frmPrepayCardToSupplyListForm)(New clsPrepayCardToSupplyEdit)
        Assert.Equal("PC001 50.00 0 1|PC002 280.00 1 2|合计 330.00 1 3", Rows(vs, "Card200", "Card50"))
    End Sub

    <Fact>
    Public Sub List2_GivesEachCardItsAmountAndTheTotals()
        Dim vs = OpenAndRefresh(Of frmPrepayCardToSupplyListForm2)(New clsPrepayCardToSupplyEdit2)
        Assert.Equal("PC001 50.00 1|PC002 280.00 2|合计 330.00 3", Rows(vs, "Card250"))
    End Sub

    <Fact>
    Public Sub List_KeepsOnlyAmountsWithinTheLimitSetOnTheForm()
        Dim vs = OpenAndRefresh(Of frmPrepayCardToSupplyListForm)(New clsPrepayCardToSupplyEdit,
            Sub(frm)
                CType(Ctl(frm, "chkIsLimitToSupplyAmount"), CheckBox).Checked = True
                Ctl(frm, "ueToSupplyLower").Value = 100
                Ctl(frm, "ueToSupplyUpper").Value = 300
            End Sub)
        Assert.Equal("PC002 280.00|合计 280.00", Rows(vs))
    End Sub

    <Fact>
    Public Sub AddNew_OpensTheTopUpOnTheListsCardAndMovesThroughTheList()
        Dim vs = OpenAndRefresh(Of frmPrepayCardToSupplyListForm2)(New clsPrepayCardToSupplyEdit2)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim dlg As frmPrepayCardSupply = Application.OpenForms.OfType(Of frmPrepayCardSupply).SingleOrDefault()
                               If dlg Is Nothing Then Exit Sub
                               t.Stop()
                               Dim Look = Sub() seen.Add(Ctl(dlg, "txtPrepayCardNo").Text & " " & Format(Ctl(dlg, "ueToSupplyAmount").Value, "0.00"))
                               Look()
                               CType(Ctl(dlg, "MoveToRecordEvent"), MoveToRecordEventHandler).Invoke(dlg, New MoveToRecordEventArgs(Enum_MoveButton.Next, 0, ""))
                               Look()
                               ' Close without the save question.
                               CType(Ctl(dlg, "Supply"), User.PSNote.clsPSNote).WholeModified = False
                               dlg.Close()
                           End Sub
        vs.Row = vs.Rows.Fixed
        t.Start()
        Run(Application.OpenForms.OfType(Of frmPrepayCardToSupplyListForm2).Single(), "DoAction", "AddNew")
        t.Dispose()
        Assert.Equal({"PC001 50.00", "PC002 280.00"}, seen)
    End Sub

End Class
