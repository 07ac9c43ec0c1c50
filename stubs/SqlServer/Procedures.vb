' Stand-in for Microsoft SQL Server: the database's stored procedures and its table function, written in VB against the
' same SQLite file. Each runs in one transaction (Session.RunProcedure) and raises an exception where SQL Server would
' raise an error.
Imports System.Globalization

''' <summary>A stored procedure: its parameters in order ("@Name=" has a default) and its body, which returns the RETURN code.</summary>
Friend NotInheritable Class Procedure
    Public ReadOnly Parameters() As String
    Public ReadOnly Body As Func(Of Session, Integer)

    Public Sub New(ByVal Parameters As String, ByVal Body As Func(Of Session, Integer))
        Me.Parameters = Parameters.Split(","c)
        Me.Body = Body
    End Sub

    Public Function Declares(ByVal Name As String) As Boolean
        For Each p As String In Parameters
            If String.Equals(p.TrimEnd("="c), Name, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function
End Class

Friend Module Procedures

    Private Const ToSupplyParameters As String = "@BusiNo,@Year,@Month,@Day,@SupplyForDays,@OrderID,@TelCode,@CustomerName,@SalesName," &
        "@DocSalesName,@TelSalesName,@IsLimitToSupplyAmount,@ToSupplyLower,@ToSupplyUpper"
    Private Const ImportParameters As String = "@CardID,@BusiNo,@Year,@Month,@Day,"

    Friend ReadOnly All As New Dictionary(Of String, Procedure)(StringComparer.OrdinalIgnoreCase) From {
        {"spcr_SavecrPrepayCardSupply", New Procedure("@SupplyNo,@BusiNo,@SupplyID,@CardNo,@SupplyDate,@BeginAvgAmount,@MonthAvgAmount," &
            "@EndAmount,@IsNoEndAmount,@SupplyForDays,@ToSupplyAmount,@SupplyAmount,@Remark,@HandlerNo,@PreparerNo", AddressOf SavecrPrepayCardSupply)},
        {"spcr_DeletecrPrepayCardSupply", New Procedure("@SupplyNo", AddressOf DeletecrPrepayCardSupply)},
        {"spcr_SavecrPrepayCardTransfer", New Procedure("@TransferNo,@TransferID,@TransferDate,@BusiNo,@PrepayCardNo,@NewPrepayCardNo," &
            "@EndAmount,@NewEndAmount,@IsCombineToNew,@Remark,@HandlerNo,@PreparerNo", AddressOf SavecrPrepayCardTransfer)},
        {"spcr_TransferPrepayCard", New Procedure("@TransferNo,@UserNo", AddressOf TransferPrepayCard)},
        {"spcr_CreateToSupplyCardList", New Procedure(ToSupplyParameters & ",@PrepayCardNo=,@CardID=,@FilterString=,@SortString=", AddressOf CreateToSupplyCardList)},
        {"spcr_CreateToSupplyCardList2", New Procedure(ToSupplyParameters & ",@CardID,@FilterString,@SortString", AddressOf CreateToSupplyCardList2)},
        {"spcr_ImportPrepayCardConsume", New Procedure(ImportParameters & "@Consume", Function(s) ImportPrepayCard(s, "Consume"))},
        {"spcr_ImportPrepayCardEndAmount", New Procedure(ImportParameters & "@EndAmount", Function(s) ImportPrepayCard(s, "EndAmount"))},
        {"spcr_ImportPrepayCardSupply", New Procedure(ImportParameters & "@Supply", Function(s) ImportPrepayCard(s, "Supply"))}}

    ''' <summary>Table functions: they fill the named temp table with their rows.</summary>
    Friend ReadOnly TableFunctions As New Dictionary(Of String, Action(Of Session, String, List(Of Object)))(StringComparer.OrdinalIgnoreCase) From {
        {"CreateTableForDailyExpenditure2", AddressOf CreateTableForDailyExpenditure2}}

