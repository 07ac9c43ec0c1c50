' Fills this form's grids and keeps its toolbar in step with the user's rights. FillList builds
' one SQL query from SelectString plus the report filter, the mDisp criteria, the user's
' data-scope right and the report sort. It loads the result into vslst, optionally selects a
' lookup row, then writes a diary entry with the outcome and row count. FillvsCard runs a stored
' procedure and turns its two result tables into vsCard rows with a joined list of tel codes.
' FillvsEnd builds a query whose columns depend on a day range and appends the results to vsEnd
' after calling InitialvsEnd.
Imports System.Data.SqlClient
Imports ComFun.ModuleEnum
Imports ComFun.ModuleMDIForm
Imports ComFun.ModuleCommonFunction
Imports User.ModulePublic
Imports User.UserDiary.UserDiary
Imports ComFun.clsPSObject
Imports ComFun.clsPSObjectCollection
Imports ReportSetup.ModulePrint.ModuleFlexPrint
Partial Public Class frmPrepayCardSupplyListForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm


#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' Grid of cards to be supplied, filled by FillvsCard: columns 0 to 15 hold card and order
    ''' values, and each row's UserData holds the OrderNo.
    ''' </summary>
    Public WithEvents vsCard As ReportSetup.PSFlexGrid
    ''' <summary>
    ''' Grid of daily balances, filled by FillvsEnd, which writes cells by column name, so it needs
    ''' a column named after each selected field.
    ''' </summary>
    Public WithEvents vsEnd As ReportSetup.PSFlexGrid
#End Region

