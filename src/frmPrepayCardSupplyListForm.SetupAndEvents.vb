' Sets up and handles events for a prepaid card form that holds a report list grid (vslst), a card
' grid (vsCard) and a per-day grid (vsEnd), each with its own set of filter controls. On load, the
' report format is built or read back from saved criteria, the three filter panels are filled from
' mDisp, and then vsCard and vsEnd are laid out. While bFormLoading is True the change handlers
' ignore control events, so filling the controls does not write back into mDisp. After that, each
' edit is copied straight into mDisp, mDisp.ToSupplyCriteria or mDisp.PrepaySchedule. ReportFormat
' events reload, save or apply formats and refill the list, and closing offers to save a modified
' format before storing the criteria and releasing the shared objects.
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win
Imports User
Imports ReportSetup
Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports User.UserDiary.UserDiary
Imports ComFun.FindRecordSQL
Imports ComFun.ExportData

Imports ComFun.DataGrid.ModDataGrid
Imports ComFun.ModAppToolbar

Partial Public Class frmPrepayCardSupplyListForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    ''' <summary>
    ''' Lays out vsEnd as three fixed leading columns plus three columns per day from
    ''' PrepaySchedule.BeginDay to EndDay, under two fixed header rows. The columns follow the
    ''' BeginDay and EndDay values current at the time of the call.
    ''' </summary>
    Private Sub InitialvsEnd()
        With Me.vsEnd
            ' For example, BeginDay 1 and EndDay 3 give 3 + 3 * 3 = 12 columns.
            .Cols.Count = 3 + (CShort(mDisp.PrepaySchedule.EndDay - mDisp.PrepaySchedule.BeginDay) + 1) * 3
            .Rows.Count = 2
            .Rows.Fixed = 2

            .SetData(0, 0, "预付费卡号")
            .SetData(1, 0, "预付费卡号")
            .Cols(0).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols(0).Name = "PrepayCardNo"

            .SetData(0, 1, "月初余额")
            .SetData(1, 1, "月初余额")
            .Cols(1).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols(1).Name = "BeginAmount"

            .SetData(0, 2, "月初平均消费")
            .SetData(1, 2, "月初平均消费")
            .Cols(2).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
            .Cols(2).Name = "BeginAvgAmount"

            ' Each day takes a block of three columns named Supply, Consume and EndAmount with the
            ' day number appended. Row 0 shows the day label and row 1 shows the sub-heading.
            For day As Integer = mDisp.PrepaySchedule.BeginDay To mDisp.PrepaySchedule.EndDay
                ' The day's block starts right after the three leading columns; with BeginDay 1,
                ' day 2 gives 2 + 1 * 3 + 1 = 6, so Supply2 is column 6, Consume2 is 7 and
                ' EndAmount2 is 8.
                Dim iCol As Integer = 2 + (day - mDisp.PrepaySchedule.BeginDay) * 3 + 1
                .SetData(0, iCol, day & "日")
                .SetData(1, iCol, "充值金额")
                .Cols(iCol).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols(iCol).Name = "Supply" & day

                iCol = iCol + 1
                .SetData(0, iCol, day & "日")
                .SetData(1, iCol, "消费金额")
                .Cols(iCol).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols(iCol).Name = "Consume" & day

                iCol = iCol + 1
                .SetData(0, iCol, day & "日")
                .SetData(1, iCol, "余额")
                .Cols(iCol).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                .Cols(iCol).Name = "EndAmount" & day
            Next

            ' Only fixed cells merge. Row 0 merges the three equal day labels of each block across
            ' the block, and columns 0 to 2 merge vertically because both header rows hold the
            ' same text.
            .AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
            .Rows(0).AllowMerging = True
            .Rows(1).AllowMerging = True
            .Cols(0).AllowMerging = True
            .Cols(1).AllowMerging = True
            .Cols(2).AllowMerging = True

            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Creates a fresh default report format from Columns and replaces any earlier ReportFormat
    ''' object. It uses one fixed header row and no merging, so a saved format can override these
    ''' settings afterwards.
    ''' </summary>
    Private Sub InitialReport()
        ReportFormat = New clsReportFormat()
        ReportFormat.Title = Title
        ReportFormat.InitialColumns(Columns, False, False)
        With ReportFormat.Report.FlexFormat
            .FixedRows = 1
            .FixedCols = 0
            .MergeCells = C1.Win.C1FlexGrid.AllowMergingEnum.None
            .MergeStartCol = 0
            ' The merge range spans every display column, but with MergeCells set to None it has
            ' no effect unless a loaded format changes MergeCells.
            .MergeEndCol = .DisplayColumns.Count
            .MergeStartFixedRow = 0
            .MergeEndFixedRow = 1
        End With
    End Sub

    Private Sub InitialInsertSymbols()
        ReportFormat.Report.PageSetup.InitialInsertSymbols()
    End Sub

    ''' <summary>
    ''' 设置报表内容
    ''' </summary>
    Private Function SetupFlex() As Boolean
        Try
            If bFormLoading Then
                InitialReport()
                ' The saved criteria are looked up by login user and window title. When none
                ' exist, mDisp is replaced by a new default clsPrepayCardSupplyEdit, so the filter
                ' controls start empty.
                If Disp.GetReportCriteria(CurDataParam.LoginUserNo, Title) Then
                    '初始化列设置
                    '读取列设置
                    If ReportFormat.FillValue(Disp.FormatNo) Then
                        ' This re-runs with the first flag True after the stored format loads; if
                        ' reading fails, the default format is rebuilt so the grid never keeps a
                        ' half-read format.
                        ReportFormat.InitialColumns(Columns, True, False)
                    Else
                        '无法读取列设置
                        InitialReport()
                    End If
                Else
                    mDisp = New clsPrepayCardSupplyEdit()
                End If

                '填充输出设置控件
                InitialInsertSymbols()

                ' Setting up the format during load must not count as a user change, or closing
                ' would ask to save it.
                ReportFormat.WholeModified = False
            End If
            ' Docking happens on every call, also after a format is applied.
            ReportFormat.DockToForm(Me)

            ReportFormat.SetupFlex(vslst)
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Function

    Private Sub SetuptvType()
    End Sub

#Region "窗体工具条"
    Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick
        ' Each toolbar button's key is passed to DoAction as the action name.
        DoAction(e.Tool.Key)
    End Sub
#End Region

#Region "窗体"

    Private Sub dlgMainList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape closes the form by the same path as the Close tool.
                DoAction("Close")
        End Select
    End Sub

    Private Sub dlgMainList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The flag must be set before any control is filled, because the change handlers below
            ' skip their work only while it is True.
            bFormLoading = True

            ' 设置 TREE
            SetuptvType()
            ' The format setup can replace mDisp, so it runs before the controls are read from
            ' mDisp.
            SetupFlex()
            EnableActionTools()

            Dim ts As New Maintain.clsBusiType()
            ' The same right check is repeated for all three business-type combos. With the right
            ' the list gets -1 as its fourth argument; without it, 32 is passed there.
            If CurUser.HasRight(Enum_UserRight.Modify, "M_PrepayCardImportData200", -1, False) Then
                ts.Fillucmb(ucmbBusiType, -1, True, -1, True, True)
            Else
                ts.Fillucmb(ucmbBusiType, -1, True, 32, True, True)
            End If
            ' These controls are the filters for the main list and are kept in the top-level mDisp
            ' fields.
            SetUComboListIndex(ucmbBusiType, mDisp.BusiNo)
            txtTelCode.Text = mDisp.TelCode
            txtOrderID.Text = mDisp.OrderID
            txtCustomerName.Text = mDisp.CustomerName
            txtSalesName.Text = mDisp.SalesName
            txtDocSalesName.Text = mDisp.DocSalesName
            txtTelSalesName.Text = mDisp.TelSalesName

            If CurUser.HasRight(Enum_UserRight.Modify, "M_PrepayCardImportData200", -1, False) Then
                ts.Fillucmb(ucmbBusiType2, -1, True, -1, True, True)
            Else
                ts.Fillucmb(ucmbBusiType2, -1, True, 32, True, True)
            End If
            ' This second panel reads from and writes to mDisp.ToSupplyCriteria.
            SetUComboListIndex(ucmbBusiType2, mDisp.ToSupplyCriteria.BusiNo)
            txtTelCode2.Text = mDisp.ToSupplyCriteria.TelCode
            txtOrderID2.Text = mDisp.ToSupplyCriteria.OrderID
            txtCustomerName2.Text = mDisp.ToSupplyCriteria.CustomerName
            txtSalesName2.Text = mDisp.ToSupplyCriteria.SalesName
            txtDocSalesName2.Text = mDisp.ToSupplyCriteria.DocSalesName
            txtTelSalesName2.Text = mDisp.ToSupplyCriteria.TelSalesName
            ueSupplyForDays2.Value = mDisp.ToSupplyCriteria.SupplyForDays
            txtPrepayCardNo2.Text = mDisp.ToSupplyCriteria.PrepayCardNo
            chkIsLimitToSupplyAmount.Checked = mDisp.ToSupplyCriteria.IsLimitToSupplyAmount
            ueToSupplyLower2.Value = mDisp.ToSupplyCriteria.ToSupplyLower
            ueToSupplyUpper2.Value = mDisp.ToSupplyCriteria.ToSupplyUpper
            ' The bound editors are enabled only when the amount limit is on, matching
            ' chkIsLimitToSupplyAmount_CheckedChanged.
            Me.ueToSupplyLower2.Enabled = mDisp.ToSupplyCriteria.IsLimitToSupplyAmount
            Me.ueToSupplyUpper2.Enabled = mDisp.ToSupplyCriteria.IsLimitToSupplyAmount

            If CurUser.HasRight(Enum_UserRight.Modify, "M_PrepayCardImportData200", -1, False) Then
                ts.Fillucmb(ucmbBusiType3, -1, True, -1, True, True)
            Else
                ts.Fillucmb(ucmbBusiType3, -1, True, 32, True, True)
            End If
            ' This third panel drives the per-day grid through mDisp.PrepaySchedule.
            SetUComboListIndex(ucmbBusiType3, mDisp.PrepaySchedule.BusiNo)
            txtPrepayCardNo3.Text = mDisp.PrepaySchedule.PrepayCardNo
            udtDispDate3.DateTime = mDisp.PrepaySchedule.ScheduleDate
            ueStartDay3.Value = mDisp.PrepaySchedule.BeginDay
            ueEndDay3.Value = mDisp.PrepaySchedule.EndDay

            ' The grids are laid out after the schedule fields are shown, because InitialvsEnd
            ' sizes vsEnd from the BeginDay and EndDay stored in mDisp.
            InitialvsCard()
            InitialvsEnd()

            Me.Text = CaptionString
            WriteDiary(Enum_SystemList.PrepayCard, Title, "显示窗口", "成功")
            ' Clearing the flag turns the change handlers on, so every later edit goes into mDisp.
            bFormLoading = False
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' When the format has changed, the user can save it, discard it or stay on the form. A format
    ''' with no name, or a failed save, also keeps the form open.
    ''' </summary>
    Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ReportFormat.WholeModified Then
            Dim msg As MsgBoxResult = ConfirmCancel("当前报表格式已经被修改，是否保存？", True)
            If msg = MsgBoxResult.Yes Then
                If IsEmptyStr(ReportFormat.FormatName) Then
                    Alert("当前报表格式没有名称，不能保存。请在报表格式管理中为当报表格式设定名称并保存。")
                    e.Cancel = True
                    Exit Sub
                End If
                If Not ReportFormat.Save() Then
                    e.Cancel = True
                    Exit Sub
                End If
                ' Recording the new format number on Disp lets SaveReportCriteria below store it,
                ' so SetupFlex reloads it next time.
                Disp.FormatNo = ReportFormat.FormatNo
                ReportFormat.WholeModified = False
            ElseIf msg = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Criteria are saved on every close that gets this far, whether or not the format was
        ' saved.
        Disp.SaveReportCriteria(CurDataParam.LoginUserNo, Title)
        ReportFormat.UnDockToForm(Me)

        ' These references are dropped after undocking; event handlers on this form that run later
        ' would find ReportFormat or Disp set to Nothing.
        ReportFormat = Nothing
        Columns = Nothing
        Disp = Nothing

        WriteDiary(Enum_SystemList.PrepayCard, Title, "关闭窗口", "")
    End Sub

    Private Sub vslst_AfterDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vslst.AfterDragColumn
        ' Copies a column drag into the format's display order, passing both grid positions
        ' shifted up by one.
        ReportFormat.Report.DispColumns.SetColEntry(e.Position + 1, e.Col + 1)
    End Sub

    Private Sub vslst_AfterFreezeColumn(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeColumn
        ' The frozen column count is stored in the format so it stays with the saved layout.
        ReportFormat.Report.FlexFormat.FrozenCols = vslst.Cols.Frozen
    End Sub

    Private Sub vslst_AfterFreezeRow(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeRow
        ReportFormat.Report.FlexFormat.FrozenRows = vslst.Rows.Frozen
    End Sub

    Private Sub vslst_AfterResizeColumn(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterResizeColumn
        ' Fixed columns and out-of-range indexes are ignored.
        If e.Col < vslst.Cols.Fixed Or e.Col >= vslst.Cols.Count Then
            Exit Sub
        End If

        ' The grid column is matched to its format column by name, and a column without a matching
        ' entry keeps no width.
        Dim col As clsColumn = ReportFormat.Report.DispColumns.ItemByName(vslst.Cols(e.Col).Name)
        If Not col Is Nothing Then
            col.Width = vslst.Cols(e.Col).Width
        End If
    End Sub

    ''' <summary>
    ''' In lookup mode a double-click accepts the current row. Otherwise it opens the row for
    ''' editing, but only when the Modify tool can be activated, so the toolbar's enabled state also
    ''' governs double-clicks.
    ''' </summary>
    Private Sub vslst_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.DoubleClick
        Dim tool As ButtonTool = uMenu.Toolbars.Item("Toolbar").Tools.Item("Modify")
        If Not Lookup Then
            If tool.CanActivate Then
                DoAction("Modify")
            End If
        Else
            DoAction("OK")
        End If
    End Sub

    Private Sub vslst_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.MouseEnter
        vslst.Focus()
    End Sub