#Region " Top-ups and transfers "

    ''' <summary>Inserts the top-up when @SupplyNo is 0, else updates it; hands the number back in @SupplyNo.</summary>
    Private Function SavecrPrepayCardSupply(ByVal s As Session) As Integer
        s.SetOutput("@SupplyNo", SaveRow(s, "crPrepayCardSupply", "SupplyNo",
            "SupplyID,BusiNo,CardNo,PrepayCardNo=(Select CardID From crPrepayCard Where CardNo = @CardNo),SupplyDate,BeginAvgAmount," &
            "MonthAvgAmount,EndAmount,IsNoEndAmount,SupplyForDays,ToSupplyAmount,SupplyAmount,Remark,HandlerNo,PreparerNo"))
        Return 0
    End Function

    Private Function DeletecrPrepayCardSupply(ByVal s As Session) As Integer
        s.Execute("Delete From crPrepayCardSupply Where SupplyNo = @SupplyNo")
        Return 0
    End Function

    ''' <summary>Inserts or updates the transfer as the top-up above; IsSuccess and SupplyID are left alone.</summary>
    Private Function SavecrPrepayCardTransfer(ByVal s As Session) As Integer
        s.SetOutput("@TransferNo", SaveRow(s, "crPrepayCardTransfer", "TransferNo",
            "TransferID,TransferDate,BusiNo,PrepayCardNo,NewPrepayCardNo,EndAmount,NewEndAmount,IsCombineToNew,Remark,HandlerNo,PreparerNo"))
        Return 0
    End Function

    ''' <summary>
    ''' Inserts (number 0) or updates the row of Table numbered by the parameter @KeyColumn, each column set to the
    ''' parameter of its name or to the expression after "="; returns the row's number.
    ''' </summary>
    Private Function SaveRow(ByVal s As Session, ByVal Table As String, ByVal KeyColumn As String, ByVal Columns As String) As Integer
        Dim iNo As Integer = CInt(s.P("@" & KeyColumn))
        Dim names As New List(Of String), values As New List(Of String)
        For Each c As String In Columns.Split(","c)
            Dim k As Integer = c.IndexOf("="c)
            names.Add(If(k < 0, c, c.Substring(0, k)))
            values.Add(If(k < 0, "@" & c, c.Substring(k + 1)))
        Next
        If iNo = 0 Then
            iNo = NextNo(s, Table, KeyColumn)
            s.Execute("Insert Into " & Table & "(" & KeyColumn & "," & String.Join(",", names) & ") Values(@No," & String.Join(",", values) & ")", "@No", iNo)
        Else
            Dim sets As New List(Of String)
            For i As Integer = 0 To names.Count - 1
                sets.Add(names(i) & " = " & values(i))
            Next
            s.Execute("Update " & Table & " Set " & String.Join(",", sets) & " Where " & KeyColumn & " = @No", "@No", iNo)
        End If
        Return iNo
    End Function

    ''' <summary>The next number of a table's key column, as an identity column would give it.</summary>
    Private Function NextNo(ByVal s As Session, ByVal Table As String, ByVal KeyColumn As String) As Integer
        Return CInt(s.Scalar("Select IfNull(Max(" & KeyColumn & "), 0) + 1 From " & Table))
    End Function

    ''' <summary>
    ''' Carries out a saved transfer: the old card's balance (EndAmount) becomes a top-up of the new card, whose ID
    ''' the transfer keeps in SupplyID, and moves in the ledger on the transfer day: the old card's balance is 0, the
    ''' new card's its own (NewEndAmount) plus the old one's, topped up that day; the phone numbers the old card served
    ''' in orders of the business are bound to the new card as well, the new card is in use and the old one is not. A
    ''' transfer that is missing, already done, or between cards that don't qualify is refused with an error.
    ''' </summary>
    Private Function TransferPrepayCard(ByVal s As Session) As Integer
        Dim t As DataTable = s.Query("Select * From crPrepayCardTransfer Where TransferNo = @TransferNo")
        If t.Rows.Count = 0 Then Throw New DataException("转卡记录不存在。")
        Dim r As DataRow = t.Rows(0)
        If Dec(r("IsSuccess")) <> 0 Then Throw New DataException("转卡记录：" & CStr(r("TransferID")) & " 已经转卡。")
        Dim oBusiNo As Object = r("BusiNo")
        Dim oOld As Object = s.Scalar("Select CardNo From crPrepayCard Where CardID = @ID And BusiNo = @Busi", "@ID", r("PrepayCardNo"), "@Busi", oBusiNo)
        If oOld Is Nothing Then Throw New DataException("原卡号：" & CStr(r("PrepayCardNo")) & " 在预付费卡资料库中不存在。")
        Dim tNew As DataTable = s.Query("Select CardNo, CardID, IsUsed From crPrepayCard Where CardID = @ID And BusiNo = @Busi", "@ID", r("NewPrepayCardNo"), "@Busi", oBusiNo)
        If tNew.Rows.Count = 0 Then Throw New DataException("新卡号：" & CStr(r("NewPrepayCardNo")) & " 在预付费卡资料库中不存在。")
        Dim iNew As Integer = CInt(tNew.Rows(0)("CardNo")), sNewID As String = CStr(tNew.Rows(0)("CardID"))
        If iNew = CInt(oOld) Then Throw New DataException("原卡号和新卡号相同。")
        If Dec(r("IsCombineToNew")) <> 0 AndAlso Dec(tNew.Rows(0)("IsUsed")) = 0 Then
            Throw New DataException("新卡号：" & sNewID & " 未使用，不能把旧卡合并到新卡。")
        End If

        Dim sPrefix As String = "SP" & Now.ToString("yyMM")
        Dim oMax As Object = s.Scalar("Select Max(SupplyID) From crPrepayCardSupply Where SupplyID Like @Prefix || '%' And Length(SupplyID) = 10", "@Prefix", sPrefix)
        Dim sSupplyID As String = sPrefix & (If(oMax Is Nothing, 0, CInt(Val(Right(CStr(oMax), 4)))) + 1).ToString("0000")
        s.Execute("Insert Into crPrepayCardSupply(SupplyNo, SupplyID, BusiNo, CardNo, PrepayCardNo, SupplyDate, BeginAvgAmount, MonthAvgAmount," &
                  " EndAmount, IsNoEndAmount, SupplyForDays, ToSupplyAmount, SupplyAmount, HandlerNo, PreparerNo, Remark)" &
                  " Values(@SupplyNo, @SupplyID, @Busi, @New, @NewID, @Date, 0, 0, @NewEnd, 0, 0, 0, @Amount, @Handler, @UserNo, @Remark)",
                  "@SupplyNo", NextNo(s, "crPrepayCardSupply", "SupplyNo"), "@SupplyID", sSupplyID, "@Busi", oBusiNo, "@New", iNew, "@NewID", sNewID,
                  "@Date", r("TransferDate"), "@NewEnd", r("NewEndAmount"), "@Amount", r("EndAmount"), "@Handler", r("HandlerNo"),
                  "@Remark", "转卡：" & CStr(r("TransferID")))

        For Each line As DataRow In s.Query("Select OrderNo, TelCode From crOrderTelCode Where CardNo = @Old" &
                                             " And OrderNo In (Select OrderNo From crOrder Where BusiNo = @Busi)", "@Old", oOld, "@Busi", oBusiNo).Rows
            s.Execute("Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID)" &
                      " Select @Order, Max(EntryNo) + 1, @Tel, @New, @NewID From crOrderTelCode Where OrderNo = @Order",
                      "@Order", line("OrderNo"), "@Tel", line("TelCode"), "@New", iNew, "@NewID", sNewID)
        Next
        Dim dDate As Date = CDate(r("TransferDate")), sDay As String = CStr(dDate.Day)
        Const Row As String = " Where [Year] = @Y And [Month] = @M And CardNo = @Card And BusiNo = @Busi"
        s.Execute("Update crDailyExpenditure Set EndAmount" & sDay & " = 0" & Row, "@Y", dDate.Year, "@M", dDate.Month, "@Card", oOld, "@Busi", oBusiNo)
        If s.Scalar("Select CardNo From crDailyExpenditure" & Row, "@Y", dDate.Year, "@M", dDate.Month, "@Card", iNew, "@Busi", oBusiNo) Is Nothing Then
            s.Execute("Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo) Values(@Y, @M, @Card, @ID, @Busi)",
                      "@Y", dDate.Year, "@M", dDate.Month, "@Card", iNew, "@ID", sNewID, "@Busi", oBusiNo)
        End If
        s.Execute("Update crDailyExpenditure Set Supply" & sDay & " = IfNull(Supply" & sDay & ", 0) + @Amount, EndAmount" & sDay & " = @NewEnd + @Amount" & Row,
                  "@Y", dDate.Year, "@M", dDate.Month, "@Card", iNew, "@Busi", oBusiNo, "@Amount", r("EndAmount"), "@NewEnd", r("NewEndAmount"))
        s.Execute("Update crPrepayCard Set IsUsed = (CardNo = @New) Where CardNo In (@Old, @New)", "@Old", oOld, "@New", iNew)
        s.Execute("Update crPrepayCardTransfer Set IsSuccess = 1, SupplyID = @SupplyID Where TransferNo = @TransferNo", "@SupplyID", sSupplyID)
        Return 0
    End Function

