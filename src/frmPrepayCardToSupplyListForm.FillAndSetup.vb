' Shows a filtered list of prepaid cards that still need supplying, plus the orders tied to a
' single card. On load, the form builds the grid format, enables toolbar and menu items according
' to the user's rights, and copies the saved criteria in mDisp into the filter controls. FillList
' sends those criteria and the report's filter and sort strings to a stored procedure, which
' returns order, phone-detail and total tables. It then narrows the orders to the user's related
' employees, writes the rows and a total row into vslst, and logs the outcome. SetupFlex must run
' first with bFormLoading set, because FillList, PrintOrPreview and InitialInsertSymbols all use
' the ReportFormat object that it creates.
Imports ComFun
Imports ComFun.ModuleTransformInfo
Imports User
Imports User.PSNote
Imports ReportSetup
Partial Public Class frmPrepayCardToSupplyListForm
    Inherits System.Windows.Forms.Form

    Implements IPSRecordListForm

#Region "变量定义"

#End Region

#Region "未加工的PartialControl"

#Region "窗体级的"

#End Region

#Region "工具条的"

#End Region

#Region "下拉菜单的"

#End Region

#End Region

#Region "功能_权限"
    ''' <summary>
    ''' Each action appears on both the toolbar and a MainMenu popup (MainEdit or MainFile), and
    ''' both copies get the same value so they stay in step. Add, Modify, Delete and View check the
    ''' fixed right key "M_PrepayCardSupply". Copy/export and print/preview check the form's Title
    ''' instead.
    ''' </summary>
    Private Sub EnableActionTools()

        Dim bEnable As Boolean = True

        bEnable = CurUser.HasRight(Enum_UserRight.Add, "M_PrepayCardSupply", -1, False)
        uMenu.Toolbars("Toolbar").Tools("AddNew").SharedProps.Enabled = bEnable
        CType(uMenu.Toolbars("MainMenu").Tools("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("AddNew").SharedProps.Enabled = bEnable

        bEnable = CurUser.HasRight(Enum_UserRight.Modify, "M_PrepayCardSupply", -1, False)
        uMenu.Toolbars("Toolbar").Tools("Modify").SharedProps.Enabled = bEnable
        CType(uMenu.Toolbars("MainMenu").Tools("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("Modify").SharedProps.Enabled = bEnable

        bEnable = CurUser.HasRight(Enum_UserRight.Delete, "M_PrepayCardSupply", -1, False)
        uMenu.Toolbars("Toolbar").Tools("Delete").SharedProps.Enabled = bEnable
        CType(uMenu.Toolbars("MainMenu").Tools("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("Delete").SharedProps.Enabled = bEnable

        bEnable = CurUser.HasRight(Enum_UserRight.View, "M_PrepayCardSupply", -1, False)
        uMenu.Toolbars("Toolbar").Tools("View").SharedProps.Enabled = bEnable
        CType(uMenu.Toolbars("MainMenu").Tools("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("View").SharedProps.Enabled = bEnable

        ' 拷贝
        bEnable = CurUser.HasRight(Enum_UserRight.Copy, Title, -1, False)
        ' Copy and ExportData share the copy right and exist only as menu items, with no toolbar
        ' button.
        CType(uMenu.Toolbars("MainMenu").Tools("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("CopyVS").SharedProps.Enabled = bEnable
        CType(uMenu.Toolbars("MainMenu").Tools("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("ExportData").SharedProps.Enabled = bEnable

        ' 打印
        bEnable = CurUser.HasRight(Enum_UserRight.Print, Title, -1, False)
        ' A single print right controls Print and Preview on both the toolbar and the File menu.
        uMenu.Toolbars("Toolbar").Tools("Print").SharedProps.Enabled = bEnable
        CType(uMenu.Toolbars("MainMenu").Tools("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("Print").SharedProps.Enabled = bEnable
        uMenu.Toolbars("Toolbar").Tools("Preview").SharedProps.Enabled = bEnable
        CType(uMenu.Toolbars("MainMenu").Tools("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("Preview").SharedProps.Enabled = bEnable

    End Sub
#End Region

#Region "打印处理"
    ''' <summary>
    ''' bPreview is a Long, and any nonzero value selects preview. The empty check compares the row
    ''' count with the fixed header rows only.
    ''' </summary>
    Private Sub PrintOrPreview(ByVal bPreview As Long, ByVal bChoose As Boolean)

        If vslst.Rows.Count = vslst.Rows.Fixed Then
            Alert("没有需要打印的内容。")
        Else
            ReportFormat.DoPrint(vslst, bPreview <> 0, bChoose)
        End If
    End Sub
#End Region

#Region "单据处理"

#Region "清单数据获取"

    Private Function FillList() As Boolean

        SetStatusText("准备数据...")
        ' Cutting the rows back to the fixed header count clears the previous result before the
        ' refill.
        vslst.Rows.Count = vslst.Rows.Fixed
        '获取本期预收款卡金额
        Dim tmpDate As Date = CDate(ReadSystemParam(Enum_SystemParam.CR_Period))
        lblPrepayCardPeriod.Text = Format(tmpDate, "yyyy年MM月dd日")

        Dim SelOrderCMD As New SqlClient.SqlCommand
        With SelOrderCMD
            .CommandText = "spcr_CreateToSupplyCardList2"
            .CommandType = CommandType.StoredProcedure

            .Parameters.AddWithValue("@BusiNo", mDisp.BusiNo) ' 业务类型
            .Parameters.AddWithValue("@Year", tmpDate.Year()) ' 本期Year
            .Parameters.AddWithValue("@Month", tmpDate.Month()) ' 本期Month
            .Parameters.AddWithValue("@Day", tmpDate.Day())   ' 本期Day
            .Parameters.AddWithValue("@SupplyForDays", mDisp.SupplyForDays) ' 供应天数
            .Parameters.AddWithValue("@OrderID", mDisp.OrderID) ' 订单编号
            .Parameters.AddWithValue("@TelCode", mDisp.TelCode) ' 电话号码
            .Parameters.AddWithValue("@CardID", mDisp.CardID) ' 预收卡号
            .Parameters.AddWithValue("@CustomerName", mDisp.CustomerName) ' 客户名称
            .Parameters.AddWithValue("@SalesName", mDisp.SalesName) ' 初始业务员
            .Parameters.AddWithValue("@DocSalesName", mDisp.DocSalesName) ' 档案销售
            .Parameters.AddWithValue("@TelSalesName", mDisp.TelSalesName) ' 电话营销
            .Parameters.AddWithValue("@IsLimitToSupplyAmount", mDisp.IsLimitToSupplyAmount) ' 是否金额范围
            ' Both bounds are sent as decimal(7,2), which allows at most five integer digits (up
            ' to 99999.99). This matches the "-nn,nnn.nn" mask set on the editors at load.
            .Parameters.Add("@ToSupplyLower", SqlDbType.Decimal)
            .Parameters("@ToSupplyLower").Precision = 7
            .Parameters("@ToSupplyLower").Scale = 2
            .Parameters("@ToSupplyLower").Value = mDisp.ToSupplyLower  ' 初次供应数量下限制
            .Parameters.Add("@ToSupplyUpper", SqlDbType.Decimal)
            .Parameters("@ToSupplyUpper").Precision = 7
            .Parameters("@ToSupplyUpper").Scale = 2
            .Parameters("@ToSupplyUpper").Value = mDisp.ToSupplyUpper  ' 初次供应数量上限制

            ' The grid's filter and sort come from ReportFormat and are applied by the procedure,
            ' not on the client.
            .Parameters.AddWithValue("@FilterString", ReportFormat.FilterString)
            .Parameters.AddWithValue("@SortString", ReportFormat.SortString)
        End With
        Dim myDataSet As DataSet = GetDataSet(SelOrderCMD)
        ' If the dataset comes back as Nothing, the function returns before the Try. No diary
        ' entry is written and the redraw and progress steps are skipped.
        If myDataSet Is Nothing Then Return False
        Dim myOrderTable As DataTable
        Dim mySumTable As DataTable

        Dim myDetailTable As DataTable
        Dim myColumns As DataColumnCollection
        Dim myOrderRow As DataRow
        Dim myDetailRows As DataRow()
        Dim bSuccess As Boolean
        Try
            bSuccess = False
            Dim strBusiUser = ""

            ' Builds a DataTable.Select filter that keeps orders whose document, telephone or
            ' initial salesperson is in the user's related-employee list. Each role bit set in
            ' PartType adds one clause, and clauses are joined with Or. For example, DocSales plus
            ' TelSales gives "DocSalesName In … Or TelSalesName In …". A user who is not
            ' employee-related leaves the string empty, and Select with an empty filter returns
            ' every row.
            If CurUser.UserRight.IsRelativeToEmp Then
                '如果是内部用户，检索正确的单子
                If CurUser.UserRight.PartType And Enum_UserRight.Part_DocSales Then
                    strBusiUser = "DocSalesName In " & CurUser.UserRight.GetRelativeEmpsRecNameList() & " "
                End If
                If CurUser.UserRight.PartType And Enum_UserRight.Part_TelSales Then
                    If Not IsEmptyStr(strBusiUser) Then
                        strBusiUser &= " Or "
                    End If
                    strBusiUser &= "TelSalesName In " & CurUser.UserRight.GetRelativeEmpsRecNameList() & " "
                End If
                If CurUser.UserRight.PartType And Enum_UserRight.Part_Sales Then
                    If Not IsEmptyStr(strBusiUser) Then
                        strBusiUser &= " Or "
                    End If
                    strBusiUser &= "SalesName IN " & CurUser.UserRight.GetRelativeEmpsRecNameList() & " "
                End If
            End If

            ' The procedure's result sets are read by position: orders first, then phone entries
            ' keyed by OrderNo, then a one-row table of totals.
            myOrderTable = myDataSet.Tables(0)
            myDetailTable = myDataSet.Tables(1)
            mySumTable = myDataSet.Tables(2)

            Dim myOrderRows() As DataRow = myDataSet.Tables(0).Select(strBusiUser)

            myColumns = myOrderTable.Columns
            SetStatusText("填写数据...")
            BeginProgress(myOrderTable.Rows.Count)
            With vslst
                ' Redraw stays off while rows are added. The Finally block turns it back on even
                ' when filling fails.
                .Redraw = False

                ' 添加数据行
                For Each myOrderRow In myOrderRows
                    .Rows.Count += 1
                    Dim lngRow As Int32 = .Rows.Count - 1
                    Dim ci As Integer
                    ' Each grid column is filled from the order column with the same name. Every
                    ' grid column other than TelCodes must therefore exist in the order table, or
                    ' the lookup throws and the catch reports it.
                    For ci = 0 To .Cols.Count - 1
                        If .Cols(ci).Name <> "TelCodes" Then
                            .SetData(lngRow, ci, vDBNull(myOrderRow(.Cols(ci).Name), myColumns(.Cols(ci).Name).DataType))
                        Else
                            ' 电话号码
                            myDetailRows = myDetailTable.Select("OrderNo = " & myOrderRow("OrderNo"), "EntryNo")
                            Dim strTelCodes = ""
                            Dim j As Integer
                            For j = 0 To myDetailRows.Length - 1
                                If Not IsEmptyStr(strTelCodes) Then
                                    strTelCodes &= ","
                                End If
                                strTelCodes &= vDBNull(myDetailRows(j)("TelCode"), myDetailTable.Columns("TelCode").DataType)
                            Next
                            .SetData(lngRow, .Cols("TelCodes").Index, strTelCodes)
                        End If
                    Next
                    ' 保存订单编号到No
                    .Rows(lngRow).UserData = vDBNull(myOrderRow("OrderNo"), myColumns("OrderNo").DataType)

                    ' With one fixed row, lngRow Mod 10 = 1 is hit at rows 1, 11, 21 and so on, so
                    ' progress updates every tenth data row.
                    If lngRow Mod 10 = 1 Then UpdateProgress(.Rows.Count - .Rows.Fixed)
                Next

                ' A total row is always appended, even when no orders matched. Its amounts come
                ' from the procedure's sum table rather than from the rows shown, and "合计" goes in
                ' the CardID column as the label.
                .Rows.Count += 1
                '构造合计行
                Dim mintTotalRow As Int32 = .Rows.Count - 1
                Dim strColName As String
                strColName = "ToSupplyAmount"
                .SetData(mintTotalRow, .Cols(strColName).Index, vDBNull(mySumTable.Rows(0)(strColName), mySumTable.Columns(strColName).DataType))
                strColName = "Card50"
                .SetData(mintTotalRow, .Cols(strColName).Index, vDBNull(mySumTable.Rows(0)(strColName), mySumTable.Columns(strColName).DataType))
                strColName = "Card200"
                .SetData(mintTotalRow, .Cols(strColName).Index, vDBNull(mySumTable.Rows(0)(strColName), mySumTable.Columns(strColName).DataType))
                strColName = "CardID"
                .SetData(mintTotalRow, .Cols(strColName).Index, "合计")

                ' The caption count leaves out the header and total rows. With 1 fixed row and
                ' Rows.Count = 5, it shows 3 records. If only the header and total rows exist, no
                ' count is appended.
                Me.Text = CaptionString & IIf(.Rows.Count - 1 = .Rows.Fixed, "", "(共" & (.Rows.Count - .Rows.Fixed - 1) & "条记录)")

                bSuccess = True
            End With
        Catch ex As Exception
            AlertError(ex)
        Finally
            ' A failure while disposing is ignored so the remaining cleanup steps still run.
            Try
                myDataSet.Dispose()
            Catch ex As Exception
                '不做任何处理
            End Try
            ' Frozen rows are re-applied from the report format after every refill.
            vslst.Rows.Frozen = ReportFormat.Report.FlexFormat.FrozenRows()
            vslst.Redraw = True
            SetStatusText("就绪")
            EndProgress()
        End Try

        Dim tmpResultString As String
        If bSuccess Then
            tmpResultString = "成功"
        Else
            tmpResultString = "失败"
        End If
        ' The extra 1 subtracted on success excludes the total row. On failure, the total row may
        ' never have been added. For example, 1 fixed row, 4 data rows and a total give 6 - 1 - 1
        ' = 4.
        tmpResultString &= "。记录条数为：" & vslst.Rows.Count - vslst.Rows.Fixed - CInt(IIf(bSuccess, 1, 0))
        tmpResultString &= " 其他条件为：" & mDisp.PropertiesListString

        ' The diary entry records success or failure, the row count and the other criteria as
        ' text.
        User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "刷新列表", tmpResultString)

        Return bSuccess

    End Function

#End Region

#Region "相关单据"
    ''' <summary>
    ''' Lists every order whose phone entries are linked to the card ID typed in txtPrepayCardNo2,
    ''' together with its phone numbers. One batch returns two result sets: order headers with the
    ''' three salesperson names resolved through left joins to pbEmployee, and the phone entries for
    ''' that card.
    ''' </summary>
    Private Sub FillvsStatus()

        vsStatus.Rows.Count = vsStatus.Rows.Fixed

        Dim sSql As String = ""
        sSql &= "Select crOrder.OrderNo,"
        sSql &= "crOrder.OrderID,"
        sSql &= "crOrder.OrderDate,"
        sSql &= "crOrder.OrderStatus,"
        sSql &= "crOrder.CustomerID,"
        sSql &= "crOrder.CustomerName,"
        sSql &= "TelSales.EmpName As TelSalesName,"
        sSql &= "DocSales.EmpName As DocSalesName,"
        sSql &= "Sales.EmpName As SalesName "
        sSql &= " From crOrder Left Join pbEmployee As TelSales On TelSales.EmpNo = crOrder.TelSalesNo "
        sSql &= " Left Join pbEmployee As DocSales On DocSales.EmpNo = crOrder.DocSalesNo "
        sSql &= " Left Join pbEmployee As Sales On Sales.EmpNo = crOrder.SalesNo "
        sSql &= " Where OrderNo In (Select Distinct OrderNo From crOrderTelCode Left Join crPrepayCard On crPrepayCard.CardNo = crOrderTelCode.CardNo Where crPrepayCard.CardID = @CardID) "

        ' The second set is restricted to the same card, so the phone numbers joined per order
        ' include only entries on this card.
        sSql &= " Select OrderNo,EntryNo,TelCode From crOrderTelCode Left Join crPrepayCard On crPrepayCard.CardNo = crOrderTelCode.CardNo Where crPrepayCard.CardID = @CardID "
        sSql &= " Order By OrderNo,EntryNo "

        Dim SelStatusCMD As New SqlClient.SqlCommand
        SelStatusCMD.CommandText = sSql
        SelStatusCMD.Parameters.AddWithValue("@CardID", txtPrepayCardNo2.Text)

        Try
            Dim myDataSet As DataSet = GetDataSet(SelStatusCMD)
            If myDataSet Is Nothing Then Return
            ' Anything other than exactly two result tables leaves the grid empty without a
            ' message.
            If myDataSet.Tables.Count <> 2 Then
                Return
            End If
            Dim dtOrder As DataTable = myDataSet.Tables(0)
            Dim dtTelCode As DataTable = myDataSet.Tables(1)
            Dim cOrder As DataColumnCollection = myDataSet.Tables(0).Columns
            Dim rOrder As DataRow, rTelCodes As DataRow()
            With vsStatus
                Dim i, j As Integer
                For i = 0 To dtOrder.Rows.Count - 1
                    rOrder = dtOrder.Rows(i)
                    .Rows.Count += 1
                    Dim lngRow = .Rows.Count - 1
                    ' Cells are written by fixed position 0 to 8, so the vsStatus column layout
                    ' must follow this order. UserData again holds OrderNo.
                    .Rows(lngRow).UserData = vDBNull(rOrder("OrderNo"), cOrder("OrderNo").DataType)
                    .SetData(lngRow, 0, vDBNull(rOrder("OrderID"), cOrder("OrderID").DataType))
                    .SetData(lngRow, 1, Format(vDBNull(rOrder("OrderDate"), cOrder("OrderDate").DataType), "yyyy-MM-dd"))
                    ' The numeric OrderStatus is converted to display text by GetOrderStatusDesc.
                    ' The date is shown as yyyy-MM-dd.
                    .SetData(lngRow, 2, GetOrderStatusDesc(CInt(vDBNull(rOrder("OrderStatus"), cOrder("OrderStatus").DataType))))
                    .SetData(lngRow, 3, vDBNull(rOrder("CustomerID"), cOrder("CustomerID").DataType))
                    .SetData(lngRow, 4, vDBNull(rOrder("CustomerName"), cOrder("CustomerName").DataType))
                    .SetData(lngRow, 5, vDBNull(rOrder("TelSalesName"), cOrder("TelSalesName").DataType))
                    .SetData(lngRow, 6, vDBNull(rOrder("DocSalesName"), cOrder("DocSalesName").DataType))
                    .SetData(lngRow, 7, vDBNull(rOrder("SalesName"), cOrder("SalesName").DataType))
                    ' Phone numbers are joined with commas in EntryNo order, the same way FillList
                    ' does it.
                    rTelCodes = dtTelCode.Select("OrderNo = " & rOrder("OrderNo"), "EntryNo")
                    Dim strTelCodes = ""
                    For j = 0 To rTelCodes.Length - 1
                        If Not IsEmptyStr(strTelCodes) Then
                            strTelCodes &= ","
                        End If
                        strTelCodes &= vDBNull(rTelCodes(j)("TelCode"), dtTelCode.Columns("TelCode").DataType)
                    Next
                    .SetData(lngRow, 8, strTelCodes)
                Next
            End With
        Catch ex As Exception
            AlertError(ex)
        End Try

    End Sub
#End Region

#Region "单据自定义显示设置"

#Region "初始化报表"
    ''' <summary>
    ''' Creates a new clsReportFormat each time it is called, replacing the previous one, and gives
    ''' it one fixed header row and no fixed columns. The merge range covers all display columns and
    ''' the first header row, but MergeCells is set to None.
    ''' </summary>
    Private Sub InitialReport()
        '初始化格式
        ReportFormat = New clsReportFormat
        ReportFormat.Title = Title
        ReportFormat.InitialColumns(Columns, False, False)
        With ReportFormat.Report.FlexFormat
            .FixedRows = 1
            .FixedCols = 0
            '设置合并行
            .MergeCells = Global.C1.Win.C1FlexGrid.AllowMergingEnum.None
            .MergeStartCol = 0
            .MergeEndCol = .DisplayColumns.Count
            .MergeStartFixedRow = 0
            .MergeEndFixedRow = 1
        End With
    End Sub
#End Region

#Region "初始化页眉页脚设置"

    Private Sub InitialInsertSymbols()
        ReportFormat.Report.PageSetup.InitialInsertSymbols()
    End Sub

#End Region

#End Region

#Region "设置Flex"
    ''' <summary>
    ''' Only during loading does it create the report format, look up the user's saved criteria for
    ''' this Title, and rebuild the columns from the saved format when that loads. On every call it
    ''' then docks the format to the form and applies it to vslst.
    ''' </summary>
    Private Function SetupFlex() As Boolean

        Try
            If bFormLoading Then
                InitialReport()
                '获得条件设置
                If Disp.GetReportCriteria(CurDataParam.LoginUserNo, Title) Then
                    '根据条件设置获取设置
                    If ReportFormat.FillValue(Disp.FormatNo) Then
                        '根据读取的设置重新初始化字段
                        ReportFormat.InitialColumns(Columns, True, False)
                    End If
                End If
                InitialInsertSymbols()
                '恢复标记
                ReportFormat.WholeModified = False
            End If
            ReportFormat.DockToForm(Me)
            ReportFormat.SetupFlex(vslst)
        Catch ex As Exception
            AlertError(ex)
        End Try

    End Function
#End Region

#Region "设置TVType"
    Private Sub SetuptvType()

    End Sub
#End Region

#End Region

#Region "窗体程序"

    Private Sub uMenu_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick
        ' Every toolbar and menu click is routed to DoAction by the tool's key.
        DoAction(e.Tool.Key)
    End Sub

    Private Sub dlgMainList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the same "Close" action as the menu.
        If e.KeyCode = Keys.Escape Then
            DoAction("Close")
        End If
    End Sub

    ''' <summary>
    ''' bFormLoading must be True before SetupFlex so that ReportFormat is created. Rights are
    ''' applied after the grid setup, the filter controls are then filled from mDisp, and the flag
    ''' is cleared last.
    ''' </summary>
    Private Sub dlgMainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            bFormLoading = True

            SetuptvType()
            SetupFlex()
            EnableActionTools()

            '定义价格范围的掩码
            ueToSupplyLower.MaskInput = "-nn,nnn.nn"
            ueToSupplyUpper.MaskInput = "-nn,nnn.nn"

            '设置业务类型下拉菜单
            Dim bt As New Maintain.clsBusiType
            '录入卡200可录入所有业务卡
            If CurUser.HasRight(User.Enum_UserRight.Modify, "M_PrepayCardImportData200", -1, False) Then
                bt.Fillucmb(ucmbBusiType, -1, True, -1, True, True)
            Else '非录入卡200只可录入cms业务卡
                bt.Fillucmb(ucmbBusiType, -1, True, 32, True, True)
            End If
            ' Selects the saved business type, mDisp.BusiNo, in the combo.
            SetUComboListIndex(ucmbBusiType, mDisp.BusiNo)

            '设置文本值
            txtTelCode.Text = mDisp.TelCode
            txtOrderID.Text = mDisp.OrderID
            txtCustomerName.Text = mDisp.CustomerName
            txtSalesName.Text = mDisp.SalesName
            txtDocSalesName.Text = mDisp.DocSalesName
            txtTelSalesName.Text = mDisp.TelSalesName

            '设置数值
            ueSupplyForDays.Value = mDisp.SupplyForDays

            '设置预收卡信息
            txtPrepayCardNo.Text = mDisp.CardID
            chkIsLimitToSupplyAmount.Checked = mDisp.IsLimitToSupplyAmount
            ueToSupplyLower.Value = mDisp.ToSupplyLower
            ueToSupplyUpper.Value = mDisp.ToSupplyUpper
            ' The range editors are usable only when the amount limit is on, the same flag
            ' FillList sends as @IsLimitToSupplyAmount.
            ueToSupplyLower.Enabled = mDisp.IsLimitToSupplyAmount
            ueToSupplyUpper.Enabled = mDisp.IsLimitToSupplyAmount

            '获取本期预收款卡金额
            lblPrepayCardPeriod.Text = Format(ReadSystemParam(Enum_SystemParam.CR_Period), "yyyy年MM月dd日")

            Me.Text = CaptionString

            User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "显示窗口", "成功")

            bFormLoading = False
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Sub

#End Region

#Region "属性"

#End Region

End Class
