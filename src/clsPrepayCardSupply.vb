' Holds one prepaid-card top-up record from table crPrepayCardSupply, keeping every field in the
' base class's named property bag, which the constructor sets up. FillValue loads a record by
' number, adding joined card, business-type, handler and preparer columns, and copies each result
' column into the property of the same name. Save runs ValidBeforeSave first and only then sends
' the fields to a stored procedure that hands back the record number. ValidBeforeSave checks the
' input, the ledger-date system parameter, that SupplyID is unique, and the card's orders and
' usage flag. The shared GetNewSupplyID builds the next monthly ID, and GetEndAmount and
' GetSupplyAmount read one day's column from crDailyExpenditure for the current CardNo.
Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction
Imports ComFun.ModuleEnum

Imports Maintain
Imports Order

Public Class clsPrepayCardSupply
    Inherits User.PSNote.clsPSNote

    ''' <summary>
    ''' Sentinel that GetEndAmount returns when no daily row exists or the stored balance is null,
    ''' so callers must compare against it rather than against zero.
    ''' </summary>
    Public Const NullAmount As Integer = -100

    ''' <summary>
    ''' Returns True only when a row was found and copied; a missing dataset or an empty result
    ''' returns False without an alert, and an exception alerts and returns False.
    ''' </summary>
    Public Overrides Function FillValue(ByVal RecNo As Integer) As Boolean
        Dim Retu As Boolean

        '根据记录编号填值

        Dim sql As String
        Dim ds As DataSet

        ' The aliases CardPassword, HandlerID and HandlerName must equal the property names,
        ' because the loop below assigns each value by its column name.
        sql = "Select crPrepayCardSupply.*,"
        sql = sql & "crPrepayCard.CardID,"
        sql = sql & "crPrepayCard.Password As CardPassword,"
        sql = sql & "pbBusiType.BusiID,"
        sql = sql & "pbBusiType.BusiName,"
        sql = sql & "Handler.EmpID as HandlerID,"
        sql = sql & "Handler.EmpName As HandlerName,"
        sql = sql & "Preparer.UserID As PreparerID "
        sql = sql & "From crPrepayCardSupply Left Join pbBusiType On crPrepayCardSupply.BusiNo = pbBusiType.BusiNo "
        ' Joins on the card's text code stored in PrepayCardNo, not on the integer CardNo; the
        ' CardID setter writes PrepayCardNo too, keeping the two in step.
        sql = sql & "Left Join crPrepayCard On crPrepayCard.CardID = crPrepayCardSupply.PrepayCardNo "
        sql = sql & "Left Join pbEmployee As Handler On Handler.EmpNo = crPrepayCardSupply.HandlerNo "
        sql = sql & "Left Join pbSysUsers As Preparer On Preparer.UserNo = crPrepayCardSupply.PreparerNo "

        sql = sql & "Where crPrepayCardSupply.SupplyNo = " & RecNo

        ds = GetDataSet(sql)
        Try

            Dim dcs As DataColumnCollection
            Dim i As Integer
            Dim dr As DataRow

            ' Exit Try jumps straight to Finally with Retu still False.
            If ds Is Nothing Then Exit Try
            If ds.Tables.Count = 0 Then Exit Try
            If ds.Tables(0).Rows.Count = 0 Then Exit Try

            dr = ds.Tables(0).Rows(0)
            dcs = ds.Tables(0).Columns

            ' Copies every column by ordinal into the same-named property, passing the column's
            ' data type to vDBNull along with the value.
            For i = 0 To dcs.Count - 1
                Me.PropertyValue(dcs(i).ColumnName) = vDBNull(dr(i), dcs(i).DataType)
            Next

            Retu = True
            ' Cleared after the copy so that a freshly loaded record counts as unchanged.
            Me.Modified = False
        Catch ee As Exception
            AlertError(ee)
        Finally
            ' Dispose is wrapped in its own Try so that a Nothing dataset from a failed query
            ' cannot raise an error out of Finally.
            Try
                ds.Dispose()
            Catch ex As Exception
            End Try
        End Try

        Return Retu
    End Function

    ''' <summary>
    ''' The base class uses RecNo generically, for example in the duplicate check of
    ''' ValidBeforeSave, and here it maps onto SupplyNo.
    ''' </summary>
    Public Overrides Property RecNo As Integer
        Get
            Return SupplyNo
        End Get
        Set(ByVal Value As Integer)
            SupplyNo = Value
        End Set
    End Property

    Public Overrides Function Save(ByVal IsAddNew As Boolean) As Boolean
        Dim Retu As Boolean

        ' A failed validation returns before any database work; each check has already shown its
        ' own alert.
        If ValidBeforeSave() = False Then Return False

        Dim cmd As New SqlClient.SqlCommand

        Try

            cmd.CommandText = "spcr_SavecrPrepayCardSupply"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.AddWithValue("@SupplyNo", SupplyNo)
            ' InputOutput lets the procedure return the record number it used, which is read back
            ' after execution.
            cmd.Parameters("@SupplyNo").Direction = ParameterDirection.InputOutput

            cmd.Parameters.AddWithValue("@BusiNo", BusiNo)
            cmd.Parameters.AddWithValue("@SupplyID", SupplyID)
            cmd.Parameters.AddWithValue("@CardNo", CardNo)
            cmd.Parameters.AddWithValue("@SupplyDate", SupplyDate)
            ' The Double amount properties are sent as decimal(18,4) parameters rather than
            ' inferred by AddWithValue, so the server receives fixed-scale decimals instead of
            ' floats.
            cmd.Parameters.Add("@BeginAvgAmount", SqlDbType.Decimal)
            cmd.Parameters("@BeginAvgAmount").Precision = 18
            cmd.Parameters("@BeginAvgAmount").Scale = 4
            cmd.Parameters("@BeginAvgAmount").Value = BeginAvgAmount
            cmd.Parameters.Add("@MonthAvgAmount", SqlDbType.Decimal)
            cmd.Parameters("@MonthAvgAmount").Precision = 18
            cmd.Parameters("@MonthAvgAmount").Scale = 4
            cmd.Parameters("@MonthAvgAmount").Value = MonthAvgAmount
            cmd.Parameters.Add("@EndAmount", SqlDbType.Decimal)
            cmd.Parameters("@EndAmount").Precision = 18
            cmd.Parameters("@EndAmount").Scale = 4
            cmd.Parameters("@EndAmount").Value = EndAmount
            cmd.Parameters.AddWithValue("@IsNoEndAmount", IsNoEndAmount)
            cmd.Parameters.AddWithValue("@SupplyForDays", SupplyForDays)
            cmd.Parameters.Add("@ToSupplyAmount", SqlDbType.Decimal)
            cmd.Parameters("@ToSupplyAmount").Precision = 18
            cmd.Parameters("@ToSupplyAmount").Scale = 4
            cmd.Parameters("@ToSupplyAmount").Value = ToSupplyAmount
            cmd.Parameters.Add("@SupplyAmount", SqlDbType.Decimal)
            cmd.Parameters("@SupplyAmount").Precision = 18
            cmd.Parameters("@SupplyAmount").Scale = 4
            cmd.Parameters("@SupplyAmount").Value = SupplyAmount
            cmd.Parameters.AddWithValue("@Remark", Remark)

            cmd.Parameters.AddWithValue("@HandlerNo", HandlerNo)
            cmd.Parameters.AddWithValue("@PreparerNo", PreparerNo)

            ' On failure Exit Try leaves Retu False and SupplyNo unchanged.
            If ExecuteCommand(cmd, True) = False Then Exit Try

            ' A new record with SupplyNo 0 takes the number assigned by the procedure here;
            ' because this setter marks the record Modified, the flag has to be cleared after this
            ' line, not before.
            SupplyNo = CType(cmd.Parameters("@SupplyNo").Value, Integer)

            Me.Modified = False

            Retu = True
        Catch ee As Exception
            AlertError(ee)
        Finally
            cmd.Dispose()
        End Try

        Return Retu
    End Function

    ''' <summary>
    ''' These names drive the base class and the duplicate query in ValidBeforeSave; no name field
    ''' is configured for this table.
    ''' </summary>
    Protected Overrides Sub SetTableField()
        PropertyValue("TableName") = "crPrepayCardSupply"
        PropertyValue("RecNoFieldName") = "SupplyNo"
        PropertyValue("RecIDFieldName") = "SupplyID"
        PropertyValue("RecNameFieldName") = ""

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: required text, card validity, a positive amount and the ledger
    ''' date first, then the database lookups. The first failure stops validation, and Exit Function
    ''' returns Retu's default of False.
    ''' </summary>
    Public Overrides Function ValidBeforeSave() As Boolean

        Dim Retu As Boolean
        If IsEmptyStr(SupplyID) Then
            Alert("请输入记录编号。")
            Return False
        End If
        ' CardID is the text card code; the integer key CardNo is checked separately through
        ' clsPrepayCard next.
        If IsEmptyStr(CardID) Then
            Alert("请输入预付费卡号。")
            Return False
        End If

        Dim PPC As New clsPrepayCard

        If PPC.ValidRecord(CardNo) = False Then
            Alert("请输入有效的预付费卡号。")
            Return False
        End If

        ' The constructor default is 0, so a new record cannot be saved until an amount above zero
        ' is entered.
        If SupplyAmount <= 0 Then
            Alert("请输入充值金额，否则记录不能被保存。")
            Return False
        End If

        Dim vTDate As Date
        vTDate = CType(ReadSystemParam(ComFun.Enum_SystemParam.CR_Period), Date)
        ' Only the date parts are compared, so a SupplyDate at any hour of the ledger day passes
        ' and any other day fails.
        If SupplyDate.Date <> vTDate.Date Then
            Alert("当前台帐日期为：" & Format(vTDate, "yyyy年MM月dd日") & "。充值记录日期必须和当前台帐日期相同。")
            Exit Function
        End If

        Try
            ' Looks for another record, with a different number, that has the same SupplyID; for
            ' an unsaved record RecNo is 0, so every stored row with a non-zero number is
            ' compared. Apostrophes are doubled inside the quoted ID.
            Dim sql As String = "Select " & RecNoFieldName & " From " & TableName & " "

            sql = sql & "Where " & RecNoFieldName & " <> " & RecNo & " "
            sql = sql & "And " & RecIDFieldName & " = '" & Replace(SupplyID, "'", "''") & "' "

            Dim vExists As Integer = CInt(ExistsRecord2(sql))

            ' ERR_SqlError returns False with no extra alert here; a plain NoRecord falls through
            ' to the next check.
            Select Case vExists
                Case enum_ExistsRecord.Record
                    Alert("记录单编号：" & SupplyID & " 已存在。")
                    Return False
                Case enum_ExistsRecord.ERR_SqlError
                    Return False
            End Select
            '不能反复生成

            Dim vBusi As New clsBusiType
            ' The business type must exist according to clsBusiType.ValidRecord.
            If vBusi.ValidRecord(BusiNo) = False Then
                Alert("业务种类不存在。")
                Exit Function
            End If

            ' Requires at least one order phone-code row for this card whose order belongs to this
            ' business type; the WHERE test on crOrder.BusiNo drops rows with no matching order.
            sql = "Select Top 1 crOrder.OrderNo From crOrderTelCode Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
            sql = sql & " Where crOrderTelCode.CardNo = " & CardNo & " "
            sql = sql & " And crOrder.BusiNo = " & BusiNo & " "
            vExists = CInt(ExistsRecord2(sql))
            Select Case vExists
                Case enum_ExistsRecord.NoRecord
                    Alert("在业务：" & BusiName & " 的订单中没有编号为：" & CardID & " 的预付费卡。")
                    Exit Function
                Case enum_ExistsRecord.ERR_SqlError
                    Exit Function
            End Select

            sql = "Select Top 1 crOrder.OrderNo From crOrderTelCode Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
            sql = sql & " Where crOrderTelCode.CardNo = " & CardNo & " "
            sql = sql & " And crOrder.BusiNo = " & BusiNo & " "
            ' Any order for the card in this business type with a status other than 2 blocks the
            ' top-up, so every such order must have status 2.
            sql = sql & " And crOrder.OrderStatus <> " & 2 & " "
            vExists = CInt(ExistsRecord2(sql))
            Select Case vExists
                Case enum_ExistsRecord.Record
                    Alert("在预付费卡号：" & CardID & " 下存在没有开通的订单，不能对该卡进行充值。")
                    Exit Function
                Case enum_ExistsRecord.ERR_SqlError
                    Exit Function
            End Select

            ' The card row must exist and have IsUsed = 1.
            sql = "Select CardNo From crPrepayCard Where CardNo = " & CardNo & " "
            sql = sql & " And IsUsed = 1 "

            vExists = CInt(ExistsRecord2(sql))

            Select Case vExists
                Case enum_ExistsRecord.NoRecord
                    Alert("预付费卡号：" & CardID & " 不存在或者不能被使用，不能对该卡进行充值。")
                    Exit Function
                Case enum_ExistsRecord.ERR_SqlError
                    Exit Function
            End Select

            ' Reached only after every check above has passed.
            Retu = True

        Catch ee As Exception
            AlertError(ee)
        End Try

        Return Retu

    End Function

    ''' <summary>
    ''' Every property below reads and writes the bag entry of the same name; a setter returns early
    ''' when the value is unchanged and otherwise marks the record Modified.
    ''' </summary>
    Public Property SupplyNo() As Integer
        Get
            Return CType(Me.PropertyValue("SupplyNo"), Integer)
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.SupplyNo) Then Exit Property

            Me.PropertyValue("SupplyNo") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property SupplyID() As String
        Get
            Return CType(Me.PropertyValue("SupplyID"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.SupplyID) Then Exit Property

            Me.PropertyValue("SupplyID") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property BusiNo() As Integer
        Get
            Return CType(Me.PropertyValue("BusiNo"), Integer)
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.BusiNo) Then Exit Property

            Me.PropertyValue("BusiNo") = Value
            Me.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' BusiID, BusiName, HandlerID and HandlerName are filled only by FillValue's joins; Save does
    ''' not send them.
    ''' </summary>
    Public Property BusiID() As String
        Get
            Return CType(Me.PropertyValue("BusiID"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.BusiID) Then Exit Property

            Me.PropertyValue("BusiID") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property BusiName() As String
        Get
            Return CType(Me.PropertyValue("BusiName"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.BusiName) Then Exit Property

            Me.PropertyValue("BusiName") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property CardNo() As Integer
        Get
            Return CType(Me.PropertyValue("CardNo"), Integer)
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.CardNo) Then Exit Property

            Me.PropertyValue("CardNo") = Value
            Me.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' Besides CardID, the setter writes PrepayCardNo, the column that FillValue joins to
    ''' crPrepayCard.
    ''' </summary>
    Public Property CardID() As String
        Get
            Return CType(Me.PropertyValue("CardID"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.CardID) Then Exit Property

            Me.PropertyValue("CardID") = Value
            Me.PropertyValue("PrepayCardNo") = Value
            Me.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' Loaded from crPrepayCard.Password through the CardPassword alias; Save does not pass it to
    ''' the procedure.
    ''' </summary>
    Public Property CardPassword() As String
        Get
            Return CType(Me.PropertyValue("CardPassword"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.CardPassword) Then Exit Property

            Me.PropertyValue("CardPassword") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property SupplyDate() As Date
        Get
            Return CType(Me.PropertyValue("SupplyDate"), Date)
        End Get
        Set(ByVal Value As Date)
            If Value.Equals(Me.SupplyDate) Then Exit Property

            Me.PropertyValue("SupplyDate") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property BeginAvgAmount() As Double
        Get
            Return CType(Me.PropertyValue("BeginAvgAmount"), Double)
        End Get
        Set(ByVal Value As Double)
            If Value.Equals(Me.BeginAvgAmount) Then Exit Property

            Me.PropertyValue("BeginAvgAmount") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property MonthAvgAmount() As Double
        Get
            Return CType(Me.PropertyValue("MonthAvgAmount"), Double)
        End Get
        Set(ByVal Value As Double)
            If Value.Equals(Me.MonthAvgAmount) Then Exit Property

            Me.PropertyValue("MonthAvgAmount") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property EndAmount() As Double
        Get
            Return CType(Me.PropertyValue("EndAmount"), Double)
        End Get
        Set(ByVal Value As Double)
            If Value.Equals(Me.EndAmount) Then Exit Property

            Me.PropertyValue("EndAmount") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property IsNoEndAmount() As Boolean
        Get
            Return CType(Me.PropertyValue("IsNoEndAmount"), Boolean)
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(Me.IsNoEndAmount) Then Exit Property

            Me.PropertyValue("IsNoEndAmount") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property SupplyForDays() As Short
        Get
            Return CType(Me.PropertyValue("SupplyForDays"), Short)
        End Get
        Set(ByVal Value As Short)
            If Value.Equals(Me.SupplyForDays) Then Exit Property

            Me.PropertyValue("SupplyForDays") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property ToSupplyAmount() As Double
        Get
            Return CType(Me.PropertyValue("ToSupplyAmount"), Double)
        End Get
        Set(ByVal Value As Double)
            If Value.Equals(Me.ToSupplyAmount) Then Exit Property

            Me.PropertyValue("ToSupplyAmount") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property SupplyAmount() As Double
        Get
            Return CType(Me.PropertyValue("SupplyAmount"), Double)
        End Get
        Set(ByVal Value As Double)
            If Value.Equals(Me.SupplyAmount) Then Exit Property

            Me.PropertyValue("SupplyAmount") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property HandlerNo() As Integer
        Get
            Return CType(Me.PropertyValue("HandlerNo"), Integer)
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.HandlerNo) Then Exit Property

            Me.PropertyValue("HandlerNo") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property HandlerID() As String
        Get
            Return CType(Me.PropertyValue("HandlerID"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.HandlerID) Then Exit Property

            Me.PropertyValue("HandlerID") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property HandlerName() As String
        Get
            Return CType(Me.PropertyValue("HandlerName"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.HandlerName) Then Exit Property

            Me.PropertyValue("HandlerName") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property Remark() As String
        Get
            Return CType(Me.PropertyValue("Remark"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.Remark) Then Exit Property

            Me.PropertyValue("Remark") = Value
            Me.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' Builds the prefix, then the server date as yyMM, then a four-digit sequence taken from the
    ''' highest existing ID of length 10 with the same prefix and month. With the default two-letter
    ''' prefix, a highest ID of SPyyMM0041 gives SPyyMM0042, and no match gives SPyyMM0001.
    ''' </summary>
    Public Shared Function GetNewSupplyID(Optional ByVal sChar As String = "SP") As String
        Dim ds As DataSet
        Dim NewID As String

        Dim strMonth As String
        Dim sql As String

        Try
            strMonth = Format(ServerDate, "yyMM")

            sql = "Select Max(SupplyID) As SupplyID From crPrepayCardSupply "
            sql = sql & "Where SupplyID Like '" & Replace(sChar, "'", "''") & strMonth & "%' "
            sql = sql & "And Len(SupplyID) = 10 "

            ds = GetDataSet(sql)
            If IsNull(ds.Tables(0).Rows(0).Item("SupplyID")) Then
                NewID = sChar & strMonth & "0001"
            Else
                ' Takes the last four characters, adds one and zero-pads the result to four
                ' digits.
                NewID = sChar & strMonth & Format(Val(Microsoft.VisualBasic.Right(CType(ds.Tables(0).Rows(0).Item("SupplyID"), String), 4)) + 1, "0000")
            End If

            Return NewID
        Catch ex As Exception
            AlertError(ex)
            GoTo Exit_Try_1
        End Try