#Region "  权限设置 "
    ''' <summary>
    ''' 设置工具条的相关权限
    ''' </summary>
    Private Sub EnableActionTools()

        ' bStatus is reused for one right after another. Each tool exists both on the "Toolbar"
        ' bar and in a popup menu, and both copies get the same value so they stay in step.
        Dim bStatus As Boolean
        bStatus = CurUser.HasRight(User.Enum_UserRight.Add, Title)
        With CType(uMenu.Toolbars("MainMenu").Tools("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
            uMenu.Toolbars("Toolbar").Tools("AddNew").SharedProps.Enabled = bStatus
            .Tools("AddNew").SharedProps.Enabled = bStatus
            bStatus = CurUser.HasRight(User.Enum_UserRight.Modify, Title)
            uMenu.Toolbars("Toolbar").Tools("Modify").SharedProps.Enabled = bStatus
            .Tools("Modify").SharedProps.Enabled = bStatus
            bStatus = CurUser.HasRight(User.Enum_UserRight.Delete, Title)
            uMenu.Toolbars("Toolbar").Tools("Delete").SharedProps.Enabled = bStatus
            .Tools("Delete").SharedProps.Enabled = bStatus
            bStatus = CurUser.HasRight(User.Enum_UserRight.View, Title)
            uMenu.Toolbars("Toolbar").Tools("View").SharedProps.Enabled = bStatus
            .Tools("View").SharedProps.Enabled = bStatus
            bStatus = CurUser.HasRight(User.Enum_UserRight.Copy, Title)
            ' CopyVS is enabled only in the MainEdit menu; no toolbar copy of it is set here.
            .Tools("CopyVS").SharedProps.Enabled = bStatus

        End With
        '
        With CType(uMenu.Toolbars("MainMenu").Tools("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
            bStatus = CurUser.HasRight(User.Enum_UserRight.ExportData, Title)
            .Tools("ExportData").SharedProps.Enabled = bStatus
        End With
        ' A single Print right controls both Print and Preview, on the toolbar and in the MainFile
        ' menu.
        bStatus = CurUser.HasRight(User.Enum_UserRight.Print, Title)
        uMenu.Toolbars("Toolbar").Tools("Print").SharedProps.Enabled = bStatus
        uMenu.Toolbars("Toolbar").Tools("Preview").SharedProps.Enabled = bStatus
        With CType(uMenu.Toolbars("MainMenu").Tools("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
            .Tools("Print").SharedProps.Enabled = bStatus
            .Tools("Preview").SharedProps.Enabled = bStatus
        End With
    End Sub

#End Region

#Region "  打印 "
    ''' <summary>
    ''' bPreview is a Long; any nonzero value means preview. bChoose is passed through to DoPrint
    ''' unchanged.
    ''' </summary>
    Private Sub PrintOrPreview(ByVal bPreview As Long, ByVal bChoose As Boolean)
        ' When the row count equals the fixed row count, only header rows exist, so printing is
        ' refused.
        If vslst.Rows.Count = vslst.Rows.Fixed Then
            Alert("没有需要打印的内容。")
            Exit Sub
        End If

        ReportFormat.DoPrint(vslst, bPreview <> 0, bChoose)

    End Sub

#End Region

#Region "  打印设置 "


#End Region

#Region "  填充列表 "
    Private Function FillList() As Boolean

        SetStatusText("准备数据...")

        ' Every condition added below starts with "And", so SelectString must already end inside a
        ' Where clause.
        Dim SQL As String = SelectString
        Dim WhereSQL As String = ""
        Dim vSqlCommand As New SqlCommand

        '过滤的条件
        If Not IsEmptyStr(ReportFormat.FilterString()) Then
            SQL = SQL & " And (" & ReportFormat.FilterString() & ")"
        End If

        If Not IsEmptyStr(WhereSQL) Then
            SQL = SQL & " And " & WhereSQL & " "
        End If
        ' A BusiNo of 0 adds no business filter.
        If Not mDisp.BusiNo = 0 Then
            SQL = SQL & " And BusiNo = " & CStr(mDisp.BusiNo) & " "
        End If

        ' The six criteria are joined and tested together, so the subquery is added when any of
        ' them has text.
        If Not IsEmptyStr(mDisp.TelCode & _
                          mDisp.OrderID & _
                          mDisp.CustomerName & _
                          mDisp.SalesName & _
                          mDisp.DocSalesName & _
                          mDisp.TelSalesName) Then
            ' The subquery links cards to orders through crOrderTelCode and joins employees once
            ' per role. Each non-empty criterion becomes a LIKE parameter wrapped in %, so TelCode
            ' "138" becomes "%138%" and matches any tel code that contains it.
            SQL &= " And PrepayCardNo In(Select Distinct PrepayCardNo From crOrderTelCode "
            SQL &= " Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
            SQL &= " Left Join pbEmployee As Sales On Sales.EmpNo = crOrder.SalesNo "
            SQL &= " Left Join pbEmployee As DocSales On DocSales.EmpNo = crOrder.DocSalesNo "
            SQL &= " Left Join pbEmployee as TelSales On TelSales.EmpNo = crOrder.TelSalesNo "
            ' "Where 1 = 1" lets each optional condition below begin with "And".
            SQL &= " Where 1 = 1 "
            If Not IsEmptyStr(mDisp.TelCode) Then
                SQL &= " And TelCode Like @TelCode "
                vSqlCommand.Parameters.AddWithValue("@TelCode", "%" & mDisp.TelCode & "%")
            End If
            If Not IsEmptyStr(mDisp.OrderID) Then
                SQL &= " And crOrder.OrderID Like @OrderID "
                vSqlCommand.Parameters.AddWithValue("@OrderID", "%" & mDisp.OrderID & "%")
            End If
            If Not IsEmptyStr(mDisp.CustomerName) Then
                SQL &= " And crOrder.CustomerName Like @CustomerName "
                vSqlCommand.Parameters.AddWithValue("@CustomerName", "%" & mDisp.CustomerName & "%")
            End If
            If Not IsEmptyStr(mDisp.SalesName) Then
                SQL &= " And Sales.EmpName Like @SalesName "
                vSqlCommand.Parameters.AddWithValue("@SalesName", "%" & mDisp.SalesName & "%")
            End If
            If Not IsEmptyStr(mDisp.DocSalesName) Then
                SQL &= " And DocSales.EmpName Like @DocSalesName "
                vSqlCommand.Parameters.AddWithValue("@DocSalesName", "%" & mDisp.DocSalesName & "%")
            End If
            If Not IsEmptyStr(mDisp.TelSalesName) Then
                SQL &= " And TelSales.EmpName Like @TelSalesName "
                vSqlCommand.Parameters.AddWithValue("@TelSalesName", "%" & mDisp.TelSalesName & "%")
            End If
            ' Closes the "In(" subquery that was opened above.
            SQL &= " )"
        End If

        Dim uRight As User.clsFunRight
        ' The right is looked up under Title, a tab and "-1". If there is no such right, no
        ' data-scope restriction is added.
        uRight = CType(CurUser.UserRight.FunRights(Title & vbTab & "-1"), User.clsFunRight)
        If Not uRight Is Nothing Then
            Dim FunRightApply As User.clsFunRightApply
            FunRightApply = uRight.FunRightApplys(CType(32, User.Enum_UserRight))
            If Not FunRightApply Is Nothing Then
                ' Self limits the list to records prepared by this user, and SameGroup
                ' to those prepared by anyone in the user's group. Any other value adds no
                ' restriction.
                If FunRightApply.UserRightApply = User.Enum_UserRightApply.Self Then
                    SQL &= "And PreparerNo = " & CurUser.UserNo
                ElseIf FunRightApply.UserRightApply = User.Enum_UserRightApply.SameGroup Then
                    SQL &= " And PreparerNo In( Select UserNo From pbSysUsers Where UserGroup = " & CurUser.UserGroupNo & ") "
                End If
            Else
                ' If the right exists but has no apply entry, the list is limited to records
                ' prepared by this user.
                SQL &= "And PreparerNo = " & CurUser.UserNo
            End If
        End If

        ' 排序要求
        If Not IsEmptyStr(ReportFormat.SortString()) Then
            SQL = SQL & " Order By " & ReportFormat.SortString
        End If
        Dim ds As DataSet
        vSqlCommand.CommandText = SQL
        ds = GetDataSet(vSqlCommand)

        ' Redraw stays off while rows are added and is turned back on in Finally.
        vslst.Redraw = False

        ' 删除已有的记录
        vslst.Rows.Count = vslst.Rows.Fixed

        Dim vRow As DataRow
        Dim vAdr As String
        Dim i As Integer

        Dim r As Integer
        Try
            SetStatusText("填写数据...")
            BeginProgress(ds.Tables(0).Rows.Count)
            ' For each data row, the grid's column names pick the DataRow fields of the same name,
            ' joined by tabs. For example, columns PrepayCardNo and BusiNo give "A001" & vbTab &
            ' "3". A grid column with no matching field throws, and the Catch below reports it.
            For Each vRow In ds.Tables(0).Rows
                vAdr = ""
                For i = 0 To vslst.Cols.Count - 1
                    If Not i = 0 Then
                        vAdr = vAdr & vbTab
                    End If
                    vAdr = vAdr & vRow(vslst.Cols(i).Name)
                Next
                ' 多此一举
                vslst.AddItem(vAdr)
                vAdr = ""
                ' UserData keeps the first field of the row, which the lookup below compares
                ' against LookupNo.
                vslst.Rows(vslst.Rows.Count - 1).UserData = vRow(0)
                ' Progress is updated only on data rows 1, 11, 21 and so on, which limits UI
                ' updates.
                If (vslst.Rows.Count - vslst.Rows.Fixed) Mod 10 = 1 Then
                    UpdateProgress(vslst.Rows.Count - vslst.Rows.Fixed)
                End If
            Next
            ' The caption shows a count only when there are data rows; 25 rows give "(共25条记录)".
            Me.Text = CaptionString & IIf(vslst.Rows.Count = vslst.Rows.Fixed, "", "(共" & CStr(vslst.Rows.Count - vslst.Rows.Fixed) & "条记录)")
            ' In lookup mode, a nonzero LookupNo selects the first row whose UserData equals it.
            ' Otherwise a non-empty LookupID selects the first row whose column 0 matches it,
            ' ignoring case.
            If Lookup Then
                For r = 1 To vslst.Rows.Count - 1
                    If Not LookupNo.Equals(0) Then
                        If LookupNo.Equals(vslst.Rows(r).UserData) Then
                            vslst.Row = r
                            Exit For
                        End If
                    ElseIf Not LookupID = "" Then
                        If StrComp(CStr(vslst(r, 0)), LookupID, CompareMethod.Text) = 0 Then
                            vslst.Row = r
                            Exit For
                        End If
                    End If
                Next
            End If
            ' FillList stays False unless the Try block reaches this line, and that value decides
            ' the diary text below.
            FillList = True
        Catch ex As Exception
            AlertError(ex)
        Finally
            ' Dispose has its own guard, so a Nothing dataset cannot throw out of Finally.
            Try
                ds.Dispose()
            Catch exTemp As Exception
            End Try
            ' Frozen rows, redraw, status text and progress are restored whether the fill
            ' succeeded or failed.
            vslst.Rows.Frozen = ReportFormat.Report.FlexFormat.FrozenRows
            vslst.Redraw = True
            SetStatusText("就绪")
            EndProgress()
        End Try
        If FillList Then
            ' SQL is reused to build the diary message: the outcome, the row count and mDisp's
            ' criteria.
            SQL = "成功"
        Else
            SQL = "失败"
        End If
        SQL = SQL & "。记录条数为：" & (vslst.Rows.Count - vslst.Rows.Fixed)
        SQL = SQL & " 其他条件为：" & mDisp.PropertiesListString()
        WriteDiary(Enum_SystemList.PrepayCard, Title, "刷新列表", SQL)

    End Function
#End Region

#Region "  创建到待供卡数据 "
    ''' <summary>
    ''' Clears vsCard, then adds one row per card entry returned by spcr_CreateToSupplyCardList for
    ''' the ToSupplyCriteria in mDisp.
    ''' </summary>
    Private Sub FillvsCard()

        '   清除
        vsCard.Rows.Count = vsCard.Rows.Fixed
        '   创建供卡数据
        Dim vDate As Date
        ' The CR_Period system parameter is read as a date, and its year, month and day are sent
        ' as separate parameters.
        vDate = CDate(ReadSystemParam(ComFun.Enum_SystemParam.CR_Period))
        Dim vSqlCommand As New SqlClient.SqlCommand
        With vSqlCommand
            .CommandText = "spcr_CreateToSupplyCardList"
            .CommandType = CommandType.StoredProcedure
            .Parameters.AddWithValue("@BusiNo", mDisp.ToSupplyCriteria.BusiNo)
            .Parameters.AddWithValue("@Year", vDate.Year)
            .Parameters.AddWithValue("@Month", vDate.Month)
            .Parameters.AddWithValue("@Day", vDate.Day)
            .Parameters.AddWithValue("@SupplyForDays", mDisp.ToSupplyCriteria.SupplyForDays)
            .Parameters.AddWithValue("@OrderID", mDisp.ToSupplyCriteria.OrderID)
            .Parameters.AddWithValue("@TelCode", mDisp.ToSupplyCriteria.TelCode)
            .Parameters.AddWithValue("@PrepayCardNo", mDisp.ToSupplyCriteria.PrepayCardNo)
            .Parameters.AddWithValue("@CustomerName", mDisp.ToSupplyCriteria.CustomerName)
            .Parameters.AddWithValue("@SalesName", mDisp.ToSupplyCriteria.SalesName)
            .Parameters.AddWithValue("@DocSalesName", mDisp.ToSupplyCriteria.DocSalesName)
            .Parameters.AddWithValue("@TelSalesName", mDisp.ToSupplyCriteria.TelSalesName)
            .Parameters.AddWithValue("@IsLimitToSupplyAmount", mDisp.ToSupplyCriteria.IsLimitToSupplyAmount)
            ' The bounds are sent as decimals with precision 7 and scale 2, which allows values up
            ' to 99999.99.
            .Parameters.Add("@ToSupplyLower", SqlDbType.Decimal)
            .Parameters("@ToSupplyLower").Precision = 7
            .Parameters("@ToSupplyLower").Scale = 2
            .Parameters("@ToSupplyLower").Value = mDisp.ToSupplyCriteria.ToSupplyLower
            .Parameters.Add("@ToSupplyUpper", SqlDbType.Decimal)
            .Parameters("@ToSupplyUpper").Precision = 7
            .Parameters("@ToSupplyUpper").Scale = 2
            .Parameters("@ToSupplyUpper").Value = mDisp.ToSupplyCriteria.ToSupplyUpper
        End With
        Dim vDs As DataSet
        Dim vDtCard As DataTable
        Dim vDtCardEntry As DataTable
        Dim vColumns As DataColumnCollection
        Dim vRowCard As DataRow
        Dim iCard As Integer, iCard1 As Integer, iCardRow As Integer
        Dim iCardRows() As DataRow
        Dim lvTmp As String
        Try
            vDs = GetDataSet(vSqlCommand)
            If vDs Is Nothing Then Exit Sub
            ' Two tables are required: table 0 has one entry per card row, and table 1 has
            ' tel-code detail rows keyed by OrderNo. Any other shape leaves the grid empty and
            ' shows no message.
            If Not vDs.Tables.Count = 2 Then Exit Sub
            vDtCardEntry = vDs.Tables(0)
            vDtCard = vDs.Tables(1)
            vColumns = vDs.Tables(0).Columns
            With vsCard
                For iCard = 0 To vDtCardEntry.Rows.Count - 1
                    vRowCard = vDtCardEntry.Rows(iCard)
                    .Rows.Count += 1
                    iCardRow = .Rows.Count - 1
                    ' Every cell value goes through vDBNull together with its column's DataType.
                    .Rows(iCardRow).UserData = vDBNull(vRowCard("OrderNo"), vColumns("OrderNo").DataType)
                    .SetData(iCardRow, 0, vDBNull(vRowCard("PrepayCardNo"), vColumns("PrepayCardNo").DataType))
                    .SetData(iCardRow, 1, vDBNull(vRowCard("PrepayCardPwd"), vColumns("PrepayCardPwd").DataType))
                    .SetData(iCardRow, 2, vDBNull(vRowCard("BeginAvgAmount"), vColumns("BeginAvgAmount").DataType))
                    .SetData(iCardRow, 4, vDBNull(vRowCard("MonthAvgAmount"), vColumns("MonthAvgAmount").DataType))
                    .SetData(iCardRow, 3, vDBNull(vRowCard("ConsumeDays"), vColumns("ConsumeDays").DataType))
                    .SetData(iCardRow, 5, vDBNull(vRowCard("EndAmount"), vColumns("EndAmount").DataType))
                    .SetData(iCardRow, 6, vDBNull(vRowCard("ToSupplyAmount"), vColumns("ToSupplyAmount").DataType))
                    .SetData(iCardRow, 7, vDBNull(vRowCard("OrderID"), vColumns("OrderID").DataType))
                    ' OrderDate is shown as text in yyyy-MM-dd form.
                    .SetData(iCardRow, 8, Format(vDBNull(vRowCard("OrderDate"), vColumns("OrderDate").DataType), "yyyy-MM-dd"))
                    ' OrderStatus is converted to an integer and then to Enum_OrderStatus to get
                    ' its description text.
                    .SetData(iCardRow, 9, GetOrderStatusDesc(CType(CInt(vDBNull(vRowCard("OrderStatus"), vColumns("OrderStatus").DataType)), Enum_OrderStatus)))
                    .SetData(iCardRow, 10, vDBNull(vRowCard("CustomerID"), vColumns("CustomerID").DataType))
                    .SetData(iCardRow, 11, vDBNull(vRowCard("CustomerName"), vColumns("CustomerName").DataType))
                    .SetData(iCardRow, 12, vDBNull(vRowCard("TelSalesName"), vColumns("TelSalesName").DataType))
                    .SetData(iCardRow, 13, vDBNull(vRowCard("DocSalesName"), vColumns("DocSalesName").DataType))
                    .SetData(iCardRow, 14, vDBNull(vRowCard("SalesName"), vColumns("SalesName").DataType))
                    '   取明细
                    iCardRows = vDtCard.Select("OrderNo = " & vRowCard("OrderNo"), "EntryNo")
                    lvTmp = ""
                    For iCard1 = 0 To iCardRows.Length - 1
                        If Not IsEmptyStr(lvTmp) Then lvTmp &= ","
                        lvTmp &= vDBNull(iCardRows(iCard1)("TelCode"), vDtCard.Columns("TelCode").DataType)
                    Next
                    .SetData(iCardRow, 15, lvTmp)
                Next
            End With
        Catch ex As Exception
            ' A failure stops the fill partway, so rows already added stay in the grid.
            AlertError(ex)
        End Try
    End Sub
#End Region

#Region "  创建结存数据 "
    ''' <summary>
    ''' Resets vsEnd through InitialvsEnd, then appends one row per card from crDailyExpenditure for
    ''' the schedule's year and month.
    ''' </summary>
    Private Sub FillvsEnd()

        '   初始化
        InitialvsEnd()
        '
        Dim vSql As String
        Dim vDs As DataSet
        Dim vRowCard As DataRow
        Dim iCard As Integer
        Dim vCardCol As DataColumnCollection
        Dim i As Integer, iResultCol As Integer

        vSql = "Select PrepayCardNo,"
        '   起始日期之前平均额，不是卡的平均消费
        vSql = vSql & "BeginAvgAmount,"
        '   起始日期金额
        vSql = vSql & "BeginAmount"
        '   明细
        For i = CInt(ueStartDay3.Value) To CInt(ueEndDay3.Value)
            vSql &= ",Supply" & CStr(i)
            vSql &= ",Consume" & CStr(i)
            vSql &= ",EndAmount" & CStr(i)
        Next
        vSql &= " From crDailyExpenditure "
        vSql &= "Where [Year] = " & mDisp.PrepaySchedule.ScheduleDate.Year
        vSql &= " And [Month] = " & mDisp.PrepaySchedule.ScheduleDate.Month
        ' The business filter is added only when BusiNo is positive.
        If mDisp.PrepaySchedule.BusiNo > 0 Then
            vSql &= " And BusiNo = " & mDisp.PrepaySchedule.BusiNo
        End If
        vSql &= " And PrepayCardNo Like @PrepayCardNo "
        Dim vSqlCommand As New SqlCommand
        ' An empty PrepayCardNo becomes "%%", which matches every non-null card number.
        vSqlCommand.Parameters.AddWithValue("@PrepayCardNo", "%" & mDisp.PrepaySchedule.PrepayCardNo & "%")
        vSqlCommand.CommandText = vSql
        With vsEnd
            .Redraw = False
            vDs = GetDataSet(vSqlCommand)
            ' Each early exit turns Redraw back on before returning.
            If vDs Is Nothing Then
                .Redraw = True
                Exit Sub
            ElseIf vDs.Tables.Count = 0 Then
                .Redraw = True
                Exit Sub
            End If
            If vDs.Tables(0).Rows.Count = 0 Then
                .Redraw = True
                Exit Sub
            End If
            vCardCol = vDs.Tables(0).Columns
            For iCard = 0 To vDs.Tables(0).Rows.Count - 1
                .Rows.Count += 1
                iResultCol = .Rows.Count - 1
                vRowCard = vDs.Tables(0).Rows(iCard)
                For i = 0 To vDs.Tables(0).Columns.Count - 1
                    ' Cells are written by column name, so the grid columns must match the
                    ' selected fields, including the per-day columns.
                    .SetData(iResultCol, vCardCol.Item(i).ColumnName, _
                             vDBNull(vRowCard(i), vCardCol.Item(i).DataType))
                Next
            Next
            .Redraw = True
        End With


    End Sub

#End Region

#Region "  vsCard "
    ''' <summary>
    ''' Removes all data rows from vsCard and resizes each header row to fit its content.
    ''' </summary>
    Private Sub InitialvsCard()
        Dim r As Integer
        With vsCard
            .Rows.Count = .Rows.Fixed
            For r = 0 To .Rows.Fixed - 1
                .AutoSizeRow(r)
            Next
        End With
    End Sub
#End Region

End Class
