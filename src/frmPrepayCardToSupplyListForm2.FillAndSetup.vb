' Lists prepay cards waiting to be supplied in the vslst grid and shows the orders linked to one
' card in the vsStatus grid. FillList calls a stored procedure with the filter values held in
' mDisp and the current period, then adds a totals row. FillvsStatus runs two SQL statements for
' the card number typed into txtPrepayCardNo2. On load, bFormLoading is True, so SetupFlex builds
' ReportFormat and applies any saved criteria before the tools are enabled by user right. On
' closing, the form saves the format if the user agrees, saves the criteria, and then releases
' ReportFormat, Columns and Disp, so nothing may use them afterwards.
Option Strict Off
Option Explicit On

Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports ComFun.ModuleEnum
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class frmPrepayCardToSupplyListForm2
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

#Region "窗体变量定义"

#End Region

#Region "检查权限，激活工具条上的工具按钮和菜单项"

    ''' <summary>
    ''' Each shortcut tool and its main-menu twin get the same state. Add, Modify, Delete and View
    ''' check the right key "M_PrepayCardSupply", while Copy and Print check the form's Title.
    ''' </summary>
    Private Sub EnableActionTools()
        Dim bEnable As Boolean

        With Me.uMenu
            bEnable = User.CurUser.HasRight(User.Enum_UserRight.Add, "M_PrepayCardSupply", -1, False)
            '主菜单与快捷工具条上的增加工具都与业务菜单是同步的
            DirectCast(.Toolbars("Toolbar").Tools("AddNew"), ButtonTool).SharedProps.Enabled = bEnable
            DirectCast(DirectCast(.Toolbars("MainMenu").Tools("MainEdit"), PopupMenuTool).Tools("AddNew"), _
                ButtonTool).SharedProps.Enabled = bEnable

            bEnable = User.CurUser.HasRight(User.Enum_UserRight.Modify, "M_PrepayCardSupply", -1, False)
            DirectCast(.Toolbars("Toolbar").Tools("Modify"), ButtonTool).SharedProps.Enabled = bEnable
            DirectCast(DirectCast(.Toolbars("MainMenu").Tools("MainEdit"), PopupMenuTool).Tools("Modify"), _
                ButtonTool).SharedProps.Enabled = bEnable

            bEnable = User.CurUser.HasRight(User.Enum_UserRight.Delete, "M_PrepayCardSupply", -1, False)
            DirectCast(.Toolbars("Toolbar").Tools("Delete"), ButtonTool).SharedProps.Enabled = bEnable
            DirectCast(DirectCast(.Toolbars("MainMenu").Tools("MainEdit"), PopupMenuTool).Tools("Delete"), _
                ButtonTool).SharedProps.Enabled = bEnable

            bEnable = User.CurUser.HasRight(User.Enum_UserRight.View, "M_PrepayCardSupply", -1, False)
            DirectCast(.Toolbars("Toolbar").Tools("View"), ButtonTool).SharedProps.Enabled = bEnable
            DirectCast(DirectCast(.Toolbars("MainMenu").Tools("MainEdit"), PopupMenuTool).Tools("View"), _
                ButtonTool).SharedProps.Enabled = bEnable

            ' The Copy right controls both the menu copy command and data export. Neither tool has
            ' a shortcut-toolbar button to update.
            bEnable = User.CurUser.HasRight(User.Enum_UserRight.Copy, Me.Title, -1, False)
            DirectCast(DirectCast(.Toolbars("MainMenu").Tools("MainEdit"), PopupMenuTool).Tools("CopyVS"), _
                ButtonTool).SharedProps.Enabled = bEnable
            DirectCast(DirectCast(.Toolbars("MainMenu").Tools("MainFile"), PopupMenuTool).Tools("ExportData"), _
                ButtonTool).SharedProps.Enabled = bEnable

            bEnable = User.CurUser.HasRight(User.Enum_UserRight.Print, Me.Title, -1, False)
            '预览和打印权限一致
            DirectCast(.Toolbars("Toolbar").Tools("Print"), ButtonTool).SharedProps.Enabled = bEnable
            DirectCast(.Toolbars("Toolbar").Tools("Preview"), ButtonTool).SharedProps.Enabled = bEnable
            DirectCast(DirectCast(.Toolbars("MainMenu").Tools("MainFile"), PopupMenuTool).Tools("Print"), _
                ButtonTool).SharedProps.Enabled = bEnable
            DirectCast(DirectCast(.Toolbars("MainMenu").Tools("MainFile"), PopupMenuTool).Tools("Preview"), _
                ButtonTool).SharedProps.Enabled = bEnable

        End With


    End Sub