#End Region

    Private Sub vsCard_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsCard.DoubleClick
        With Me.vsCard
            ' Clicks on the header rows or outside the data rows do nothing.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then
                Exit Sub
            End If

            Dim frmModi As New Order.frmOrder
            frmModi.Action = Enum_Action.View
            ' The row's UserData is what identifies the order shown. The form opens read-only as a
            ' modal dialog and is disposed as soon as it closes.
            frmModi.Display(.Rows(.Row).UserData)
            frmModi.ShowDialog()
            frmModi.Dispose()
            frmModi = Nothing
        End With
    End Sub

#Region "设置报表格式"
    ''' <summary>
    ''' Filter and sort changes both refill the whole list, while find only searches it.
    ''' </summary>
    Private Sub ReportFormat_ApplyFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFilter
        FillList()
    End Sub

    Private Sub ReportFormat_ApplyFind(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
        DoFind()
    End Sub

    ''' <summary>
    ''' Switching to the format already in use is skipped, so the grid is not rebuilt for nothing.
    ''' </summary>
    Private Sub ReportFormat_ApplyFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.ApplyFormat
        If e.FormatNo = ReportFormat.FormatNo Then
            '相同格式，不用重读格式
            Exit Sub
        End If

        If ReportFormat.WholeModified Then
            '处理是否保存
        End If

        '读取列格式
        Dim frmFormat As New clsReportFormat
        ' The new format is read into a separate object first; if reading fails, the current
        ' format is left untouched.
        If Not frmFormat.FillValue(e.FormatNo) Then
            Exit Sub
        End If
        ReportFormat.CopyProperties(frmFormat)
        ReportFormat.WholeModified = False

        ' The filter, find and sort panels are rebuilt so they show the copied format instead of
        ' the old one.
        ReportFormat.RefreshFilter(Me)
        ReportFormat.RefreshFind(Me)
        ReportFormat.RefreshSort(Me)

        InitialInsertSymbols()

        ' Disp keeps the applied format number so it is saved with the criteria on close. After
        ' load, SetupFlex only re-docks and reapplies the format to vslst.
        Disp.FormatNo = frmFormat.FormatNo
        '设置FLEX
        SetupFlex()
    End Sub

    Private Sub ReportFormat_ApplySort(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplySort
        FillList()
    End Sub

    ''' <summary>
    ''' Saves the current format under the name given in the event. When the save fails, e.FormatNo
    ''' is left as it was and the format stays marked as modified.
    ''' </summary>
    Private Sub Report_SaveCurrentFormat(ByVal sender As System.Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.SaveCurrentFormat
        ReportFormat.FormatName = e.FormatName
        If Not ReportFormat.Save() Then
            '保存失败
            Exit Sub
        End If
        ' The number of the saved format is passed back to the code that raised the event.
        e.FormatNo = ReportFormat.FormatNo

        Disp.FormatNo = ReportFormat.FormatNo

        ReportFormat.WholeModified = False
    End Sub

    Private Sub Report_TranslateSymbol(ByVal sender As System.Object, ByVal e As ReportSetup.TranslateSymbolEventArgs) Handles ReportFormat.TranslateSymbol
        ' These symbols are replaced in report text. #CN is the company name, #T is the window
        ' caption and #R is the login user ID. Any other symbol leaves e.Result unchanged.
        Select Case e.Symbol
            Case "#CN"
                e.Result = ReadSystemParam(Enum_SystemParam.CompanyName)
            Case "#T"
                e.Result = Me.Text
            Case "#R"
                e.Result = CurDataParam.LoginUserID
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Opens the next-day window without blocking, owned by this form, so it stays on top and
    ''' closes with it.
    ''' </summary>
    Private Sub btnEndToDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndToDay.Click
        Dim frmA As frmPrepayCardEndToNextDay
        frmA = New frmPrepayCardEndToNextDay
        frmA.Owner = Me
        frmA.Show()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        DoAction("Refresh")
    End Sub

    ''' <summary>
    ''' Opens the import window the same owned, non-blocking way as the next-day window.
    ''' </summary>
    Private Sub btnImportEndAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportEndAmount.Click
        Dim frmA As frmImportPrepayCardEndAmount
        frmA = New frmImportPrepayCardEndAmount
        frmA.Owner = Me
        frmA.Show()
    End Sub

    ''' <summary>
    ''' Only the card grid is refilled here, using mDisp.ToSupplyCriteria; the main list refreshes
    ''' through DoAction.
    ''' </summary>
    Private Sub btnRefreshToSupply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshToSupply.Click
        FillvsCard()
    End Sub

    ''' <summary>
    ''' Only the per-day grid is refilled; its columns keep the layout set by InitialvsEnd.
    ''' </summary>
    Private Sub btnRefreshvsEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshvsEnd.Click
        FillvsEnd()
    End Sub

    ''' <summary>
    ''' Stores the limit flag and enables the lower and upper bound editors only when the limit is
    ''' on.
    ''' </summary>
    Private Sub chkIsLimitToSupplyAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsLimitToSupplyAmount.CheckedChanged
        If bFormLoading Or mDisp Is Nothing Then
            Exit Sub
        End If
        mDisp.ToSupplyCriteria.IsLimitToSupplyAmount = Me.chkIsLimitToSupplyAmount.Checked
        Me.ueToSupplyUpper2.Enabled = mDisp.ToSupplyCriteria.IsLimitToSupplyAmount
        Me.ueToSupplyLower2.Enabled = mDisp.ToSupplyCriteria.IsLimitToSupplyAmount
    End Sub

    ''' <summary>
    ''' One handler serves all six main-list text boxes. It picks the mDisp field to set by
    ''' comparing the sender's Name with each control's Name, and the sender's type is resolved only
    ''' at run time.
    ''' </summary>
    Private Sub txtTelCode_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelCode.ValueChanged, txtCustomerName.ValueChanged, txtSalesName.ValueChanged, txtDocSalesName.ValueChanged, txtTelSalesName.ValueChanged, txtOrderID.ValueChanged
        Dim sName As String
        If bFormLoading Or mDisp Is Nothing Then
            Exit Sub
        End If
        sName = sender.Name
        If sName = txtTelCode.Name Then
            mDisp.TelCode = txtTelCode.Text
        ElseIf sName = txtOrderID.Name Then
            mDisp.OrderID = txtOrderID.Text
        ElseIf sName = txtCustomerName.Name Then
            mDisp.CustomerName = txtCustomerName.Text
        ElseIf sName = txtSalesName.Name Then
            mDisp.SalesName = txtSalesName.Text
        ElseIf sName = txtDocSalesName.Name Then
            mDisp.DocSalesName = txtDocSalesName.Text
        ElseIf sName = txtTelSalesName.Name Then
            mDisp.TelSalesName = txtTelSalesName.Text
        End If
    End Sub
    ''' <summary>
    ''' Routes the to-supply panel edits into mDisp.ToSupplyCriteria by the sender's name. The days
    ''' editor is included here, so its Value is copied as well as the text boxes' Text.
    ''' </summary>
    Private Sub txtTelCode2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelCode2.ValueChanged, txtOrderID2.ValueChanged, txtCustomerName2.ValueChanged, txtSalesName2.ValueChanged, txtDocSalesName2.ValueChanged, txtTelSalesName2.ValueChanged, txtPrepayCardNo2.ValueChanged, ueSupplyForDays2.ValueChanged
        Dim sName As String
        If bFormLoading Or mDisp Is Nothing Then
            Exit Sub
        End If
        sName = sender.Name
        If sName = txtTelCode2.Name Then
            mDisp.ToSupplyCriteria.TelCode = Me.txtTelCode2.Text
        ElseIf sName = txtOrderID2.Name Then
            mDisp.ToSupplyCriteria.OrderID = txtOrderID2.Text
        ElseIf sName = txtCustomerName2.Name Then
            mDisp.ToSupplyCriteria.CustomerName = txtCustomerName2.Text
        ElseIf sName = txtSalesName2.Name Then
            mDisp.ToSupplyCriteria.SalesName = txtSalesName2.Text
        ElseIf sName = txtDocSalesName2.Name Then
            mDisp.ToSupplyCriteria.DocSalesName = txtDocSalesName2.Text
        ElseIf sName = txtTelSalesName2.Name Then
            mDisp.ToSupplyCriteria.TelSalesName = txtTelSalesName2.Text
        ElseIf sName = txtPrepayCardNo2.Name Then
            mDisp.ToSupplyCriteria.PrepayCardNo = txtPrepayCardNo2.Text
        ElseIf sName = ueSupplyForDays2.Name Then
            mDisp.ToSupplyCriteria.SupplyForDays = ueSupplyForDays2.Value
        End If
    End Sub

    ''' <summary>
    ''' Copies schedule date, begin and end day and card number into mDisp.PrepaySchedule, using the
    ''' same name dispatch as the other panels.
    ''' </summary>
    Private Sub udtDispDate3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udtDispDate3.ValueChanged, ueStartDay3.ValueChanged, ueEndDay3.ValueChanged, txtPrepayCardNo3.ValueChanged
        Dim sName As String
        If bFormLoading Or mDisp Is Nothing Then
            Exit Sub
        End If
        sName = sender.Name
        If sName = udtDispDate3.Name Then
            mDisp.PrepaySchedule.ScheduleDate = udtDispDate3.DateTime
        ElseIf sName = ueStartDay3.Name Then
            mDisp.PrepaySchedule.BeginDay = ueStartDay3.Value
        ElseIf sName = ueEndDay3.Name Then
            mDisp.PrepaySchedule.EndDay = ueEndDay3.Value
        ElseIf sName = txtPrepayCardNo3.Name Then
            mDisp.PrepaySchedule.PrepayCardNo = txtPrepayCardNo3.Text
        End If
    End Sub

    ''' <summary>
    ''' When nothing is selected, BusiNo is set to 0. Otherwise it takes the DataValue of the
    ''' selected item.
    ''' </summary>
    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        If bFormLoading Or mDisp Is Nothing Then
            Exit Sub
        End If
        With ucmbBusiType
            If .SelectedIndex < 0 Then
                mDisp.BusiNo = 0
            Else
                mDisp.BusiNo = .SelectedItem.DataValue
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same rule as the main combo, but it writes into mDisp.ToSupplyCriteria.
    ''' </summary>
    Private Sub ucmbBusiType2_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucmbBusiType2.SelectionChanged
        If bFormLoading Or mDisp Is Nothing Then
            Exit Sub
        End If
        With ucmbBusiType2
            If .SelectedIndex < 0 Then
                mDisp.ToSupplyCriteria.BusiNo = 0
            Else
                mDisp.ToSupplyCriteria.BusiNo = .SelectedItem.DataValue
            End If
        End With
    End Sub

End Class