' Reached only after an exception has been alerted; it returns an empty string.
Exit_Try_1:
        Return ""
    End Function

    ''' <summary>
    ''' Reads one day's balance from the card's row for that year and month; the column name is
    ''' formed by appending the day, so day 7 reads EndAmount7.
    ''' </summary>
    Public Function GetEndAmount(ByVal iYear As Short, ByVal iMonth As Short, ByVal iDay As Short) As Double
        Dim sql As String
        Dim ds As DataSet

        sql = "Select EndAmount" & iDay & " From crDailyExpenditure "
        sql = sql & "Where [Year] = " & iYear & " And [Month] = " & iMonth & " And CardNo = " & Me.CardNo & " "

        ds = GetDataSet(sql)
        If ds Is Nothing Then Return NullAmount
        If ds.Tables.Count = 0 Then Return NullAmount
        If ds.Tables(0).Rows.Count = 0 Then Return NullAmount

        ' A null column also becomes NullAmount, which keeps "no balance recorded" apart from a
        ' real zero.
        Return CType(vDBNull(ds.Tables(0).Rows(0).Item(0), NullAmount), Double)

    End Function

    ''' <summary>
    ''' Splits the date into year, month and day and delegates to the overload above.
    ''' </summary>
    Public Function GetEndAmount(ByVal vDate As Date) As Double
        Return GetEndAmount(CShort(vDate.Year), CShort(vDate.Month), CShort(vDate.Day))
    End Function

    Public Function GetSupplyAmount(ByVal iYear As Short, ByVal iMonth As Short, ByVal iDay As Short) As Double
        Dim sql As String
        Dim ds As DataSet

        ' Uses the same column-per-day layout as GetEndAmount; day 7 reads Supply7.
        sql = "Select Supply" & iDay & " From crDailyExpenditure "
        sql = sql & "Where [Year] = " & iYear & " And [Month] = " & iMonth & " And CardNo = " & Me.CardNo & " "

        ds = GetDataSet(sql)
        ' Unlike GetEndAmount, a missing row or null value returns 0 here, so missing data reads
        ' the same as no top-up.
        If ds Is Nothing Then Return 0
        If ds.Tables.Count = 0 Then Return 0
        If ds.Tables(0).Rows.Count = 0 Then Return 0

        Return CType(vDBNull(ds.Tables(0).Rows(0).Item(0), 0), Double)
    End Function

    Public Function GetSupplyAmount(ByVal vDate As Date) As Double
        Return GetSupplyAmount(CShort(vDate.Year), CShort(vDate.Month), CShort(vDate.Day))
    End Function

    ''' <summary>
    ''' Registers every bag key with its default, and the typed getters depend on these entries.
    ''' SupplyDate starts at the local Now, which ValidBeforeSave must later find equal to the
    ''' ledger date.
    ''' </summary>
    Public Sub New()
        AddProp("SupplyNo", 0)
        AddProp("SupplyID", "")
        AddProp("BusiNo", 0)
        AddProp("BusiID", "")
        AddProp("BusiName", "")
        AddProp("CardNo", 0)
        AddProp("CardID", "")
        AddProp("CardPassword", "")
        AddProp("SupplyDate", Now)
        AddProp("BeginAvgAmount", 0.0)
        AddProp("MonthAvgAmount", 0.0)
        AddProp("EndAmount", 0.0)
        AddProp("IsNoEndAmount", False)
        AddProp("SupplyForDays", 3)
        AddProp("ToSupplyAmount", 0.0)
        AddProp("SupplyAmount", 0.0)
        AddProp("HandlerNo", 0)
        AddProp("HandlerID", "")
        AddProp("HandlerName", "")
        AddProp("Remark", "")
    End Sub
End Class
