' Drills down from the report grid vslst to daily paid-in breakdowns, and manages the form's
' report format. Double-clicking a card row runs FillvsOrder, which fills vsOrder with one row per
' order for that card and keeps the card ID in vsOrder.Tag. Double-clicking an order row runs
' FillvsTelCode, which reads that Tag and the selected order ID to fill vsTelCode per calling
' number. Load copies the mDisp criteria into the controls and picks the detail table. Closing may
' save a changed format before it saves the criteria and releases the report objects, and
' ReportFormat events either re-run FillList and DoFind or apply a format.
Imports ReportSetup
Imports ComFun
Imports User
Partial Public Class frmPrepayCardDCSForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    ''' <summary>
    ''' Rebuilds the vsOrder header on every call and adds data rows only when vslst has a selected
    ''' data row. Grid column names match the SQL aliases, so each result field is placed by SetData
    ''' on its name.
    ''' </summary>
    Private Sub FillvsOrder()
        Dim vs As PSFlexGrid, i As Integer, j As Integer, nRow As Integer
        Dim SQLStr As String, date1 As Date
        vs = vsOrder
        With vs
            ' Rows are cut back to the fixed rows, and nRow points at the last fixed row, which
            ' receives the captions.
            .Rows.Count = .Rows.Fixed
            nRow = .Rows.Fixed - 1
            ' Columns are dropped and then added one at a time, so j is always the index of the
            ' column just added.
            .Cols.Count = 0
            .Cols.Count += 1
            j = .Cols.Count - 1
            .SetData(nRow, j, "订单代码")
            .Cols(j).Name = "OrderID"
            .Cols.Count += 1
            j = .Cols.Count - 1
            .SetData(nRow, j, "客户名称")
            .Cols(j).Name = "CustomerName"
            .Cols.Count += 1
            j = .Cols.Count - 1
            .SetData(nRow, j, "业务员")
            .Cols(j).Name = "SalesName"
            .Cols.Count += 1
            j = .Cols.Count - 1
            .SetData(nRow, j, "跟单员")
            .Cols(j).Name = "DocSalesName"
            .Cols.Count += 1
            j = .Cols.Count - 1
            .SetData(nRow, j, "约洽员")
            .Cols(j).Name = "TelSalesName"
            .Cols.Count += 1
            j = .Cols.Count - 1
            .SetData(nRow, j, "合计")
            .Cols(j).Name = "TotalSum"
            .Cols(j).Format = "0.00"
            ' Adds one column per day with both ends included. A three-day range gives the six
            ' fixed columns plus three Consume columns, nine in all.
            date1 = mDisp.BeginDate
            Do While date1 <= mDisp.EndDate
                .Cols.Count += 1
                j = .Cols.Count - 1
                .SetData(nRow, j, Format(date1, "MM-dd"))
                .Cols(j).Name = "Consume" & Format(date1, "yyyyMMdd")
                .Cols(j).Format = "0.00"
                date1 = date1.AddDays(1)
            Loop
            ' Without a valid selection the grid keeps its new header and no data rows.
            If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
            ' The card ID is kept in Tag for FillvsTelCode and for the tab caption in
            ' vsOrder_DoubleClick.
            .Tag = vslst.GetData(vslst.Row, "CardID")
            SQLStr = "Select crOrder.OrderID,"
            SQLStr = SQLStr & "crOrder.CustomerName,"
            SQLStr = SQLStr & "Sales.EmpName As SalesName,"
            SQLStr = SQLStr & "DocSales.EmpName As DocSalesName,"
            SQLStr = SQLStr & "TelSales.EmpName As TelSalesName,"
            ' The upper bound is 23:59:59 on EndDate, so calls on the last day are counted. A
            ' missing PaidIn counts as 0, and the division by 100.0 turns a PaidIn of 1234 into
            ' 12.34.
            SQLStr = SQLStr & "TotalSum=Sum(Case When EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' " _
                & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' " _
                & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
            date1 = mDisp.BeginDate
            Do While date1 <= mDisp.EndDate
                ' Each alias matches the grid column name built in the first loop, e.g. Consume
                ' followed by the yyyyMMdd day.
                SQLStr = SQLStr & ", Consume" & Format(date1, "yyyyMMdd") & "="
                SQLStr = SQLStr & "Sum(Case When EndTime Between '" & Format(date1, "yyyy-MM-dd") & "' " _
                    & "And '" & Format(date1, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' " _
                    & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
                date1 = date1.AddDays(1)
            Loop

            ' mDetailTableName is chosen in the Load handler from the business type in mDisp.
            SQLStr = SQLStr & " From " & mDetailTableName & " As BillDetail" _
                & " Left Join crOrderTelCode On crOrderTelCode.TelCode = BillDetail.TelCode " _
                & " And crOrderTelCode.CardNo = BillDetail.CardNo "
            SQLStr = SQLStr & " Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
            SQLStr = SQLStr & " Left Join pbBusiType On crOrder.BusiNo = pbBusiType.BusiNo "
            SQLStr = SQLStr & " Left Join pbEmployee As Sales On Sales.EmpNo = crOrder.SalesNo "
            SQLStr = SQLStr & " Left Join pbEmployee As DocSales On DocSales.EmpNo = crOrder.DocSalesNo "
            SQLStr = SQLStr & " Left Join pbEmployee As TelSales On TelSales.EmpNo = crOrder.TelSalesNo "

            SQLStr = SQLStr & "Where EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' " _
            & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' "

            ' This condition on a left-joined table drops bill rows that have no crOrderTelCode
            ' match. Single quotes in the card ID are doubled so the literal stays closed.
            SQLStr = SQLStr & "And crOrderTelCode.CardID = '" & Replace(Convert.ToString(vslst.GetData(vslst.Row, "CardID")), "'", "''") & "' "

            ' One result row per distinct order and staff-name combination.
            SQLStr = SQLStr & " Group By crOrder.OrderID, crOrder.CustomerName, Sales.EmpName, DocSales.EmpName, TelSales.EmpName "

            Dim aryDS As DataSet = GetDataSet(SQLStr)
            Dim Cols As DataColumnCollection = aryDS.Tables(0).Columns
            Dim Row As DataRow
            'Fill data
            For i = 0 To aryDS.Tables(0).Rows.Count - 1
                .Rows.Count += 1
                nRow = .Rows.Count - 1
                Row = aryDS.Tables(0).Rows(i)
                For j = 0 To aryDS.Tables(0).Columns.Count - 1
                    ' Each value goes through vDBNull with its column's data type before it is
                    ' written into the grid.
                    .SetData(nRow, Cols(j).ColumnName, vDBNull(Row(j), Cols(j).DataType))
                Next j
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Works like FillvsOrder but groups by calling number and filters by the order and card chosen
    ''' in vsOrder. It has to follow FillvsOrder because it reads the card ID that FillvsOrder
    ''' stored in vsOrder.Tag.
    ''' </summary>
    Private Sub FillvsTelCode()
        Dim vs As PSFlexGrid, i As Integer, j As Integer, nRow As Integer
        Dim SQLStr As String, date1 As Date
        vs = vsTelCode
        With vs
            .Rows.Count = .Rows.Fixed
            nRow = .Rows.Fixed - 1
            .Cols.Count = 0

            .Cols.Count += 1
            j = .Cols.Count - 1
            .SetData(nRow, j, "主叫电话")
            .Cols(j).Name = "TelCode"

            .Cols.Count += 1
            j = .Cols.Count - 1
            .SetData(nRow, j, "合计")
            .Cols(j).Name = "TotalSum"
            .Cols(j).Format = "0.00"

            date1 = mDisp.BeginDate
            Do While date1 <= mDisp.EndDate
                .Cols.Count += 1
                j = .Cols.Count - 1
                .SetData(nRow, j, Format(date1, "MM-dd"))
                .Cols(j).Name = "Consume" & Format(date1, "yyyyMMdd")
                .Cols(j).Format = "0.00"
                date1 = date1.AddDays(1)
            Loop

            ' Without a valid vsOrder selection only the header is rebuilt.
            If vsOrder.Row < vsOrder.Rows.Fixed Or vsOrder.Row > vsOrder.Rows.Count - 1 Then Exit Sub

            SQLStr = "Select BillDetail.TelCode,"
            SQLStr = SQLStr & "TotalSum=Sum(Case When EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' " _
                & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' " _
                & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
            date1 = mDisp.BeginDate
            Do While date1 <= mDisp.EndDate
                SQLStr = SQLStr & ", Consume" & Format(date1, "yyyyMMdd") & "="
                SQLStr = SQLStr & "Sum(Case When EndTime Between '" & Format(date1, "yyyy-MM-dd") & "' " _
                    & "And '" & Format(date1, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' " _
                    & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
                date1 = date1.AddDays(1)
            Loop

            ' Only crOrder is joined here, because the query filters on OrderID and returns no
            ' staff names.
            SQLStr = SQLStr & " From " & mDetailTableName & " As BillDetail" _
                & " Left Join crOrderTelCode On crOrderTelCode.TelCode = BillDetail.TelCode " _
                & " And crOrderTelCode.CardNo = BillDetail.CardNo "
            SQLStr = SQLStr & " Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "

            SQLStr = SQLStr & "Where EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' " _
            & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' "

            ' The order ID comes from the vsOrder row and the card ID from vsOrder.Tag, with
            ' quotes doubled in both.
            SQLStr = SQLStr & "And crOrder.OrderID = '" & Replace(Convert.ToString(vsOrder.GetData(vsOrder.Row, "OrderID")), "'", "''") & "' "
            SQLStr = SQLStr & "And crOrderTelCode.CardID = '" & Replace(Convert.ToString(vsOrder.Tag), "'", "''") & "' "

            SQLStr = SQLStr & " Group By BillDetail.TelCode "

            Dim aryDS As DataSet = GetDataSet(SQLStr)
            Dim Cols As DataColumnCollection = aryDS.Tables(0).Columns
            Dim Row As DataRow
            'Fill data
            For i = 0 To aryDS.Tables(0).Rows.Count - 1
                .Rows.Count += 1
                nRow = .Rows.Count - 1
                Row = aryDS.Tables(0).Rows(i)
                For j = 0 To aryDS.Tables(0).Columns.Count - 1
                    .SetData(nRow, Cols(j).ColumnName, vDBNull(Row(j), Cols(j).DataType))
                Next j
            Next i
        End With
    End Sub

#Region "Setup Report"

    ''' <summary>
    ''' Creates a new report format each time, so any earlier format object is replaced. Merging is
    ''' limited to the single fixed row and covers every display column.
    ''' </summary>
    Private Sub InitialReport()
        ReportFormat = New clsReportFormat
        ReportFormat.Title = Title
        ReportFormat.InitialColumns(Columns, False, False)
        With ReportFormat.Report.FlexFormat

            .FixedRows = 1
            .FixedCols = 0

            .MergeCells = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll
            .MergeStartCol = 0
            .MergeEndCol = .DisplayColumns.Count
            .MergeStartFixedRow = 0
            .MergeEndFixedRow = 1
        End With
    End Sub

    Private Sub InitialInsertSymbols()
        ReportFormat.Report.PageSetup.InitialInsertSymbols()
    End Sub

    ''' <summary>
    ''' During load it builds the report and applies the user's saved format; otherwise it only
    ''' re-docks the format and reapplies it to vslst. Any exception is shown through AlertError.
    ''' </summary>
    Private Function SetupFlex() As Boolean
        Try
            If bFormLoading Then
                InitialReport()
                ' Day columns must be added before Columns is read, so the column set includes one
                ' column per day of the range.
                mDisp.AddDayColumns(mDisp.BeginDate, mDisp.EndDate)
                Columns = mDisp.Columns

                If Disp.GetReportCriteria(CurDataParam.LoginUserNo, Title) Then
                    If ReportFormat.FillValue(Disp.FormatNo) Then
                        ' Applies the saved format to the columns, but only when criteria were
                        ' found for this user and the format number loads.
                        ReportFormat.InitialColumns(Columns, True, False)
                    End If
                End If
                InitialInsertSymbols()


                ' Clearing the flag keeps the setup done at load from causing a save prompt on
                ' close.
                ReportFormat.WholeModified = False
            End If
            ReportFormat.DockToForm(Me)
            ReportFormat.SetupFlex(vslst)
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Function
#End Region


#Region "Form"
    Private Sub SetuptvType()
    End Sub

#End Region

#Region "Menu"
    Private Sub uMenu_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick
        ' The tool's key is passed on as the action name.
        DoAction(e.Tool.Key)
    End Sub
#End Region

#Region "dlgList"

    Private Sub dlgMainList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the same "Close" action as the toolbar.
        If e.KeyCode = Keys.Escape Then
            DoAction("Close")
        End If
    End Sub

    Private Sub dlgMainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' SetupFlex depends on this flag to run its first-time setup. An exception skips the
            ' reset at the end, so the flag then stays True.
            bFormLoading = True

            SetuptvType()
            SetupFlex()
            EnableActionTools()

            Dim objBusiType As New Maintain.clsBusiType
            ' A user with the Modify right on this key gets a combo filled with -1 as the fourth
            ' argument; any other user gets 32.
            If CurUser.HasRight(User.Enum_UserRight.Modify, "M_PrepayCardImportData200", -1, False) Then
                objBusiType.Fillucmb(ucmbBusiType, -1, True, -1, True, True)
            Else
                objBusiType.Fillucmb(ucmbBusiType, -1, True, 32, True, True)
            End If
            SetUComboListIndex(ucmbBusiType, mDisp.BusiNo)
            ' This table name is used by both FillvsOrder and FillvsTelCode.
            mDetailTableName = Maintain.clsBusiType.GetBillDetailTableName(mDisp.BusiNo)

            txtPrepayCardNo.Text = mDisp.CardID
            txtOrderID.Text = mDisp.OrderID
            udtBeginDate.DateTime = mDisp.BeginDate
            udtEndDate.DateTime = mDisp.EndDate
            txtSalesName.Text = mDisp.SalesName
            txtDocSalesName.Text = mDisp.DocSalesName
            txtTelSalesName.Text = mDisp.TelSalesName
            txtTelCode.Text = mDisp.TelCode
            txtCustomerName.Text = mDisp.CustomerName

            Me.Text = CaptionString
            User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "显示窗口", "成功")

            bFormLoading = False
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Sub

    Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' With a changed format: Yes needs a format name and a successful save, or closing is
        ' cancelled; Cancel stops closing; No goes on without saving.
        Select Case ReportFormat.WholeModified
            Case True
                Select Case ConfirmCancel("当前报表格式已经被修改，是否保存？", True)
                    Case MsgBoxResult.Yes
                        If IsEmptyStr(ReportFormat.FormatName) Then
                            Alert("当前报表格式没有名称，不能保存。请在报表格式管理中为当报表格式设定名称并保存。")
                            e.Cancel = True
                            Exit Sub
                        End If
                        If Not ReportFormat.Save Then
                            e.Cancel = True
                            Exit Sub
                        Else
                            Disp.FormatNo = ReportFormat.FormatNo
                            ReportFormat.WholeModified = False
                        End If
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                        Exit Sub
                End Select
        End Select

        ' Reached for an unchanged format, for No, and after a successful save. The criteria are
        ' saved, then the format is undocked and the references are cleared.
        Disp.SaveReportCriteria(CurDataParam.LoginUserNo, Title)
        ReportFormat.UnDockToForm(Me)
        ReportFormat = Nothing
        Columns = Nothing
        Disp = Nothing
        User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "关闭窗口", "")
    End Sub
