Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction

''' <summary>
''' The database as the jobs use it: batches and stored procedures through ComFun's data functions, each test on a new
''' database file made from database/schema.sql.
''' </summary>
Public Class DatabaseTests
    Inherits TestDatabase

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so these four rows are in place at
    ''' the start of each test, alongside the schema's own seed rows.
    ''' </summary>
    Public Sub New()
        ' Business 3 (a seed row of the schema); card C001 is in order O1 (phone 1381), C002 is unused and in no order.
        Exec("Insert Into crPrepayCard(CardNo, CardID, Password, IsUsed, BusiNo) Values(1, 'C001', '1111', 1, 3)",
             "Insert Into crPrepayCard(CardNo, CardID, Password, IsUsed, BusiNo) Values(2, 'C002', '2222', 0, 3)",
             "Insert Into crOrder(OrderNo, OrderID, OrderDate, OrderStatus, CustomerName, BusiNo) Values(1, 'O1', '2024-01-02 00:00:00', 2, '客户1', 3)",
             "Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(1, 1, '1381', 1, 'C001')")
    End Sub

    ''' <summary>
    ''' Builds a stored procedure command from alternating name and value arguments, so the
    ''' arguments must come in complete pairs; an odd count reads past the end of the array on the
    ''' last name.
    ''' </summary>
    Private Shared Function Procedure(ByVal Name As String, ByVal ParamArray NameValue() As Object) As SqlCommand
        Dim cmd As New SqlCommand(Name) With {.CommandType = CommandType.StoredProcedure}
        ' The return value parameter is added first under a fixed name, so a caller can read the
        ' procedure's return code as "@ReturnValue" once the command has run, as the import test
        ' does.
        cmd.Parameters.AddWithValue("@ReturnValue", 0).Direction = ParameterDirection.ReturnValue
        For i As Integer = 0 To NameValue.Length - 1 Step 2
            ' AddWithValue takes the SQL type from the .NET value, so 10D goes as a decimal, 3S as
            ' a smallint and False as a bit; every parameter starts as input only.
            cmd.Parameters.AddWithValue(CStr(NameValue(i)), NameValue(i + 1))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Joins the column names in result order, so a single string comparison checks both the names
    ''' and their order, e.g. "CardID,TotalSum,Consume20240105".
    ''' </summary>
    Private Shared Function Columns(ByVal t As DataTable) As String
        Return String.Join(",", t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
    End Function

    <Fact>
    Public Sub ReportBatchReturnsItsResultSetsInOrderNamedByAlias()
        ' Both bills belong to card 1 on phone 1381; their PaidIn of 1250 and 300, divided by
        ' 100.0 in the batch, give 12.5 and 3.0.
        Exec("Insert Into crBillDetailNew Values(1, '1381', '2024-01-05 10:00:00', '2024-01-05 10:05:00', 1250, 3)",
             "Insert Into crBillDetailNew Values(1, '1381', '2024-01-06 09:00:00', '2024-01-06 09:01:00', 300, 3)")
        ' As frmPrepayCardDCSForm.3.vb builds it: Select … Into #Temp, the rows, the totals.
        Dim ds As DataSet = GetDataSet("Select crPrepayCard.CardID,TotalSum=Sum(Case When EndTime Between '2024-01-05' And '2024-01-06 23:59:59'  Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)" &
            ", Consume20240105=Sum(Case When EndTime Between '2024-01-05' And '2024-01-05 23:59:59'  Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)" &
            " Into #Temp From crBillDetailNew As BillDetail Left Join crPrepayCard On crPrepayCard.CardNo = BillDetail.CardNo " &
            "Where EndTime Between '2024-01-05' And '2024-01-06 23:59:59'  And crPrepayCard.BusiNo = 3  Group By crPrepayCard.CardID " &
            " Select * From #Temp Where 1 = 1  Select TotalSum=Sum(TotalSum),Consume20240105=Sum(Consume20240105) From #Temp Where 1 = 1 ")
        ' Select … Into #Temp returns no rows to the client, so only the two later Selects come
        ' back as tables.
        Assert.Equal(2, ds.Tables.Count)
        Assert.Equal("CardID,TotalSum,Consume20240105", Columns(ds.Tables(0)))
        ' An int divided by the literal 100.0 yields a SQL numeric, which arrives as Decimal:
        ' TotalSum is 12.5 + 3.0 = 15.5, while the column for 01-05 takes only the first bill,
        ' 12.5.
        Assert.Equal(New Object() {"C001", 15.5D, 12.5D}, ds.Tables(0).Rows(0).ItemArray)
        Assert.Equal("TotalSum,Consume20240105", Columns(ds.Tables(1)))
        ' The totals table sums the single card row, so its TotalSum equals that row's 15.5.
        Assert.Equal(15.5D, ds.Tables(1).Rows(0)("TotalSum"))
        ' Top 1 as the top-up checks send it (clsPrepayCardSupply.vb).
        Assert.Equal(ComFun.ModuleEnum.Enum_ExistsRecord.Record, ExistsRecord2("Select Top 1 crOrder.OrderNo From crOrderTelCode Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo  Where crOrderTelCode.CardNo = 1  And crOrder.BusiNo = 3 "))
        ' C002 has no crOrderTelCode row, so the left join returns nothing and the check reports
        ' NoRecord.
        Assert.Equal(ComFun.ModuleEnum.Enum_ExistsRecord.NoRecord, ExistsRecord2("Select Top 1 crOrder.OrderNo From crOrderTelCode Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo  Where crOrderTelCode.CardNo = 2  And crOrder.BusiNo = 3 "))
    End Sub

    <Fact>
    Public Sub SaveInsertsWithNumberZeroUpdatesByNumberAndDeleteRemoves()
        ' Only the supply number and the amount change between the two calls; every other argument
        ' stays the same.
        Dim Save = Function(No As Integer, Amount As Decimal) Procedure("spcr_SavecrPrepayCardSupply", "@SupplyNo", No, "@BusiNo", 3, "@SupplyID", "SP24010001",
            "@CardNo", 1, "@SupplyDate", #1/5/2024 10:30:00 AM#, "@BeginAvgAmount", 10D, "@MonthAvgAmount", 6D, "@EndAmount", 20D, "@IsNoEndAmount", False,
            "@SupplyForDays", 3S, "@ToSupplyAmount", 4D, "@SupplyAmount", Amount, "@Remark", "", "@HandlerNo", 0, "@PreparerNo", 1)
        Dim cmd As SqlCommand = Save(0, 50D)
        ' Procedure adds every parameter as input only, so @SupplyNo must be switched to
        ' InputOutput before the number the procedure assigns can be read back.
        cmd.Parameters("@SupplyNo").Direction = ParameterDirection.InputOutput
        Assert.True(ExecuteCommand(cmd, True))
        ' Sending 0 creates a new record; the number that comes back must differ from 0.
        Dim iNo As Integer = CInt(cmd.Parameters("@SupplyNo").Value)
        Assert.NotEqual(0, iNo)
        ' Sending the returned number with 80 makes the procedure change that record instead of
        ' adding a second one.
        cmd = Save(iNo, 80D)
        cmd.Parameters("@SupplyNo").Direction = ParameterDirection.InputOutput
        Assert.True(ExecuteCommand(cmd, True))
        ' The number comes back unchanged, and the table afterwards holds a single row with the
        ' new amount.
        Assert.Equal(iNo, CInt(cmd.Parameters("@SupplyNo").Value))
        Dim t As DataTable = GetDataSet("Select SupplyNo, PrepayCardNo, SupplyAmount, SupplyDate From crPrepayCardSupply").Tables(0)
        ' @CardNo was sent as 1, yet PrepayCardNo holds "C001", so the procedure stores the card's
        ' ID rather than its number.
        Assert.Equal(New Object() {iNo, "C001", 80D, #1/5/2024 10:30:00 AM#}, t.Rows(0).ItemArray)
        Assert.Equal(1, t.Rows.Count)
        ' clsPrepayCardSupply2.vb deletes by the procedure's name and the number as text.
        Assert.True(ExecuteCommand("spcr_DeletecrPrepayCardSupply " & CStr(iNo), True))
        ' After the delete, no supply row is left.
        Assert.Equal(0, GetDataSet("Select SupplyNo From crPrepayCardSupply").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub TransferMovesTheBalanceToTheNewCardOnce()
        ' Saves a transfer of the 35.5 balance from C001 to the unused C002. Number 0 creates it,
        ' and the next line makes the assigned number readable.
        Dim cmd As SqlCommand = Procedure("spcr_SavecrPrepayCardTransfer", "@TransferNo", 0, "@TransferID", "PT24010001", "@TransferDate", #1/5/2024#,
            "@BusiNo", 3, "@PrepayCardNo", "C001", "@NewPrepayCardNo", "C002", "@EndAmount", 35.5D, "@NewEndAmount", 0D, "@IsCombineToNew", False,
            "@Remark", "", "@HandlerNo", 0, "@PreparerNo", 1)
        cmd.Parameters("@TransferNo").Direction = ParameterDirection.InputOutput
        Assert.True(ExecuteCommand(cmd, True))
        Dim iNo As Integer = CInt(cmd.Parameters("@TransferNo").Value)
        ' The saved transfer is carried out by its number in a second call.
        Assert.True(ExecuteCommand(Procedure("spcr_TransferPrepayCard", "@TransferNo", iNo, "@UserNo", 1), True))

        Dim r As DataRow = GetDataSet("Select IsSuccess, SupplyID From crPrepayCardTransfer").Tables(0).Rows(0)
        Assert.True(CBool(r("IsSuccess")))
        Dim s As DataRow = GetDataSet("Select SupplyID, PrepayCardNo, SupplyAmount From crPrepayCardSupply").Tables(0).Rows(0)
        ' The transfer writes one supply row with the same SupplyID as the transfer row, for the
        ' new card, and with the old card's 35.5 balance.
        Assert.Equal(New Object() {r("SupplyID"), "C002", 35.5D}, s.ItemArray)
        ' The new card now serves the old card's phone and is in use; the old one is not.
        Assert.Equal(ComFun.ModuleEnum.Enum_ExistsRecord.Record, ExistsRecord2("Select OrderNo From crOrderTelCode Where CardID = 'C002' And TelCode = '1381'"))
        ' C001 no longer counts as in use.
        Assert.Equal(ComFun.ModuleEnum.Enum_ExistsRecord.NoRecord, ExistsRecord2("Select CardNo From crPrepayCard Where IsUsed = 1 And CardID = 'C001'"))
        ' Done already: refused, and nothing changes.
        Assert.False(ExecuteCommand(Procedure("spcr_TransferPrepayCard", "@TransferNo", iNo, "@UserNo", 1)))
        ' The refused second run leaves the supply count at one.
        Assert.Equal(1, GetDataSet("Select SupplyNo From crPrepayCardSupply").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub ImportWritesTheDayAndReturnsTheCodeOfAnUnknownCard()
        ' Every call imports 12.5 for 2024-01-07 in business 3; only the card ID changes.
        Dim Import = Function(CardID As String) Procedure("spcr_ImportPrepayCardConsume", "@CardID", CardID, "@BusiNo", 3, "@Year", 2024, "@Month", 1, "@Day", 7, "@Consume", 12.5D)
        Dim codes As New List(Of Integer)
        For Each sCard As String In {"C001", "C002", "C999"}
            Dim cmd As SqlCommand = Import(sCard)
            ' All three calls succeed at the command level, including those for the unknown and
            ' the unordered card. The outcome is reported only through the return code.
            Assert.True(ExecuteCommand(cmd))
            ' The return value is read after execution, giving 0 for C001.
            codes.Add(CInt(cmd.Parameters("@ReturnValue").Value))
        Next
        ' 100: in no order of the business; 200: not a card.
        Assert.Equal(New Integer() {0, 100, 200}, codes)
        ' Day 7 selects the column that is written: C001's row holds 12.5 in Consume7, while
        ' Consume6 stays null.
        Dim t As DataTable = GetDataSet("Select PrepayCardNo, Consume7, Consume6 From crDailyExpenditure Where [Year] = 2024 And [Month] = 1").Tables(0)
        Assert.Equal(New Object() {"C001", 12.5D, DBNull.Value}, t.Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub ToSupplyListGivesEachCallerItsResultSets()
        ' Average 10 last month; this month 5 and 7 on two days; balance 20 after the 3rd: 3 days need 3 * (10 + 6) / 2 - 20 = 4.
        Exec("Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo, BeginAmount, BeginAvgAmount, Consume1, Consume2, Consume3, EndAmount3)" &
             " Values(2024, 1, 1, 'C001', 3, 30, 10, 5, 0, 7, 20)")
        ' The two callers name the card filter differently (@PrepayCardNo and @CardID), so the
        ' parameter name is passed in. @TelCode is "138" and still returns phone 1381's card.
        Dim Args = Function(CardParameter As String) Procedure("spcr_CreateToSupplyCardList", "@BusiNo", 3, "@Year", 2024, "@Month", 1, "@Day", 4, "@SupplyForDays", 3,
            "@OrderID", "", "@TelCode", "138", CardParameter, "", "@CustomerName", "", "@SalesName", "", "@DocSalesName", "", "@TelSalesName", "",
            "@IsLimitToSupplyAmount", False, "@ToSupplyLower", 0D, "@ToSupplyUpper", 0D)
        ' frmPrepayCardSupplyListForm.3.vb: a row per card and order, then the phones of the orders.
        Dim ds As DataSet = GetDataSet(Args("@PrepayCardNo"))
        ' One table holds the rows per card and order; the second holds the phones of those
        ' orders.
        Assert.Equal(2, ds.Tables.Count)
        Dim r As DataRow = ds.Tables(0).Rows(0)
        ' Two of the three days have nonzero consumption, so ConsumeDays is 2 and the month
        ' average is (5 + 0 + 7) / 2 = 6; ToSupplyAmount is 3 * (10 + 6) / 2 - 20 = 4.
        Assert.Equal(New Object() {"C001", "1111", 2, 6D, 20D, 4D, "O1"}, New Object() {r("PrepayCardNo"), r("PrepayCardPwd"), r("ConsumeDays"), r("MonthAvgAmount"), r("EndAmount"), r("ToSupplyAmount"), r("OrderID")})
        Assert.Equal("1381", ds.Tables(1).Rows(0)("TelCode"))
        ' frmPrepayCardToSupplyListForm2.2.vb: a row per card with the layout's filter, then the totals.
        Dim cmd As SqlCommand = Args("@CardID")
        ' This caller sends two extra parameters. The filter "ToSupplyAmount > 3" keeps C001,
        ' whose amount is 4.
        cmd.Parameters.AddWithValue("@FilterString", "ToSupplyAmount > 3")
        cmd.Parameters.AddWithValue("@SortString", "")
        ds = GetDataSet(cmd)
        Assert.Equal("C001", ds.Tables(0).Rows(0)("CardID"))
        ' The totals table sums only the card that the filter kept, so ToSupplyAmount totals 4.
        Assert.Equal(New Object() {4D, 1D}, New Object() {ds.Tables(1).Rows(0)("ToSupplyAmount"), ds.Tables(1).Rows(0)("Card250")})
    End Sub

End Class