#End Region

#Region " Cards to top up "

    ''' <summary>
    ''' Called two ways. With @PrepayCardNo (the top-up list): a row per card and order, then the phone numbers of
    ''' those orders. With @CardID (the second to-supply list): a row per card, filtered and sorted by the caller's
    ''' layout, then one row of totals.
    ''' </summary>
    Private Function CreateToSupplyCardList(ByVal s As Session) As Integer
        If s.Command.Parameters.Contains("@CardID") Then
            FillToSupply(s, "@CardID")
            s.Batch("Select Distinct BusiID, BusiName, CardID, BeginAvgAmount, BeginConsumeDays, ConsumeDays, MonthAvgAmount, EndAmount," &
                    " ToSupplyAmount, Card250 Into #Cards From #ToSupply Where 1 = 1" & Filter(s) &
                    " Select * From #Cards" & Sort(s, "CardID") &
                    " Select ToSupplyAmount = Sum(ToSupplyAmount), Card250 = Sum(Card250) From #Cards")
        Else
            FillToSupply(s, "@PrepayCardNo")
            s.Batch("Select OrderNo, CardID As PrepayCardNo, PrepayCardPwd, BeginAvgAmount, ConsumeDays, MonthAvgAmount, EndAmount, ToSupplyAmount," &
                    " OrderID, OrderDate, OrderStatus, CustomerID, CustomerName, TelSalesName, DocSalesName, SalesName From #ToSupply Order By CardID, OrderNo" &
                    " Select OrderNo, EntryNo, TelCode From crOrderTelCode Where OrderNo In (Select OrderNo From #ToSupply) Order By OrderNo, EntryNo")
        End If
        Return 0
    End Function

    ''' <summary>A row per card and order, filtered and sorted by the caller's layout; the phone numbers; the totals.</summary>
    Private Function CreateToSupplyCardList2(ByVal s As Session) As Integer
        FillToSupply(s, "@CardID")
        s.Batch("Select * Into #List From #ToSupply Where 1 = 1" & Filter(s) &
                " Select OrderNo, BusiID, BusiName, CardID, BeginAvgAmount, BeginConsumeDays, ConsumeDays, MonthAvgAmount, EndAmount, ToSupplyAmount," &
                " Card200, Card50, CustomerValue, OrderID, OrderDate, CustomerID, CustomerName, TelSalesName, DocSalesName, SalesName From #List" & Sort(s, "CardID, OrderNo") &
                " Select OrderNo, EntryNo, TelCode From crOrderTelCode Where OrderNo In (Select OrderNo From #List) Order By OrderNo, EntryNo" &
                " Select ToSupplyAmount = Sum(ToSupplyAmount), Card50 = Sum(Card50), Card200 = Sum(Card200) From #List")
        Return 0
    End Function

    Private Function Filter(ByVal s As Session) As String
        Dim sFilter As String = Text(s.P("@FilterString"))
        Return If(sFilter = "", "", " And (" & sFilter & ")")
    End Function

    Private Function Sort(ByVal s As Session, ByVal DefaultSort As String) As String
        Dim sSort As String = Text(s.P("@SortString"))
        Return " Order By " & If(sSort = "", DefaultSort, sSort)
    End Function

    ''' <summary>
    ''' Fills temp table ToSupply with the cards of the ledger month of @Year/@Month that are in orders of their
    ''' business, one row per card and order, matching the text filters (empty: any; otherwise a part of the text).
    ''' The amounts follow the top-up dialog: MonthAvgAmount is the month's consumption over the days with some, the
    ''' balance is that of the day before @Day, and ToSupplyAmount = @SupplyForDays * (BeginAvgAmount +
    ''' MonthAvgAmount) / 2 - balance, or @SupplyForDays * BeginAvgAmount - balance when the month has no
    ''' consumption yet. With
    ''' @IsLimitToSupplyAmount only amounts from @ToSupplyLower to @ToSupplyUpper are kept. Card250, Card200 and
    ''' Card50 count the cards of that value the amount takes.
    ''' </summary>
    Private Sub FillToSupply(ByVal s As Session, ByVal CardParameter As String)
        s.Execute("Create Temp Table ToSupply(OrderNo int, CardID text, PrepayCardPwd text, BusiID text, BusiName text, BeginAvgAmount decimal," &
                  " BeginConsumeDays int, ConsumeDays int, MonthAvgAmount decimal, EndAmount decimal, ToSupplyAmount decimal, Card250 int," &
                  " Card200 int, Card50 int, CustomerValue decimal, OrderID text, OrderDate datetime, OrderStatus int, CustomerID text," &
                  " CustomerName text, TelSalesName text, DocSalesName text, SalesName text)")
        Dim iDay As Integer = CInt(s.P("@Day"))
        Dim dPrev As Date = New Date(CInt(s.P("@Year")), CInt(s.P("@Month")), 1).AddMonths(-1)
        Dim sDays As String = ""
        For d As Integer = 1 To 31
            sDays &= ", E.Consume" & d & ", E.EndAmount" & d & ", P.Consume" & d & " As PrevConsume" & d
        Next
        Dim Like_ As Func(Of String, String, String) = Function(Column, Param) " And (" & Param & " = '' Or " & Column & " Like '%' || " & Param & " || '%')"
        Dim t As DataTable = s.Query(
            "Select O.OrderNo, C.CardID, C.Password, B.BusiID, B.BusiName, E.BeginAvgAmount, E.BeginAmount" & sDays & "," &
            " O.OrderID, O.OrderDate, O.OrderStatus, O.CustomerID, O.CustomerName," &
            " TelSales.EmpName As TelSalesName, DocSales.EmpName As DocSalesName, Sales.EmpName As SalesName" &
            " From crDailyExpenditure As E Inner Join crPrepayCard As C On C.CardNo = E.CardNo" &
            " Inner Join (Select Distinct OrderNo, CardNo From crOrderTelCode) As OT On OT.CardNo = E.CardNo" &
            " Inner Join crOrder As O On O.OrderNo = OT.OrderNo And O.BusiNo = E.BusiNo" &
            " Left Join pbBusiType As B On B.BusiNo = E.BusiNo" &
            " Left Join pbEmployee As Sales On Sales.EmpNo = O.SalesNo" &
            " Left Join pbEmployee As DocSales On DocSales.EmpNo = O.DocSalesNo" &
            " Left Join pbEmployee As TelSales On TelSales.EmpNo = O.TelSalesNo" &
            " Left Join crDailyExpenditure As P On P.CardNo = E.CardNo And P.BusiNo = E.BusiNo And P.[Year] = @PrevYear And P.[Month] = @PrevMonth" &
            " Where E.[Year] = @Year And E.[Month] = @Month And (@BusiNo = 0 Or E.BusiNo = @BusiNo)" &
            Like_("C.CardID", "@Card") & Like_("O.OrderID", "@OrderID") & Like_("O.CustomerName", "@CustomerName") &
            Like_("Sales.EmpName", "@SalesName") & Like_("DocSales.EmpName", "@DocSalesName") & Like_("TelSales.EmpName", "@TelSalesName") &
            " And (@TelCode = '' Or O.OrderNo In (Select OrderNo From crOrderTelCode Where TelCode Like '%' || @TelCode || '%'))",
            "@PrevYear", dPrev.Year, "@PrevMonth", dPrev.Month, "@Card", Text(s.P(CardParameter)), "@OrderID", Text(s.P("@OrderID")),
            "@CustomerName", Text(s.P("@CustomerName")), "@SalesName", Text(s.P("@SalesName")), "@DocSalesName", Text(s.P("@DocSalesName")),
            "@TelSalesName", Text(s.P("@TelSalesName")), "@TelCode", Text(s.P("@TelCode")))

        Dim iForDays As Integer = CInt(s.P("@SupplyForDays"))
        For Each r As DataRow In t.Rows
            Dim iConsumeDays As Integer = 0, iPrevDays As Integer = 0, dConsume As Decimal = 0
            For d As Integer = 1 To 31
                If Dec(r("Consume" & d)) <> 0 Then
                    iConsumeDays += 1
                    dConsume += Dec(r("Consume" & d))
                End If
                If Dec(r("PrevConsume" & d)) <> 0 Then iPrevDays += 1
            Next
            Dim dMonthAvg As Decimal = If(iConsumeDays = 0, 0D, dConsume / iConsumeDays)
            Dim dBeginAvg As Decimal = Dec(r("BeginAvgAmount"))
            ' The balance at the end of the day before; Null or -100 means it is not known.
            Dim oEnd As Object = If(iDay = 1, r("BeginAmount"), r("EndAmount" & (iDay - 1)))
            If oEnd IsNot DBNull.Value AndAlso Dec(oEnd) = -100 Then oEnd = DBNull.Value
            Dim oToSupply As Object = DBNull.Value
            If oEnd IsNot DBNull.Value Then
                oToSupply = iForDays * If(dMonthAvg = 0, dBeginAvg, (dBeginAvg + dMonthAvg) / 2) - Dec(oEnd)
            End If
            If CBool(s.P("@IsLimitToSupplyAmount")) AndAlso (oToSupply Is DBNull.Value OrElse
                Dec(oToSupply) < Dec(s.P("@ToSupplyLower")) OrElse Dec(oToSupply) > Dec(s.P("@ToSupplyUpper"))) Then Continue For
            Dim dAmount As Decimal = Math.Max(Dec(oToSupply), 0)
            Dim iCard200 As Integer = CInt(Math.Floor(dAmount / 200))
            s.Execute("Insert Into ToSupply Values(@OrderNo, @CardID, @Pwd, @BusiID, @BusiName, @BeginAvg, @PrevDays, @Days, @MonthAvg, @End, @ToSupply," &
                      " @Card250, @Card200, @Card50, @Value, @OrderID, @OrderDate, @OrderStatus, @CustomerID, @CustomerName, @TelSales, @DocSales, @Sales)",
                      "@OrderNo", r("OrderNo"), "@CardID", r("CardID"), "@Pwd", r("Password"), "@BusiID", r("BusiID"), "@BusiName", r("BusiName"),
                      "@BeginAvg", r("BeginAvgAmount"), "@PrevDays", iPrevDays, "@Days", iConsumeDays, "@MonthAvg", dMonthAvg, "@End", oEnd,
                      "@ToSupply", oToSupply, "@Card250", Math.Ceiling(dAmount / 250), "@Card200", iCard200,
                      "@Card50", Math.Ceiling((dAmount - 200 * iCard200) / 50), "@Value", dConsume, "@OrderID", r("OrderID"),
                      "@OrderDate", r("OrderDate"), "@OrderStatus", r("OrderStatus"), "@CustomerID", r("CustomerID"),
                      "@CustomerName", r("CustomerName"), "@TelSales", r("TelSalesName"), "@DocSales", r("DocSalesName"), "@Sales", r("SalesName"))
        Next
    End Sub