#End Region

#Region "报表打印/预览"
    ''' <summary>
    ''' bPreview is a Long used as a flag: any non-zero value previews and zero prints. A grid
    ''' holding only its fixed header rows has no data to print.
    ''' </summary>
    Private Sub PrintOrPreview(ByVal bPreview As Long, ByVal bChoose As Boolean)
        If (Me.vslst.Rows.Count = Me.vslst.Rows.Fixed) Then
            Alert("没有需要打印的内容。")
            Exit Sub
        End If

        ReportFormat.DoPrint(Me.vslst, bPreview <> 0, bChoose)

    End Sub
#End Region

#Region "显示列表的信息在FlexGrid上"
    ''' <summary>
    ''' Expects two result tables: card rows first, then a single totals row. Returns True only when
    ''' the grid was filled without an exception. Returns False at once when GetDataSet gives
    ''' Nothing, before any caption change or diary entry.
    ''' </summary>
    Private Function FillList() As Boolean
        Dim strLog As String

        '先清除原有的内容
        Me.vslst.Rows.Count = Me.vslst.Rows.Fixed

        SetStatusText("准备数据...")
        Dim ds As DataSet

        Dim dtPeriod As Date
        ' The period comes from the CR_Period system parameter. It is shown on the label and also
        ' split into the Year, Month and Day parameters.
        dtPeriod = CType(ReadSystemParam(Enum_SystemParam.CR_Period), Date)
        Me.lblPrepayCardPeriod.Text = Format(dtPeriod, "yyyy年MM月dd日")
        Dim cmdTmp As New SqlClient.SqlCommand
        With cmdTmp
            .CommandText = "spcr_CreateToSupplyCardList"
            .CommandType = CommandType.StoredProcedure

            .Parameters.AddWithValue("@BusiNo", mDisp.BusiNo)
            .Parameters.AddWithValue("@Year", dtPeriod.Year)
            .Parameters.AddWithValue("@Month", dtPeriod.Month)
            .Parameters.AddWithValue("@Day", dtPeriod.Day)

            .Parameters.AddWithValue("@SupplyForDays", mDisp.SupplyForDays)
            .Parameters.AddWithValue("@OrderID", mDisp.OrderID)
            .Parameters.AddWithValue("@TelCode", mDisp.TelCode)
            .Parameters.AddWithValue("@CardID", mDisp.CardID)
            .Parameters.AddWithValue("@CustomerName", mDisp.CustomerName)
            .Parameters.AddWithValue("@SalesName", mDisp.SalesName)
            .Parameters.AddWithValue("@DocSalesName", mDisp.DocSalesName)
            .Parameters.AddWithValue("@TelSalesName", mDisp.TelSalesName)
            .Parameters.AddWithValue("@IsLimitToSupplyAmount", mDisp.IsLimitToSupplyAmount)

            ' Both bounds are sent as decimal(7,2), so they can hold at most 99999.99. This
            ' matches the "-nn,nnn.nn" input mask set on load: five integer digits and two
            ' decimals.
            .Parameters.Add("@ToSupplyLower", SqlDbType.Decimal)
            .Parameters("@ToSupplyLower").Precision = 7
            .Parameters("@ToSupplyLower").Scale = 2
            .Parameters("@ToSupplyLower").Value = mDisp.ToSupplyLower
            .Parameters.Add("@ToSupplyUpper", SqlDbType.Decimal)
            .Parameters("@ToSupplyUpper").Precision = 7
            .Parameters("@ToSupplyUpper").Scale = 2
            .Parameters("@ToSupplyUpper").Value = mDisp.ToSupplyUpper

            ' Filter and sort text come from ReportFormat, so SetupFlex must already have created
            ' it.
            .Parameters.AddWithValue("@FilterString", ReportFormat.FilterString())
            .Parameters.AddWithValue("@SortString", ReportFormat.SortString())
        End With

        ds = GetDataSet(cmdTmp)
        If ds Is Nothing Then
            Return False
        End If

        Dim bRtn As Boolean
        bRtn = False
        Try

            Dim dtMain As DataTable, dt2 As DataTable
            Dim drTmp As DataRow
            Dim colsTmp As DataColumnCollection
            ' If the second table is missing, the next line throws. The Catch then runs and bRtn
            ' stays False.
            dtMain = ds.Tables(0)
            dt2 = ds.Tables(1)
            colsTmp = ds.Tables(0).Columns

            SetStatusText("填写数据...")
            BeginProgress(dtMain.Rows.Count)

            Dim iRow As Integer, iCol As Integer
            Dim strField As String
            With Me.vslst
                ' Redrawing is switched off for the bulk fill. The Finally block turns it back on
                ' even after an error.
                .Redraw = False
                .Rows.Count = .Rows.Fixed
                For Each drTmp In dtMain.Rows
                    '创建新数据行
                    .Rows.Count = .Rows.Count + 1
                    '设置变量
                    iRow = .Rows.Count - 1

                    ' Each grid column is filled from the result column with the same Name, so
                    ' every grid column name must exist in the first table or the lookup throws.
                    ' vDBNull converts the value using that column's data type.
                    For iCol = 0 To .Cols.Count - 1
                        .SetData(iRow, iCol, _
                                    vDBNull(drTmp(.Cols(iCol).Name), colsTmp(.Cols(iCol).Name).DataType))
                    Next
                    ' The row's UserData carries the card ID whether or not a CardID column is
                    ' displayed.
                    .Rows(iRow).UserData = vDBNull(drTmp("CardID"), colsTmp("CardID").DataType)

                    ' Progress is updated on every tenth row. With one fixed row, iRow 11 makes
                    ' Count 12, so 12 - 1 = 11 rows are reported.
                    If iRow Mod 10 = 1 Then
                        UpdateProgress(.Rows.Count - .Rows.Fixed)
                    End If

                Next

                '填写使用面值合计行
                .Rows.Count = .Rows.Count + 1
                '设置变量
                iRow = .Rows.Count - 1
                ' The totals row takes only ToSupplyAmount and Card250 from the first row of the
                ' second table. An empty second table throws here.
                strField = "ToSupplyAmount"
                .SetData(iRow, .Cols(strField).Index, _
                            vDBNull(dt2.Rows(0)(strField), dt2.Columns(strField).DataType))
                strField = "Card250"
                .SetData(iRow, .Cols(strField).Index, _
                            vDBNull(dt2.Rows(0)(strField), dt2.Columns(strField).DataType))

                strField = "CardID"
                .SetData(iRow, .Cols(strField).Index, "合计")

                ' The count is taken after the totals row is added, so that row is left out. For
                ' example, 5 cards give Rows.Count - Fixed - 1 = 5.
                Me.Text = CaptionString & IIf(.Rows.Count - 1 = .Rows.Fixed, "", _
                                        "(共" & CStr(.Rows.Count - .Rows.Fixed - 1) & "条记录)")

                bRtn = True
            End With
        Catch ex As Exception
            AlertError(ex)
        Finally
            '释放
            Try
                ' Dispose has its own Try so that a failure here cannot skip restoring the frozen
                ' rows, redraw, status text and progress below.
                ds.Dispose()
            Catch ex As Exception
            End Try
            ' Frozen rows are reapplied from the report format because the rows were rebuilt.
            Me.vslst.Rows.Frozen = Me.ReportFormat.Report.FlexFormat.FrozenRows
            Me.vslst.Redraw = True

            SetStatusText("就绪")
            EndProgress()

        End Try

        If bRtn Then
            strLog = "成功"
        Else
            strLog = "失败"
        End If
        ' The totals row is subtracted only on success, because a failed fill may not have added
        ' it. For example, 5 cards plus 1 header and 1 totals row give Count 7, and 7 - 1 - 1 = 5.
        strLog &= "。记录条数为：" & CStr(Me.vslst.Rows.Count - Me.vslst.Rows.Fixed - IIf(bRtn, 1, 0))
        strLog = strLog & " 其他条件为：" & Me.mDisp.PropertiesListString()
        ' A diary entry is written after every refresh that reached the query, whether it
        ' succeeded or failed.
        User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "刷新列表", strLog)


        Return bRtn

    End Function

    '根据当期所有的订单，填写订单状态表
    Private Sub FillvsStatus()
        ' The grid is cleared first, so an early exit below leaves it empty.
        Me.vsStatus.Rows.Count = Me.vsStatus.Rows.Fixed

        Dim strSQL As String

        ' The batch returns two tables. The first holds the orders that have any line for the
        ' card, with the three salespeople's names joined from pbEmployee. The second holds those
        ' order lines.
        strSQL = "Select crOrder.OrderNo," & _
                    "crOrder.OrderID," & _
                    "crOrder.OrderDate," & _
                    "crOrder.OrderStatus," & _
                    "crOrder.CustomerID," & _
                    "crOrder.CustomerName," & _
                    "TelSales.EmpName As TelSalesName," & _
                    "DocSales.EmpName As DocSalesName," & _
                    "Sales.EmpName As SalesName "


        strSQL = strSQL & " From crOrder Left Join pbEmployee As TelSales On TelSales.EmpNo = crOrder.TelSalesNo " & _
                            " Left Join pbEmployee As DocSales On DocSales.EmpNo = crOrder.DocSalesNo " & _
                            " Left Join pbEmployee As Sales On Sales.EmpNo = crOrder.SalesNo "

        strSQL = strSQL & " Where OrderNo In (Select Distinct OrderNo From crOrderTelCode" & _
                    " Left Join crPrepayCard On crPrepayCard.CardNo = crOrderTelCode.CardNo" & _
                    " Where crPrepayCard.CardID = @CardID) "

        strSQL = strSQL & " Select OrderNo,EntryNo,TelCode From crOrderTelCode " & _
                    "Left Join crPrepayCard On crPrepayCard.CardNo = crOrderTelCode.CardNo" & _
                    " Where crPrepayCard.CardID = @CardID " & _
                    " Order By OrderNo,EntryNo "

        Dim cmdTmp As New SqlClient.SqlCommand(strSQL)
        cmdTmp.Parameters.AddWithValue("@CardID", Me.txtPrepayCardNo2.Text)

        Dim ds As DataSet
        Dim dtMain As DataTable, dt2 As DataTable
        Dim drTmp As DataRow
        Dim colsTmp As DataColumnCollection

        Try
            ds = GetDataSet(cmdTmp)
            If ds Is Nothing Then Exit Sub
            ' Any table count other than two leaves the grid empty without a message.
            If ds.Tables.Count <> 2 Then Exit Sub

            dtMain = ds.Tables(0)
            dt2 = ds.Tables(1)
            colsTmp = ds.Tables(0).Columns

            Dim iRow As Integer
            With Me.vsStatus
                For i As Integer = 0 To dtMain.Rows.Count - 1
                    drTmp = dtMain.Rows(i)
                    '创建新数据行
                    .Rows.Count = .Rows.Count + 1
                    '设置变量
                    iRow = .Rows.Count - 1

                    ' OrderNo goes into the row's UserData. The cells are written by fixed column
                    ' index 0 to 8, so the vsStatus column layout must follow this order.
                    .Rows(iRow).UserData = vDBNull(drTmp("OrderNo"), colsTmp("OrderNo").DataType)
                    .SetData(iRow, 0, vDBNull(drTmp("OrderID"), colsTmp("OrderID").DataType))
                    .SetData(iRow, 1, Format(vDBNull(drTmp("OrderDate"), colsTmp("OrderDate").DataType), "yyyy-MM-dd"))
                    .SetData(iRow, 2, CStr(GetOrderStatusDesc(vDBNull(drTmp("OrderStatus"), colsTmp("OrderStatus").DataType))))
                    .SetData(iRow, 3, vDBNull(drTmp("CustomerID"), colsTmp("CustomerID").DataType))
                    .SetData(iRow, 4, vDBNull(drTmp("CustomerName"), colsTmp("CustomerName").DataType))
                    .SetData(iRow, 5, vDBNull(drTmp("TelSalesName"), colsTmp("TelSalesName").DataType))
                    .SetData(iRow, 6, vDBNull(drTmp("DocSalesName"), colsTmp("DocSalesName").DataType))
                    .SetData(iRow, 7, vDBNull(drTmp("SalesName"), colsTmp("SalesName").DataType))

                    ' The filter text places the OrderNo value unquoted in the expression.
                    ' Matching lines are returned in EntryNo order.
                    Dim drsTel As DataRow() = dt2.Select("OrderNo = " & drTmp("OrderNo"), "EntryNo")
                    Dim strTelCode As String = ""
                    ' The phone codes are joined with commas. For example, entries with codes 111
                    ' and 222 give "111,222".
                    For j As Integer = 0 To drsTel.Length - 1
                        If Not IsEmptyStr(strTelCode) Then strTelCode = strTelCode & ","
                        strTelCode = strTelCode & vDBNull(drsTel(j)("TelCode"), dt2.Columns("TelCode").DataType)
                    Next
                    .SetData(iRow, 8, strTelCode)

                Next
            End With
        Catch ex As Exception
            AlertError(ex)
        End Try

    End Sub
#End Region

#Region "初始报表格式"
    ''' <summary>
    ''' Creates a new ReportFormat keyed by Title, with one fixed header row, no fixed columns and
    ''' no merging. The merge range still covers all display columns and fixed rows 0 to 1.
    ''' </summary>
    Private Sub InitialReport()
        Me.ReportFormat = New ReportSetup.clsReportFormat()
        Me.ReportFormat.Title = Me.Title
        '设置可供选择的列
        Me.ReportFormat.InitialColumns(Me.Columns, False, False)
        With Me.ReportFormat.Report.FlexFormat
            .FixedRows = 1
            .FixedCols = 0
            .MergeCells = AllowMergingEnum.None
            .MergeStartCol = 0
            .MergeEndCol = .DisplayColumns.Count
            .MergeStartFixedRow = 0
            .MergeEndFixedRow = 1
        End With

    End Sub

    '初始化打印符号
    Private Sub InitialInsertSymbols()
        Me.ReportFormat.Report.PageSetup.InitialInsertSymbols()
    End Sub
#End Region

#Region "设置报表格式，以及按照当前用户保存的设置，设置当前选中的内容（所用人员、订单状态）"
    ''' <summary>
    ''' During load only, this builds the report and applies the user's saved criteria and format.
    ''' Every call docks the format to the form and applies it to vslst.
    ''' </summary>
    Private Function SetupFlex() As Boolean
        Try

            If (Me.bFormLoading) Then
                '初始化报表
                InitialReport()
                '检查是否保存过查询条件
                If Me.Disp.GetReportCriteria(CurDataParam.LoginUserNo, Title) Then

                    ' FillValue loads the format stored under Disp.FormatNo. When it succeeds, the
                    ' columns are rebuilt from that format.
                    If Me.ReportFormat.FillValue(Me.Disp.FormatNo) Then
                        Me.ReportFormat.InitialColumns(Me.Columns, True, False)
                    End If

                End If

                InitialInsertSymbols()

                ' Cleared so that loading a saved format does not count as a change and trigger
                ' the save prompt on close.
                ReportFormat.WholeModified = False
            End If

            Me.ReportFormat.DockToForm(Me)
            Me.ReportFormat.SetupFlex(vslst)

        Catch ex As Exception
            AlertError(ex)
        End Try

    End Function
#End Region


#Region "按照当前用户保存的设置，激活业务菜单选择"

    Private Sub SetuptvType()

    End Sub
#End Region


#Region "窗体事件..."

    '菜单/工具 事件处理
    Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick

        ' Every tool click is sent to DoAction by the tool's key.
        DoAction(e.Tool.Key)

    End Sub

    ''' <summary>
    ''' Escape goes through the same "Close" action as the menu.
    ''' </summary>
    Private Sub dlgMainList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DoAction("Close")
        End If

    End Sub

    ''' <summary>
    ''' bFormLoading is reset only at the end of the Try block. After an exception it stays True, so
    ''' a later SetupFlex call would rebuild the report.
    ''' </summary>
    Private Sub dlgMainList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.bFormLoading = True

            '设置业务类型菜单
            SetuptvType()
            '设置报表格式：初始化列，设置固定列，和按当前退户保存的设置
            SetupFlex()

            '检查权限
            EnableActionTools()

            '设置代金券面值范围
            Me.ueToSupplyLower.MaskInput = "-nn,nnn.nn"
            ' Same mask as the lower bound, so both accept a sign, five integer digits and two
            ' decimals.
            Me.ueToSupplyUpper.MaskInput = "-nn,nnn.nn"

            '初始化业务类型
            Dim clsBusi As New Maintain.clsBusiType
            ' Users with the Modify right on "M_PrepayCardImportData200" get the list filled with
            ' -1 as the fourth argument. All other users get 32.
            If User.CurUser.HasRight(User.Enum_UserRight.Modify, "M_PrepayCardImportData200", -1, False) Then
                clsBusi.Fillucmb(Me.ucmbBusiType, -1, True, -1, True, True)
            Else
                clsBusi.Fillucmb(Me.ucmbBusiType, -1, True, 32, True, True)
            End If
            ' Selects the business type saved in mDisp.
            SetUComboListIndex(Me.ucmbBusiType, mDisp.BusiNo)


            Me.txtTelCode.Text = mDisp.TelCode
            Me.txtOrderID.Text = mDisp.OrderID
            Me.txtCustomerName.Text = mDisp.CustomerName
            Me.txtSalesName.Text = mDisp.SalesName
            Me.txtDocSalesName.Text = mDisp.DocSalesName
            Me.txtTelSalesName.Text = mDisp.TelSalesName
            Me.ueSupplyForDays.Value = mDisp.SupplyForDays
            Me.txtPrepayCardNo.Text = mDisp.CardID

            Me.chkIsLimitToSupplyAmount.Checked = mDisp.IsLimitToSupplyAmount
            Me.ueToSupplyLower.Value = mDisp.ToSupplyLower
            Me.ueToSupplyUpper.Value = mDisp.ToSupplyUpper
            ' The amount bounds can be edited only while the limit check box is set.
            Me.ueToSupplyLower.Enabled = mDisp.IsLimitToSupplyAmount
            Me.ueToSupplyUpper.Enabled = mDisp.IsLimitToSupplyAmount
            ' The period label is set here and refreshed again by FillList.
            Me.lblPrepayCardPeriod.Text = Format(ReadSystemParam(Enum_SystemParam.CR_Period), "yyyy年MM月dd日")

            '设置窗体标题
            Me.Text = CaptionString

            '写用户日志
            User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "显示窗口", "成功")

            Me.bFormLoading = False
        Catch ex As Exception
            AlertError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' If the format has been changed, the user is asked whether to save it. Yes needs a format
    ''' name and a successful save, or the close is cancelled. Cancel stops the close, and No
    ''' discards the changes.
    ''' </summary>
    Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If Me.ReportFormat.WholeModified Then
            Dim btnTmp As MsgBoxResult
            btnTmp = ConfirmCancel("当前报表格式已经被修改，是否保存？", True)
            If (btnTmp = MsgBoxResult.Yes) Then

                If IsEmptyStr(Me.ReportFormat.FormatName) Then
                    Alert("当前报表格式没有名称，不能保存。请在报表格式管理中为当报表格式设定名称并保存。")
                    e.Cancel = True
                    Exit Sub
                End If

                If Not ReportFormat.Save() Then
                    e.Cancel = True
                    Exit Sub
                End If
                '更新当前编辑对象所关联的报表格式编号
                Disp.FormatNo = ReportFormat.FormatNo
                ReportFormat.WholeModified = False
            ElseIf (btnTmp = MsgBoxResult.Cancel) Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Criteria are saved on every close that goes ahead, whether or not the format was saved.
        Me.Disp.SaveReportCriteria(CurDataParam.LoginUserNo, Me.Title)

        Me.ReportFormat.UnDockToForm(Me)
        Me.ReportFormat = Nothing
        Me.Columns = Nothing
        Me.Disp = Nothing

        '写用户日志
        User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "关闭窗口", "")

    End Sub


#End Region

#Region "列表事件"
    Private Sub vslst_AfterDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vslst.AfterDragColumn
        ' Both grid indexes are raised by one before being passed on. For example, dragging column
        ' 2 to position 0 passes 1 and 3.
        Me.ReportFormat.Report.DispColumns.SetColEntry(e.Position + 1, e.Col + 1)
    End Sub

    Private Sub vslst_AfterFreezeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeColumn
        ' The freeze is recorded in the format, and FillList reapplies the frozen rows after each
        ' refill.
        Me.ReportFormat.Report.FlexFormat.FrozenCols = Me.vslst.Cols.Frozen

    End Sub

    Private Sub vslst_AfterFreezeRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeRow

        Me.ReportFormat.Report.FlexFormat.FrozenRows = Me.vslst.Rows.Frozen

    End Sub

    Private Sub vslst_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterResizeColumn

        ' Fixed and out-of-range columns are ignored. A resized column with no display column of
        ' the same name is also ignored.
        If (e.Col < Me.vslst.Cols.Fixed) Or (e.Col >= Me.vslst.Cols.Count) Then Exit Sub

        Dim objCol As ReportSetup.clsColumn
        objCol = CType(ReportFormat.Report.DispColumns.ItemByName(Me.vslst.Cols(e.Col).Name), ReportSetup.clsColumn)

        If Not objCol Is Nothing Then
            objCol.Width = Me.vslst.Cols(e.Col).Width
        End If

    End Sub

#End Region

End Class