#End Region

    Private Sub vslst_AfterDragColumn(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vslst.AfterDragColumn
        ' Both the drop position and the dragged column are shifted by one before they go to
        ' SetColEntry.
        ReportFormat.Report.DispColumns.SetColEntry(e.Position + 1, e.Col + 1)
    End Sub

    Private Sub vslst_AfterFreezeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeColumn
        ReportFormat.Report.FlexFormat.FrozenCols = vslst.Cols.Frozen
    End Sub

    Private Sub vslst_AfterFreezeRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeRow
        ReportFormat.Report.FlexFormat.FrozenRows = vslst.Rows.Frozen
    End Sub

    Private Sub vslst_AfterResizeColumn(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterResizeColumn
        Dim col As clsColumn
        ' Fixed and out-of-range columns are ignored, and so is a grid column with no matching
        ' display column.
        If e.Col < vslst.Cols.Fixed Or e.Col >= vslst.Cols.Count Then Exit Sub
        col = ReportFormat.Report.DispColumns.ItemByName(vslst.Cols(e.Col).Name)
        If Not col Is Nothing Then col.Width = vslst.Cols(e.Col).Width
    End Sub

    Private Sub vslst_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vslst.DoubleClick
        ' Called before the selection check, so vsOrder is rebuilt even when no data row is
        ' selected; the tab only changes when one is.
        FillvsOrder()
        With vslst
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
        End With
        TabControl1.SelectedIndex = 1
        TabControl1.TabPages(TabControl1.SelectedIndex).Text = "订单日话费清单分析表(卡号：" & vslst.GetData(vslst.Row, "CardID") & ")"
    End Sub

    Private Sub vslst_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.MouseEnter
        ' Taking focus on mouse entry lets the grid react to the wheel and keys without a click
        ' first.
        vslst.Focus()
    End Sub

    Private Sub vsOrder_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsOrder.DoubleClick
        ' Called before the selection check, like in vslst_DoubleClick; the caption reads the card
        ' ID back from vsOrder.Tag.
        FillvsTelCode()
        With vsOrder
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
        End With
        TabControl1.SelectedIndex = 2
        TabControl1.TabPages(TabControl1.SelectedIndex).Text = "主叫电话话费清单分析表(卡号：" & vsOrder.Tag & "；订单号：" & vsOrder.GetData(vsOrder.Row, "OrderID") & ")"
    End Sub


    Private Sub ReportFormat_ApplyFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFilter
        ' A filter change reloads the whole list.
        FillList()
    End Sub

    Private Sub ReportFormat_ApplyFind(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
        DoFind()
    End Sub

    Private Sub ReportFormat_ApplyFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.ApplyFormat
        Dim objFormat As clsReportFormat

        ' Reapplying the current format does nothing.
        If e.FormatNo = ReportFormat.FormatNo Then Exit Sub

        If ReportFormat.WholeModified Then
        End If

        objFormat = New clsReportFormat
        ' If the requested format cannot be loaded, the current format stays as it is.
        If Not objFormat.FillValue(e.FormatNo) Then Exit Sub

        ' The loaded format is copied into the existing object rather than replacing it, so the
        ' handlers bound to ReportFormat keep working. The modified flag is cleared and filter,
        ' find, sort and insert symbols are refreshed before SetupFlex reapplies the layout
        ' outside the load path.
        ReportFormat.CopyProperties(objFormat)
        ReportFormat.WholeModified = False

        ReportFormat.RefreshFilter(Me)
        ReportFormat.RefreshFind(Me)
        ReportFormat.RefreshSort(Me)
        InitialInsertSymbols()
        Disp.FormatNo = objFormat.FormatNo
        SetupFlex()
    End Sub

    Private Sub ReportFormat_ApplySort(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplySort
        ' A sort change also reloads the whole list.
        FillList()
    End Sub

    Private Sub Report_SaveCurrentFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.SaveCurrentFormat
        ' If the save fails, nothing else changes. On success the new format number goes back
        ' through the event args and into Disp, and the modified flag is cleared so closing does
        ' not ask again.
        ReportFormat.FormatName = e.FormatName
        If Not ReportFormat.Save Then Exit Sub
        e.FormatNo = ReportFormat.FormatNo
        Disp.FormatNo = ReportFormat.FormatNo
        ReportFormat.WholeModified = False
    End Sub

End Class