#End Region

#Region " The ledger "

    ''' <summary>
    ''' Writes one day's Consume, EndAmount or Supply of a card in the ledger. A card's first value of a month makes
    ''' its row for the month, which starts from the month before: BeginAmount its last known balance,
    ''' BeginAvgAmount its consumption over the days with some. Returns 200 when the card doesn't exist, 100 when it
    ''' is in no order of the business, 300 when the value can't be written, else 0.
    ''' </summary>
    Private Function ImportPrepayCard(ByVal s As Session, ByVal Column As String) As Integer
        Dim oCardNo As Object = s.Scalar("Select CardNo From crPrepayCard Where CardID = @CardID")
        If oCardNo Is Nothing Then Return 200
        If s.Scalar("Select crOrderTelCode.OrderNo From crOrderTelCode Inner Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo" &
                    " Where crOrderTelCode.CardNo = @CardNo And crOrder.BusiNo = @BusiNo", "@CardNo", oCardNo) Is Nothing Then Return 100
        Try
            Const Row As String = " Where [Year] = @Y And [Month] = @M And CardNo = @CardNo And BusiNo = @BusiNo"
            If s.Scalar("Select CardNo From crDailyExpenditure" & Row, "@Y", s.P("@Year"), "@M", s.P("@Month"), "@CardNo", oCardNo) Is Nothing Then
                Dim dPrev As Date = New Date(CInt(s.P("@Year")), CInt(s.P("@Month")), 1).AddMonths(-1)
                Dim oBegin As Object = Nothing, oBeginAvg As Object = Nothing
                Dim t As DataTable = s.Query("Select * From crDailyExpenditure" & Row, "@Y", dPrev.Year, "@M", dPrev.Month, "@CardNo", oCardNo)
                If t.Rows.Count > 0 Then
                    Dim iDays As Integer, dConsume As Decimal
                    For d As Integer = 31 To 1 Step -1
                        Dim v As Object = t.Rows(0)("EndAmount" & d)
                        If oBegin Is Nothing AndAlso v IsNot DBNull.Value AndAlso Dec(v) <> -100 Then oBegin = v
                        If Dec(t.Rows(0)("Consume" & d)) <> 0 Then
                            iDays += 1
                            dConsume += Dec(t.Rows(0)("Consume" & d))
                        End If
                    Next
                    If oBegin Is Nothing Then oBegin = t.Rows(0)("BeginAmount")
                    oBeginAvg = If(iDays = 0, 0D, dConsume / iDays)
                End If
                s.Execute("Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo, BeginAmount, BeginAvgAmount)" &
                          " Values(@Year, @Month, @CardNo, @CardID, @BusiNo, @Begin, @BeginAvg)", "@CardNo", oCardNo, "@Begin", oBegin, "@BeginAvg", oBeginAvg)
            End If
            s.Execute("Update crDailyExpenditure Set " & Column & CInt(s.P("@Day")) & " = @" & Column & Row,
                      "@Y", s.P("@Year"), "@M", s.P("@Month"), "@CardNo", oCardNo)
        Catch ex As Exception
            Return 300
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' CreateTableForDailyExpenditure2(BusiNo, Begin, End): the ledger's consumption from Begin to End, one row per
    ''' card and day (CardNo, BusiNo, Date, Consume); BusiNo 0 takes every business. Date is the day as text
    ''' 'yyyy-MM-dd', so that it lies between 'yyyy-MM-dd' and 'yyyy-MM-dd' as a datetime at midnight does.
    ''' </summary>
    Private Sub CreateTableForDailyExpenditure2(ByVal s As Session, ByVal Table As String, ByVal Args As List(Of Object))
        s.Execute("Create Temp Table " & Table & "(CardNo int, BusiNo int, [Date] datetime, Consume decimal)")
        Dim dEnd As Date = Date.Parse(CStr(Args(2)), CultureInfo.InvariantCulture)
        Dim d As Date = Date.Parse(CStr(Args(1)), CultureInfo.InvariantCulture)
        While d <= dEnd
            s.Execute("Insert Into " & Table & " Select CardNo, BusiNo, @Date, Consume" & d.Day & " From crDailyExpenditure" &
                      " Where [Year] = @Y And [Month] = @M And (@Busi = 0 Or BusiNo = @Busi)",
                      "@Date", d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), "@Y", d.Year, "@M", d.Month, "@Busi", Args(0))
            d = d.AddDays(1)
        End While
    End Sub

#End Region

    ''' <summary>A number, 0 for Null.</summary>
    Private Function Dec(ByVal v As Object) As Decimal
        If v Is Nothing OrElse v Is DBNull.Value Then Return 0
        Return Convert.ToDecimal(v, CultureInfo.InvariantCulture)
    End Function

    Private Function Text(ByVal v As Object) As String
        If v Is Nothing Then Return ""
        Return CStr(v)
    End Function

End Module
