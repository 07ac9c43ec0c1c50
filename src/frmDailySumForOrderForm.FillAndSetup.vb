Imports System.Data.SqlClient
Imports User.ModulePublic
Imports User.UserDiary
Imports ComFun.ModuleEnum
Imports ComFun.ModuleCommonFunction
Imports ComFun.ModuleMDIForm
Imports ReportSetup
Imports User.PSNote

Partial Public Class frmDailySumForOrderForm
    Inherits System.Windows.Forms.Form
    Implements IPSRecordListForm

    '根据查询的DataControlList来刷新列表
    Private Function FillListFromDCList() As Boolean
        ' Does the same job as FillListFromSCE but reads call records from the business type's
        ' bill detail table, summing PaidIn per order and day. It also writes the outcome and
        ' criteria to the user diary. The return value stays False unless filling completes.
        Dim SQLstring As String
        Dim hDTBegin As Date 'computer days, begin from dtbegin
        Dim strPhase As String

        SetStatusText("准备数据...")
        mDisp.InitialColumns()
        '准备日期列
        mDisp.AddDayColumns(mDisp.BeginDate, mDisp.EndDate)
        Columns = mDisp.Columns
        ReportFormat.InitialColumns(Columns, True, True)
        vslst.Rows.Count = vslst.Rows.Fixed
        ReportFormat.SetupFlex(vslst)

        '准备临时数据表
        SQLstring = "Select TelSales.EmpName As TelSalesName,"
        SQLstring = SQLstring & "DocSales.EmpName As DocSalesName,"
        SQLstring = SQLstring & "Sales.EmpName As SalesName,"
        SQLstring = SQLstring & "crOrder.OrderID,"
        SQLstring = SQLstring & "crOrder.CustomerName,"
        ' PaidIn is divided by 100.0, so a stored 1234 shows as 12.34. Each day runs from its date
        ' at midnight to 23:59:59 of that date; TimeSerial(23, 59, 59) formatted as HH:mm:ss gives
        ' that time text.
        SQLstring = SQLstring & "TotalSum=Sum(Case When EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' "
        SQLstring = SQLstring & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' "
        SQLstring = SQLstring & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
        hDTBegin = mDisp.BeginDate
        Do While hDTBegin <= mDisp.EndDate
            SQLstring = SQLstring & ", Consume" & Format(hDTBegin, "yyyyMMdd") & "="
            SQLstring = SQLstring & "Sum(Case When EndTime Between '" & Format(hDTBegin, "yyyy-MM-dd") & "' "
            SQLstring = SQLstring & "And '" & Format(hDTBegin, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' "
            SQLstring = SQLstring & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
            hDTBegin = hDTBegin.AddDays(1)
        Loop
        ' mDetailTableName follows the business type chosen on the form. The join needs both card
        ' and phone number to match, so only calls from numbers registered to an order on that
        ' card count.
        SQLstring = SQLstring & " Into #Temp From " & mDetailTableName & " As BillDetail " _
                & "Inner Join crOrderTelCode On crOrderTelCode.CardNo = BillDetail.CardNo " _
                & " And crOrderTelCode.TelCode = BillDetail.TelCode "
        SQLstring = SQLstring & "Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
        SQLstring = SQLstring & "Left Join crPrepayCard On crPrepayCard.CardNo = BillDetail.CardNo "
        SQLstring = SQLstring & "Left Join pbBusiType On crPrepayCard.BusiNo = pbBusiType.BusiNo "
        SQLstring = SQLstring & "Left Join pbEmployee As TelSales On crOrder.TelSalesNo = TelSales.EmpNo "
        SQLstring = SQLstring & "Left Join pbEmployee As DocSales On crOrder.DocSalesNo = DocSales.EmpNo "
        SQLstring = SQLstring & "Left Join pbEmployee As Sales On crOrder.SalesNo = Sales.EmpNo "
        SQLstring = SQLstring & "Where BillDetail.EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' "
        SQLstring = SQLstring & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " " & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' "
        ' Orders must be dated strictly after the valid-data begin date. As a test on crOrder,
        ' this also drops call records with no linked order.
        SQLstring = SQLstring & " And crOrder.OrderDate > '" & Format(CurDataParam.ValidDataBeginDate, "yyyy-MM-dd") & "' "

        '根据查询条件增加where条件
        If mDisp.BusiNo > 0 Then
            ' A business type of 0 applies no business-type filter.
            SQLstring = SQLstring & " And crOrder.BusiNo = " & mDisp.BusiNo & " "
        End If
        ' Each text criterion is applied only when filled in, as a substring match with quotes
        ' doubled.
        If Not IsEmptyStr(mDisp.CardID) Then
            SQLstring = SQLstring & " And crPrepayCard.CardID Like '%" & Replace(mDisp.CardID, "'", "''") & "%' "
        End If
        If Not IsEmptyStr(mDisp.TelCode) Then
            SQLstring = SQLstring & " And crOrderTelCode.TelCode Like '%" & Replace(mDisp.TelCode, "'", "''") & "%' "
        End If
        If Not IsEmptyStr(mDisp.OrderID) Then
            SQLstring = SQLstring & " And crOrder.OrderID Like '%" & Replace(mDisp.OrderID, "'", "''") & "%' "
        End If
        If Not IsEmptyStr(mDisp.CustomerName) Then
            SQLstring = SQLstring & " And crOrder.CustomerName Like '%" & Replace(mDisp.CustomerName, "'", "''") & "%' "
        End If
        If Not IsEmptyStr(mDisp.SalesName) Then
            ' A sales name matches either the order's salesperson or its document salesperson.
            SQLstring = SQLstring & " And (Sales.EmpName Like '%" & Replace(mDisp.SalesName, "'", "''") & "%' " _
                    & "Or DocSales.EmpName Like '%" & Replace(mDisp.SalesName, "'", "''") & "%') "
        End If
        If Not IsEmptyStr(mDisp.TelSalesName) Then
            SQLstring = SQLstring & " And TelSales.EmpName Like '%" & Replace(mDisp.TelSalesName, "'", "''") & "%' "
        End If
        ' This is the same employee restriction as the other fill: each role bit the user holds
        ' adds an In test on that role's employee, the tests are joined with Or, and the list text
        ' must already be in parentheses.
        If CurUser.UserRight.IsRelativeToEmp And Not IsEmptyStr(CurUser.UserRight.EmpID) Then
            strPhase = ""
            If (CurUser.UserRight.PartType And Enum_SalesType.Sales) = Enum_SalesType.Sales Then
                strPhase = strPhase & " (crOrder.SalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList() & ") "
            End If
            If (CurUser.UserRight.PartType And Enum_SalesType.DocSales) = Enum_SalesType.DocSales Then
                If Not IsEmptyStr(strPhase) Then strPhase = strPhase & " Or "
                strPhase = strPhase & " (crOrder.DocSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList() & ") "
            End If
            If (CurUser.UserRight.PartType And Enum_SalesType.TelSales) = Enum_SalesType.TelSales Then
                If Not IsEmptyStr(strPhase) Then strPhase = strPhase & " Or "
                strPhase = strPhase & " (crOrder.TelSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList() & ") "
            End If
            If Not IsEmptyStr(strPhase) Then SQLstring = SQLstring & " And (" & strPhase & ") "
        End If

        ' One #Temp row per combination of order and salespeople. The three Selects that follow
        ' return the detail rows, the subtotals and the grand total, in that order.
        SQLstring = SQLstring & " Group By TelSales.EmpName, DocSales.EmpName, Sales.EmpName, crOrder.OrderID, crOrder.CustomerName "
        SQLstring = SQLstring & " Select * From #Temp Where 1 = 1 "
        If Not IsEmptyStr(ReportFormat.FilterString) Then
            SQLstring = SQLstring & " And (" & ReportFormat.FilterString & ")"
        End If
        ' The name of the chosen sales type sorts first so one person's rows are adjacent, which
        ' the subtotal insertion relies on.
        If Not IsEmptyStr(ReportFormat.SortString) Then
            SQLstring = SQLstring & " Order By "
            Select Case mDisp.SalesType
                Case Enum_SalesType.TelSales
                    SQLstring = SQLstring & "IsNull(TelSalesName,''),"
                Case Enum_SalesType.DocSales
                    SQLstring = SQLstring & "IsNull(DocSalesName,''),"
                Case Enum_SalesType.Sales
                    SQLstring = SQLstring & "IsNull(SalesName,''),"
            End Select
            SQLstring = SQLstring & ReportFormat.SortString
        Else
            Select Case mDisp.SalesType
                Case Enum_SalesType.TelSales
                    SQLstring = SQLstring & " Order By TelSalesName,OrderID "
                Case Enum_SalesType.DocSales
                    SQLstring = SQLstring & " Order By DocSalesName,OrderID "
                Case Enum_SalesType.Sales
                    SQLstring = SQLstring & " Order By SalesName,OrderID "
            End Select
        End If

        '准备合计表
        Select Case mDisp.SalesType
            ' Subtotal set: null names are grouped as empty strings, and the same filter as the
            ' detail rows is applied so the sums agree.
            Case Enum_SalesType.TelSales
                SQLstring = SQLstring & " Select IsNull(TelSalesName,'') As TelSalesName, "
            Case Enum_SalesType.DocSales
                SQLstring = SQLstring & " Select IsNull(DocSalesName,'') As DocSalesName, "
            Case Enum_SalesType.Sales
                SQLstring = SQLstring & " Select IsNull(SalesName,'') As SalesName, "
        End Select
        SQLstring = SQLstring & "TotalSum = Sum(TotalSum) "
        hDTBegin = mDisp.BeginDate
        Do While hDTBegin <= mDisp.EndDate
            SQLstring = SQLstring & ",Consume" & Format(hDTBegin, "yyyyMMdd") & "="
            SQLstring = SQLstring & "Sum(Consume" & Format(hDTBegin, "yyyyMMdd") & ")"
            hDTBegin = hDTBegin.AddDays(1)
        Loop
        SQLstring = SQLstring & " From #Temp Where 1 = 1 "
        If Not IsEmptyStr(ReportFormat.FilterString) Then
            SQLstring = SQLstring & " And (" & ReportFormat.FilterString & ")"
        End If
        Select Case mDisp.SalesType
            Case Enum_SalesType.TelSales
                SQLstring = SQLstring & " Group By TelSalesName "
            Case Enum_SalesType.DocSales
                SQLstring = SQLstring & " Group By DocSalesName "
            Case Enum_SalesType.Sales
                SQLstring = SQLstring & " Group By SalesName "
        End Select
        ' Grand total set: with no Group By it always has exactly one row, which Rows(0) reads
        ' below.
        SQLstring = SQLstring & " Select TotalSum=Sum(TotalSum)"
        hDTBegin = mDisp.BeginDate
        Do While hDTBegin <= mDisp.EndDate
            SQLstring = SQLstring & ",Consume" & Format(hDTBegin, "yyyyMMdd") & "="
            SQLstring = SQLstring & "Sum(Consume" & Format(hDTBegin, "yyyyMMdd") & ")"
            hDTBegin = hDTBegin.AddDays(1)
        Loop
        SQLstring = SQLstring & " From #Temp Where 1 = 1 "
        If Not IsEmptyStr(ReportFormat.FilterString) Then
            SQLstring = SQLstring & " And (" & ReportFormat.FilterString & ")"
        End If

        ' Select ... Into sends nothing to the client, so Tables(0), (1) and (2) are the detail
        ' rows, subtotals and grand total.
        Dim ds As DataSet = GetDataSet(SQLstring)

        SetStatusText("填写数据...")
        Try
            With vslst
                .Redraw = False
                BeginProgress(ds.Tables(0).Rows.Count)

                Dim hDTList As DataColumnCollection = ds.Tables(0).Columns
                Dim firstStr As String = ""
                Dim secondStr As String = ""
                Select Case mDisp.SalesType
                    Case Enum_SalesType.TelSales
                        secondStr = "TelSalesName"
                    Case Enum_SalesType.DocSales
                        secondStr = "DocSalesName"
                    Case Enum_SalesType.Sales
                        secondStr = "SalesName"
                End Select

                Dim hDCList As DataColumnCollection
                Dim vDR As DataRow
                Dim hDRList() As DataRow

                Dim hDRCount As Integer
                Dim hDCCount As Integer
                Dim vRow As Integer

                Dim hDT As DataTable = ds.Tables(1)
                hDCList = hDT.Columns
                ' Each detail row is written by column name, then the next row is checked; when
                ' its name differs, or this is the last row, a subtotal row for the current name
                ' is appended. Names A, B, B give A, subtotal A, B, B, subtotal B.
                For hDRCount = 0 To ds.Tables(0).Rows.Count - 1
                    '写入一行数据
                    .Rows.Count = .Rows.Count + 1
                    vRow = .Rows.Count - 1
                    vDR = ds.Tables(0).Rows(hDRCount)
                    For hDCCount = 0 To ds.Tables(0).Columns.Count - 1
                        .SetData(vRow, hDTList(hDCCount).ColumnName, vDBNull(vDR(hDCCount), hDTList(hDCCount).DataType))
                    Next

                    ' Progress is updated at rows 1, 11, 21 and so on, and at the last row.
                    If hDRCount Mod 10 = 1 Or hDRCount = ds.Tables(0).Rows.Count - 1 Then
                        UpdateProgress(.Rows.Count - .Rows.Fixed)
                    End If

                    If hDRCount <= ds.Tables(0).Rows.Count - 1 Then
                        ' On the last row hPos stays on the same row, and the last-row test below
                        ' adds the closing subtotal.
                        Dim hPos As Integer = IIf(hDRCount = ds.Tables(0).Rows.Count - 1, hDRCount, hDRCount + 1)
                        firstStr = vDBNull(ds.Tables(0).Rows(hPos)(secondStr), hDTList(secondStr).DataType)
                        If firstStr <> .GetData(vRow, secondStr) Or hDRCount = ds.Tables(0).Rows.Count - 1 Then
                            ' The subtotal is found by the name in the grid, with quotes doubled
                            ' for the filter, and the first match is used.
                            hDRList = ds.Tables(1).Select(secondStr & "= '" & SqlText(.GetData(vRow, secondStr)) & "'")

                            .Rows.Count = .Rows.Count + 1
                            vRow = .Rows.Count - 1
                            vDR = hDRList(0)
                            For hDCCount = 0 To hDT.Columns.Count - 1
                                .SetData(vRow, hDCList(hDCCount).ColumnName, vDBNull(vDR(hDCCount), hDTList(hDCCount).DataType))
                            Next
                            ' The OrderID cell labels the row as a subtotal, since it belongs to
                            ' no order.
                            .SetData(vRow, "OrderID", "小计：")
                        End If

                    End If
                Next
                EndProgress()
                ' The grand total row comes after all detail and subtotal rows and is labelled in
                ' OrderID.
                .Rows.Count = .Rows.Count + 1
                vRow = .Rows.Count - 1

                hDTList = ds.Tables(2).Columns
                vDR = ds.Tables(2).Rows(0)
                hDCCount = 0
                .SetData(vRow, "OrderID", "合计：")
                For hDCCount = 0 To ds.Tables(2).Columns.Count - 1
                    .SetData(vRow, hDTList(hDCCount).ColumnName, vDBNull(vDR(hDCCount), hDTList(hDCCount).DataType))
                Next
                ' The caption counts detail rows only, not subtotal or total rows.
                Me.Text = CaptionString & IIf(ds.Tables(0).Rows.Count = 0, "", "(共" & ds.Tables(0).Rows.Count & "条记录)")
                FillListFromDCList = True
                .Redraw = True
            End With
        Catch ex As Exception
            AlertError(ex)
        Finally
            ' Disposal errors are ignored so that frozen rows, redraw, status text and progress
            ' are still restored.
            Try
                ds.Dispose()
            Catch ex As Exception
            End Try
            vslst.Rows.Frozen = ReportFormat.Report.FlexFormat.FrozenRows
            vslst.Redraw = True
            SetStatusText("就绪")
            EndProgress()
        End Try
        ' The diary text records success or failure. The If operator evaluates only the branch it
        ' picks, so the data set's row count is read only on success; on failure, the grid's data
        ' row count is logged instead.
        If FillListFromDCList Then
            SQLstring = "成功"
        Else
            SQLstring = "失败"
        End If
        SQLstring = SQLstring & "。记录条数为：" & If(FillListFromDCList, ds.Tables(0).Rows.Count, vslst.Rows.Count - vslst.Rows.Fixed)
        ' PropertiesListString adds the other criteria to the diary entry.
        SQLstring = SQLstring & " 其他条件为：" & mDisp.PropertiesListString
        WriteDiary(Enum_SystemList.PrepayCard, Title, "刷新列表", SQLstring)
    End Function

    ''' <summary>
    ''' The check box picks the data source: the daily expenditure function or the bill detail
    ''' table. The filter and sort events call this method, so both sources use the format's filter
    ''' and sort.
    ''' </summary>
    Private Function FillList() As Boolean
        If chkIsFromSCE.Checked Then
            FillList = FillListFromSCE()
        Else
            FillList = FillListFromDCList()
        End If
    End Function

    ''' <summary>
    ''' Fills the second tab with one row per calling number for the order selected in vslst, with a
    ''' total and one column per day in the range. Columns are rebuilt on each call, so a changed
    ''' date range takes effect.
    ''' </summary>
    Private Sub FillvsTelCode()
        Dim ds As DataSet
        Dim SQLstring As String
        Dim hDCList As DataColumnCollection
        Dim vDR As DataRow

        Dim hDRCount As Integer
        Dim hDCCount As Integer
        Dim vRow As Integer
        Dim hDTBegin As Date

        With vsTelCode
            ' Data rows are cleared, and the header text goes on the last fixed row.
            .Rows.Count = .Rows.Fixed
            '清除补充的行
            vRow = .Rows.Fixed - 1

            '设置该tab中的第一列及合计列
            .Cols.Count = 0
            ' Columns are recreated as TelCode, TotalSum, then Consume plus yyyyMMdd for each day
            ' with an MM-dd header. The query below returns columns with these same names, which
            ' SetData matches by name.
            .Cols.Count += 1
            hDCCount = .Cols.Count - 1
            .SetData(vRow, hDCCount, "主叫电话")
            .Cols(hDCCount).Name = "TelCode"

            .Cols.Count += 1
            hDCCount = .Cols.Count - 1
            .SetData(vRow, hDCCount, "合计")
            .Cols(hDCCount).Name = "TotalSum"
            .Cols(hDCCount).Format = "0.00"

            hDTBegin = mDisp.BeginDate
            Do While hDTBegin <= mDisp.EndDate
                .Cols.Count += 1
                hDCCount = .Cols.Count - 1
                .SetData(vRow, hDCCount, Format(hDTBegin, "MM-dd"))
                .Cols(hDCCount).Name = "Consume" & Format(hDTBegin, "yyyyMMdd")
                .Cols(hDCCount).Format = "0.00"
                hDTBegin = hDTBegin.AddDays(1)
            Loop
            ' Without a valid selected row, only the headers stay and no query runs.
            If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then
                Exit Sub
            End If
            SQLstring = "Select BillDetail.TelCode,"
            SQLstring = SQLstring & "TotalSum=Sum(Case When EndTime Between '" _
                                & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' "
            SQLstring = SQLstring & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " 23:59:59'"
            ' PaidIn is divided by 100.0, as in the main list.
            SQLstring = SQLstring & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
            hDTBegin = mDisp.BeginDate
            Do While hDTBegin <= mDisp.EndDate
                SQLstring = SQLstring & ", Consume" & Format(hDTBegin, "yyyyMMdd") & "="
                SQLstring = SQLstring & "Sum(Case When EndTime Between '" _
                                & Format(hDTBegin, "yyy-MM-dd") & "' "
                SQLstring = SQLstring & "And '" _
                                & Format(hDTBegin, "yyy-MM-dd") & " 23:59:59' "
                SQLstring = SQLstring & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
                hDTBegin = hDTBegin.AddDays(1)
            Loop

            ' Both phone number and card must match the order's registration for a call to count.
            SQLstring = SQLstring & " From " & mDetailTableName & " As BillDetail " _
                            & "Inner Join crOrderTelCode On crOrderTelCode.TelCode = BillDetail.TelCode " _
                            & " And crOrderTelCode.CardNo = BillDetail.CardNo "
            SQLstring = SQLstring & " Inner Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
            SQLstring = SQLstring & "Where EndTime Between '" _
                            & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' "
            SQLstring = SQLstring & "And '" _
                            & Format(mDisp.EndDate, "yyyy-MM-dd") & " 23:59:59' "
            ' Rows are limited to the OrderID of the selected row, with quotes doubled.
            SQLstring = SQLstring & "And crOrder.OrderID = '" _
                            & Replace(Convert.ToString(vslst.GetData(vslst.Row, "OrderID")), "'", "''") & "' "
            SQLstring = SQLstring & " And crOrder.OrderDate > '" & Format(CurDataParam.ValidDataBeginDate, "yyyy-MM-dd") & "' "
            ' One result row per calling number.
            SQLstring = SQLstring & " Group By BillDetail.TelCode "
            ds = GetDataSet(SQLstring)
            hDCList = ds.Tables(0).Columns
            For hDRCount = 0 To ds.Tables(0).Rows.Count - 1
                .Rows.Count = .Rows.Count + 1
                vRow = .Rows.Count - 1
                vDR = ds.Tables(0).Rows(hDRCount)
                For hDCCount = 0 To ds.Tables(0).Columns.Count - 1
                    .SetData(vRow, hDCList(hDCCount).ColumnName, vDBNull(vDR(hDCCount), hDCList(hDCCount).DataType))
                Next
            Next
            ' The diary entry records the row count and the order ID.
            SQLstring = "查看订单主叫日话费。"
            SQLstring = SQLstring & "记录条数为：" & .Rows.Count - .Rows.Fixed
            SQLstring = SQLstring & " 订单代码为：" & vslst.GetData(vslst.Row, "OrderID")
            WriteDiary(Enum_SystemList.PrepayCard, Title, "刷新列表", SQLstring)
        End With
    End Sub

    '初始化一份与当前rptNo对应的所有数据
    Private Sub InitialReport()
        ' Creates a new format for this Title with one fixed header row, no fixed columns, and
        ' merging only in fixed cells across all display columns; SetupFlex may then replace this
        ' with a saved format.
        ReportFormat = New clsReportFormat
        With ReportFormat
            .Title = Title
            .InitialColumns(Columns, False, False)
            With .Report.FlexFormat
                .FixedRows = 1
                .FixedCols = 0
                .MergeCells = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
                .MergeStartCol = 0
                .MergeEndCol = .DisplayColumns.Count
                .MergeStartFixedRow = 0
                .MergeEndFixedRow = 1
            End With
        End With
    End Sub

    ''' <summary>
    ''' Called on load and after a new format is applied.
    ''' </summary>
    Private Sub InitialInsertSymbols()
        With ReportFormat
            .Report.PageSetup.InitialInsertSymbols()
        End With
    End Sub

    ''' <summary>
    ''' On load, this builds the format from defaults, day columns and any saved format. On every
    ''' call, it docks the format to the form and lays out vslst; ApplyFormat calls it again to show
    ''' a new layout.
    ''' </summary>
    Private Function SetupFlex() As Boolean
        Try
            If bFormLoading Then
                InitialReport()
                mDisp.AddDayColumns(mDisp.BeginDate, mDisp.EndDate)
                Columns = mDisp.Columns
                ' Criteria saved by the Closing handler under this login user and title supply the
                ' format number; if that format loads, the columns are applied to it.
                If Disp.GetReportCriteria(CurDataParam.LoginUserNo, Title) Then
                    If ReportFormat.FillValue(Disp.FormatNo) Then
                        ReportFormat.InitialColumns(Columns, True, False)
                    End If
                End If
                InitialInsertSymbols()
                ' A format just set up counts as unmodified, so closing does not ask to save it.
                ReportFormat.WholeModified = False
            End If
            ReportFormat.DockToForm(Me)
            ReportFormat.SetupFlex(vslst)
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Function

    Private Sub SetuptvType()

    End Sub
    ''' <summary>
    ''' The clicked tool's Key is passed on as the action name.
    ''' </summary>
    Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick

        DoAction(e.Tool.Key)

    End Sub


    ''' <summary>
    ''' Escape closes the window through the same Close action.
    ''' </summary>
    Private Sub dlgMainList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            DoAction("Close")
        End If

    End Sub

End Class
