Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports PrepayCard

''' <summary>
''' Card transfers (预费卡转卡记录维护): the dialog saves a transfer and executes it, the list shows it,
''' ValidBeforeSave refuses what may not be saved and an executed transfer can't be deleted. Each test
''' runs on a new database with two orders of business 1: card C1001 (balance 150.50 on the ledger
''' date) and C1003 (80) in use, C1002 unused.
''' </summary>
Public Class TransferTests
    Inherits TestDatabase

    ''' <summary>
    ''' The ledger date, read from the CR_Period system parameter. The ledger rows, every transfer
    ''' date and every balance check take it from here, so the tests follow whatever date the schema
    ''' seeds.
    ''' </summary>
    Private ReadOnly mDate As Date

    Public Sub New()
        User.ModulePublic.SignIn("admin")
        mDate = CDate(ReadSystemParam(Enum_SystemParam.CR_Period))
        ' Picks the ledger column of that day. For example, a ledger date on the 15th writes
        ' EndAmount15, so the seeded 150.5 and 80 are the balances on the ledger date itself.
        Dim sDay As String = CStr(mDate.Day)
        For Each sSQL As String In New String() {
            "Insert Into crPrepayCard(CardNo, CardID, Password, IsUsed, BusiNo) Values(101, 'C1001', '1', 1, 1), (102, 'C1002', '2', 0, 1), (103, 'C1003', '3', 1, 1)",
            "Insert Into crOrder(OrderNo, OrderID, OrderDate, OrderStatus, BusiNo) Values(201, 'OD1', '2024-01-01 00:00:00', 2, 1), (202, 'OD2', '2024-01-01 00:00:00', 2, 1)",
            "Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(201, 1, '1381', 101, 'C1001'), (202, 1, '1391', 103, 'C1003')",
            "Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo, EndAmount" & sDay & ") Values(" & mDate.Year & ", " & mDate.Month & ", 101, 'C1001', 1, 150.5), " &
                "(" & mDate.Year & ", " & mDate.Month & ", 103, 'C1003', 1, 80)"}
            ' Each insert is asserted, so a fixture that fails stops the test here instead of
            ' letting it run on partial data.
            Assert.True(ExecuteCommand(sSQL, True))
        Next
    End Sub

    ''' <summary>The balance of a card on the ledger date, as the dialog reads it.</summary>
    Private Function Balance(ByVal CardNo As Integer) As Double
        ' A fresh supply object with only CardNo set reads the ledger the same way the dialog
        ' does.
        Dim oSupply As New clsPrepayCardSupply
        oSupply.CardNo = CardNo
        Return oSupply.GetEndAmount(mDate)
    End Function

    ''' <summary>A transfer of C1001 to the unused card C1002 on the ledger date, which may be saved.</summary>
    Private Function NewTransfer(ByVal TransferID As String) As clsPrepayCardTransfer
        ' Every field is set so that ValidBeforeSave accepts it. EndAmount equals C1001's seeded
        ' balance, and C1002 is unused and has no ledger row. Each refusal case below changes just
        ' one of these fields.
        Dim oTransfer As New clsPrepayCardTransfer
        oTransfer.TransferID = TransferID
        oTransfer.TransferDate = mDate
        oTransfer.BusiNo = 1
        oTransfer.PrepayCardNo = "C1001"
        oTransfer.NewPrepayCardNo = "C1002"
        oTransfer.EndAmount = 150.5
        Return oTransfer
    End Function

    <Fact>
    Public Sub TransferIsSavedListedAndExecuted()
        ' The list the menu item opens, and the dialog wired to it as the framework wires it.
        Call New clsPrepayCardTransferEdit().ShowList()
        ' Single also asserts that ShowList opened exactly one list form.
        Dim lf As frmPrepayCardTransferListForm = Application.OpenForms.OfType(Of frmPrepayCardTransferListForm)().Single()
        Dim dlg As New frmPrepayCardTransfer
        Dim oSaved As User.PSNote.IPSNote = Nothing
        ' Keeps the saved note for the execution step below and refreshes the list with it, so the
        ' list row comes from the note just saved.
        AddHandler dlg.RefreshClass, Sub(sender As Object, e As RefreshClassEventArgs)
                                         oSaved = e.Note
                                         lf.RefreshList(e.Note, lf.Columns)
                                     End Sub
        ' The business type is chosen and the balance calculated before the new card is entered
        ' and the save runs. The list later shows that balance as 150.50.
        dlg.Action = Enum_Action.AddNew
        CType(Ctl(dlg, "ucmbBusiType"), Infragistics.Win.UltraWinEditors.UltraComboEditor).SelectedIndex = 0
        CType(Ctl(dlg, "txtPrepayCardNo"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "C1001"
        Run(dlg, "btnCalcEndAmount_Click")
        CType(Ctl(dlg, "txtNewPrepayCardNo"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = "C1002"
        Assert.True(dlg.Save(False))

        Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = lf.ListControl
        ' One fixed header row plus the one saved transfer. The row's UserData carries the record
        ' number of that transfer.
        Assert.Equal(2, vs.Rows.Count)
        Assert.Equal(oSaved.RecNo, vs.Rows(1).UserData)
        ' GetDataDisplay returns the grid's formatted text, which is why the amount is "150.50"
        ' and not 150.5.
        Assert.Equal({"CMS", "C1001", "150.50", "C1002"}, {"BusiID", "PrepayCardNo", "EndAmount", "NewPrepayCardNo"}.Select(Function(c) vs.GetDataDisplay(1, vs.Cols.IndexOf(c))).ToArray())
        lf.Close()

        ' 执行转卡 on the saved transfer moves the balance to the new card.
        dlg.Action = Enum_Action.Modify
        ' Reloads the saved record in Modify mode so that the transfer acts on a stored record.
        dlg.Display(oSaved.RecNo)
        Run(dlg, "btnTransfer_Click")
        Assert.Equal("成功", CType(Ctl(dlg, "lblTransferStatus"), Label).Text)
        ' The whole balance moves: C1001 goes from 150.5 to 0, and C1002 goes from 0 to 150.5.
        Assert.Equal(0, Balance(101))
        Assert.Equal(150.5, Balance(102))
        ' The inner join returns a row only once execution has linked the transfer to a supply
        ' record through SupplyID.
        Dim ds As DataSet = GetDataSet("Select IsSuccess, SupplyAmount From crPrepayCardTransfer Inner Join crPrepayCardSupply On crPrepayCardSupply.SupplyID = crPrepayCardTransfer.SupplyID")
        Assert.Equal(True, ds.Tables(0).Rows(0)("IsSuccess"))
        ' The literal is Decimal so that it compares equal to the value as the data set holds it.
        Assert.Equal(150.5D, ds.Tables(0).Rows(0)("SupplyAmount"))
        dlg.Dispose()
    End Sub

    <Fact>
    Public Sub NextTransferInTheDialogKeepsTheCombineChoiceShown()
        ' The dialog is never shown. The same instance saves two transfers in a row, and the
        ' combine box is ticked only once, before the first.
        Dim dlg As New frmPrepayCardTransfer
        dlg.Action = Enum_Action.AddNew
        CType(Ctl(dlg, "ucmbBusiType"), Infragistics.Win.UltraWinEditors.UltraComboEditor).SelectedIndex = 0
        CType(Ctl(dlg, "chkNewCombineOld"), CheckBox).Checked = True
        ' The cards swap roles, so each save combines into a card that is already in use.
        For Each sCards As String() In {New String() {"C1001", "C1003"}, New String() {"C1003", "C1001"}}
            Run(dlg, "btnNewID_Click")
            CType(Ctl(dlg, "txtPrepayCardNo"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = sCards(0)
            Run(dlg, "btnCalcEndAmount_Click")
            CType(Ctl(dlg, "txtNewPrepayCardNo"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text = sCards(1)
            Dim bSaved As Boolean
            ' Nothing means the save showed no message box.
            Assert.Null(Answered(Sub() bSaved = dlg.Save(False)))
            Assert.True(bSaved)
        Next
        ' Ordered by TransferNo, so the first and the second save each kept the combine choice.
        Assert.Equal({True, True}, Column("Select IsCombineToNew From crPrepayCardTransfer Order By TransferNo").Select(Function(v) CBool(v)))
        ' The next transfer shows a new number of its own.
        Dim sNextID As String = CType(Ctl(dlg, "txtTransferID"), Infragistics.Win.UltraWinEditors.UltraTextEditor).Text
        Assert.DoesNotContain(sNextID, Column("Select TransferID From crPrepayCardTransfer").Select(Function(v) CStr(v)))
        dlg.Dispose()
    End Sub

    <Fact>
    Public Sub ValidBeforeSaveRefusesWhatMayNotBeSaved()
        ' PT0001 is saved first so that the duplicate-ID case has a record to collide with. PT0002
        ' then passes with no message.
        Assert.True(NewTransfer("PT0001").Save(True))
        Assert.Null(Answered(Sub() Assert.True(NewTransfer("PT0002").ValidBeforeSave())))

        ' Each key is the start of the expected message. Each action breaks exactly one rule of
        ' the valid base. Combining into C1002 fails because that card is unused.
        Dim cases As New Dictionary(Of String, Action(Of clsPrepayCardTransfer)) From {
            {"请输入记录单代码。", Sub(o) o.TransferID = ""},
            {"当前台帐日期为", Sub(o) o.TransferDate = mDate.AddDays(-1)},
            {"记录单编号：PT0001 已存在。", Sub(o) o.TransferID = "PT0001"},
            {"业务种类不存在。", Sub(o) o.BusiNo = 9},
            {"在业务： 的订单中没有编号为：C1002 的预付费卡。", Sub(o) o.PrepayCardNo = "C1002"},
            {"新卡号：C1002 在预付费卡资料库中不存在，或者状态为未使用", Sub(o) o.IsCombineToNew = True},
            {"在业务： 的订单中已经使用编号为：C1003 的预付费卡", Sub(o) o.NewPrepayCardNo = "C1003"}}
        For Each c As KeyValuePair(Of String, Action(Of clsPrepayCardTransfer)) In cases
            Dim oTransfer As clsPrepayCardTransfer = NewTransfer("PT0002")
            c.Value.Invoke(oTransfer)
            ' Starting at True proves that Save really returned False rather than leaving the flag
            ' untouched.
            Dim bSaved As Boolean = True
            Assert.StartsWith(c.Key, Answered(Sub() bSaved = oTransfer.Save(True)))
            Assert.False(bSaved)
        Next

        ' A save that the database refuses is not taken for done.
        Assert.True(ExecuteCommand("Create Unique Index Refused On crPrepayCardTransfer(PrepayCardNo)"))
        ' PT0001 already holds C1001, so the new index makes the database refuse the insert of
        ' PT0002. The message passes on the database's own text.
        Dim bRefused As Boolean = True
        Assert.Contains("UNIQUE", Answered(Sub() bRefused = NewTransfer("PT0002").Save(True)))
        Assert.False(bRefused)

        ' A replacing card may have no row in the ledger yet, not even of another business.
        Assert.True(ExecuteCommand("Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo) Values(2024, 1, 102, 'C1002', 2)"))
        ' A single ledger row of another business and month is enough to refuse C1002 as the new
        ' card.
        Assert.StartsWith("在预付费卡充值、消费、余额一览表中存在编号为：C1002", Answered(Sub() Assert.False(NewTransfer("PT0002").ValidBeforeSave())))
        ' Only PT0001 exists, so none of the refused saves wrote a row.
        Assert.Equal(1, GetDataSet("Select TransferNo From crPrepayCardTransfer").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ExecutedTransferIsNotDeleted()
        ' Both records transfer C1001 to C1002, but only oDone is executed, by calling the stored
        ' procedure directly.
        Dim oDone As clsPrepayCardTransfer = NewTransfer("PT0001"), oOpen As clsPrepayCardTransfer = NewTransfer("PT0002")
        Assert.True(oDone.Save(True))
        Assert.True(oOpen.Save(True))
        Dim cmd As New SqlClient.SqlCommand("spcr_TransferPrepayCard")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@TransferNo", oDone.TransferNo)
        cmd.Parameters.AddWithValue("@UserNo", 1)
        Assert.True(ExecuteCommand(cmd, True))

        Dim edit As New clsPrepayCardTransferEdit
        Dim bDeleted As Boolean = True
        ' Deleting an executed transfer is refused with this message. The next line shows that its
        ' ID can still be looked up.
        Assert.Equal("该记录已经被成功转卡不能被删除。", Answered(Sub() bDeleted = edit.Delete(oDone.TransferNo)))
        Assert.False(bDeleted)
        Assert.Equal("PT0001", oDone.GetRecIDFromNo(oDone.TransferNo))
        Assert.Null(Answered(Sub() Assert.True(edit.Delete(oOpen.TransferNo))))
        ' Once the record is deleted, its number no longer yields an ID and the lookup returns an
        ' empty string.
        Assert.Equal("", oOpen.GetRecIDFromNo(oOpen.TransferNo))
    End Sub

End Class
