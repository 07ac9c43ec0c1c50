Imports ComFun
Imports User

Partial Public Class frmDailySumForOrderForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

#Region "Menu Command"

    ''' <summary>
    ''' Searches the grid column by column, and top to bottom within each column. LastFindRow and
    ''' LastFindCol keep the last hit so that a continued search resumes after it. ReportFormat's
    ''' ApplyFind event is what calls this.
    ''' </summary>
    Private Sub DoFind()

        If (ReportFormat Is Nothing) Then Exit Sub

        Dim FindStr As ReportSetup.clsFindString = ReportFormat.FindString
        If (FindStr Is Nothing) Then Exit Sub

        If IsEmptyStr(FindStr.FindString) Then
            SetStatusText("查找内容为空，不能进行查找。")
            Exit Sub
        End If

        With Me.vslst
            If .Rows.Count = .Rows.Fixed Then
                SetStatusText("列表内容为空，不能进行查找。")
                Exit Sub
            End If

            Dim NextCol As Integer

            ' i stays -1 unless FindRow reports a hit, and the test after the loop relies on that
            ' to report a miss.
            Dim i As Integer = -1
            Dim startRow As Integer
            ' A search from the first row starts at the first data row of the first non-fixed
            ' column and ignores any earlier hit.
            If (ReportFormat.FindString.FindFrom = ReportSetup.Enum_FindFrom.FromFirst) Then
                startRow = .Rows.Fixed
                LastFindCol = .Cols.Fixed
            Else
                ' A continued search wraps to the start after the last cell, starts at the top
                ' when there was no hit (-1), moves to the next column's top at the foot of a
                ' column, and otherwise resumes one row lower. With 1 fixed row, 6 rows and 4
                ' columns, a hit at row 5, column 2 makes the next search begin at row 1 of column
                ' 3.
                If LastFindRow >= .Rows.Count - 1 And LastFindCol >= .Cols.Count - 1 Then
                    startRow = .Rows.Fixed
                    LastFindCol = .Cols.Fixed
                ElseIf LastFindCol = -1 Or LastFindRow = -1 Then
                    startRow = .Rows.Fixed
                    LastFindCol = .Cols.Fixed
                ElseIf LastFindCol < .Cols.Count - 1 And LastFindRow >= .Rows.Count - 1 Then
                    LastFindCol = LastFindCol + 1
                    startRow = .Rows.Fixed
                ElseIf LastFindRow < .Rows.Count - 1 And LastFindCol <= .Cols.Count - 1 Then
                    startRow = LastFindRow + 1
                End If
            End If

            ' Only the column where searching resumes uses startRow; each later column is searched
            ' from its first data row.
            For nextCol = LastFindCol To .Cols.Count - 1
                If (nextCol = LastFindCol) Then
                    i = .FindRow(FindStr.FindString, startRow, nextCol, FindStr.IsCaseSensitive, FindStr.IsFullMatch, False)
                Else
                    i = .FindRow(FindStr.FindString, .Rows.Fixed, nextCol, FindStr.IsCaseSensitive, FindStr.IsFullMatch, False)
                End If
                If Not (i = -1) Then
                    .Row = i
                    .Col = nextCol
                    LastFindRow = i
                    LastFindCol = nextCol
                    ' The row number counts data rows only: with one fixed row, grid row 3 gives 3
                    ' - 1 + 1 = 3. The column shown is the grid index plus one.
                    SetStatusText("内容已经找到，在第" & CStr(i - .Rows.Fixed + 1) & "行第" & CStr(nextCol + 1) & "列。")

                    ' When the found row or column has its Visible flag cleared, the grid scrolls
                    ' so it is at the top or left edge.
                    If Not .Rows(i).Visible Then
                        .TopRow = .Row
                    End If

                    If Not .Cols(nextCol).Visible Then
                        .LeftCol = .Col
                    End If

                    Exit For
                End If
            Next

            ' A miss clears the remembered position, so the next continued search goes through the
            ' -1 branch and starts from the top again.
            If i = -1 Then
                LastFindRow = -1
                LastFindCol = -1
                SetStatusText("没有找到内容。")
            End If
        End With

    End Sub


    ''' <summary>
    ''' Printing and previewing both go through PrintOrPreview with bChoose True; they differ only
    ''' in bPreview, which is 0 here and -1 for preview.
    ''' </summary>
    Private Sub DoPrint()
        PrintOrPreview(0, True)
    End Sub

    Private Sub DoPrintPreview()
        PrintOrPreview(-1, True)
    End Sub

#End Region

    ''' <summary>
    ''' Each right is checked against this window's Title, and the result is set on the toolbar
    ''' button and its matching menu item, so both get the same state.
    ''' </summary>
    Private Sub EnableActionTools()
        Dim bEnabled As Boolean
        'AddNew
        '新增
        bEnabled = CurUser.HasRight(Enum_UserRight.Add, Title, -1, False)
        '新增单子
        uMenu.Toolbars("Toolbar").Tools("AddNew").SharedProps.Enabled = bEnabled
        Dim tMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        tMenu = uMenu.Toolbars("MainMenu").Tools("MainEdit")
        tMenu.Tools("AddNew").SharedProps.Enabled = bEnabled
        'update
        '修改单子
        bEnabled = CurUser.HasRight(Enum_UserRight.Modify, Title, -1, False)
        '修改
        uMenu.Toolbars("Toolbar").Tools("Modify").SharedProps.Enabled = bEnabled
        '修改明细信息
        tMenu.Tools("Modify").SharedProps.Enabled = bEnabled
        'Delete
        '删除
        bEnabled = CurUser.HasRight(Enum_UserRight.Delete, Title, -1, False)
        Me.uMenu.Toolbars("Toolbar").Tools("Delete").SharedProps.Enabled = bEnabled
        tMenu.Tools("Delete").SharedProps.Enabled = bEnabled
        'view
        bEnabled = CurUser.HasRight(Enum_UserRight.View, Title, -1, False)
        '显示
        Me.uMenu.Toolbars("Toolbar").Tools("View").SharedProps.Enabled = bEnabled
        '显示明细
        tMenu.Tools("View").SharedProps.Enabled = bEnabled
        'Copy
        '复制
        bEnabled = CurUser.HasRight(Enum_UserRight.Copy, Title, -1, False)

        ' The Copy right controls both the grid copy item and data export.
        tMenu.Tools("CopyVS").SharedProps.Enabled = bEnabled
        ' tMenu switches to MainFile here, so the Print and Preview lines below set File menu
        ' items rather than MainEdit ones; this switch has to stay before them.
        tMenu = uMenu.Toolbars("MainMenu").Tools("MainFile")
        tMenu.Tools("ExportData").SharedProps.Enabled = bEnabled

        'print
        bEnabled = CurUser.HasRight(Enum_UserRight.Print, Title, -1, False)
        Me.uMenu.Toolbars("Toolbar").Tools("Print").SharedProps.Enabled = bEnabled
        uMenu.Toolbars("Toolbar").Tools("Preview").SharedProps.Enabled = bEnabled
        tMenu.Tools("Print").SharedProps.Enabled = bEnabled
        tMenu.Tools("Preview").SharedProps.Enabled = bEnabled
    End Sub

    ''' <summary>
    ''' When the grid holds only fixed rows, the user is told and ReportFormat.DoPrint is not
    ''' called.
    ''' </summary>
    Private Sub PrintOrPreview(ByVal bPreview As Long, ByVal bChoose As Boolean)
        If (vslst.Rows.Count = vslst.Rows.Fixed) Then
            Alert("没有需要打印的内容。")
            Exit Sub
        End If

        ReportFormat.DoPrint(vslst, bPreview, bChoose)

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a T-SQL string literal; for example,
    ''' it's becomes it''s.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Builds one SQL batch from the criteria in mDisp that returns three result sets: per-order
    ''' rows with a total and one column per day, subtotals per salesperson, and a grand total.
    ''' These are written into vslst with a subtotal row after each salesperson and a total row at
    ''' the end. Returns True on success, or False after showing the error.
    ''' </summary>
    Private Function FillListFromSCE() As Boolean
        SetStatusText("准备数据...")
        ' Columns are rebuilt for the current date range before the grid is cut back to its fixed
        ' rows and laid out again, giving one grid column per day.
        mDisp.InitialColumns()
        mDisp.AddDayColumns(mDisp.BeginDate, mDisp.EndDate)
        Me.Columns = mDisp.Columns
        Me.ReportFormat.InitialColumns(Me.Columns, True, True)
        vslst.Rows.Count = vslst.Rows.Fixed
        Me.ReportFormat.SetupFlex(vslst)

        Dim sSql As String
        ' Daily amounts for the business type and date range come from the table function and are
        ' copied into #crDaily for the statements that follow.
        sSql = " Select CardNo,BusiNo,[Date],Consume "
        sSql &= "Into #crDaily "
        sSql &= "From CreateTableForDailyExpenditure2(" & mDisp.BusiNo & ",'" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "','" & Format(mDisp.EndDate, "yyyy-MM-dd") & "') "

        sSql &= "Select TelSales.EmpName As TelSalesName,"
        sSql &= "DocSales.EmpName As DocSalesName,"
        sSql &= "Sales.EmpName As SalesName,"
        sSql &= "crOrder.OrderID,"
        sSql &= "crOrder.CustomerName,"
        ' TotalSum covers the whole range, bounds included. Each day adds a column named Consume
        ' plus its date as yyyyMMdd, and SetData later finds the grid column by that name. A
        ' three-day range yields TotalSum and three Consume columns.
        sSql &= "TotalSum=Sum(Case When crDaily.[Date] Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' "
        sSql &= "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & "' "
        sSql &= " Then IsNull(Consume,0) Else 0.0 End)"

        Dim dtTemp As Date = mDisp.BeginDate
        Do While dtTemp <= mDisp.EndDate
            sSql &= ", Consume" & Format(dtTemp, "yyyyMMdd") & "="
            sSql &= "Sum(Case When [Date] Between '" & Format(dtTemp, "yyyy-MM-dd") & "' "
            sSql &= "And '" & Format(dtTemp, "yyyy-MM-dd") & "' "
            sSql &= " Then IsNull(Consume,0) Else 0.0 End)"

            dtTemp = dtTemp.AddDays(1)
        Loop

        ' The inner join keeps only cards linked to an order. When BusiNo is above zero, those
        ' orders are limited to that business type; 0 means every type.
        sSql &= " Into #Temp From #crDaily As crDaily Inner Join("
        sSql &= "Select Distinct CardNo,CardID, OrderNo From crOrderTelCode "
        If (mDisp.BusiNo > 0) Then
            sSql &= "Where OrderNo In(Select OrderNo From crOrder Where BusiNo = " & mDisp.BusiNo & ") "
        End If
        sSql &= ") As crOrderTelCode On crDaily.CardNo = crOrderTelCode.CardNo "
        sSql &= "Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
        sSql &= "Left Join pbBusiType On crOrder.BusiNo = pbBusiType.BusiNo "
        sSql &= "Left Join pbEmployee As TelSales On crOrder.TelSalesNo = TelSales.EmpNo "
        sSql &= "Left Join pbEmployee As DocSales On crOrder.DocSalesNo = DocSales.EmpNo "
        sSql &= "Left Join pbEmployee As Sales On crOrder.SalesNo = Sales.EmpNo "

        sSql &= "Where crDaily.[Date] Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' "
        sSql &= "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & "' "
        ' Only orders dated strictly after the valid-data begin date count. Because this test is
        ' on crOrder, rows whose card has no matching order drop out here despite the left join.
        sSql &= " And crOrder.OrderDate > '" & Format(CurDataParam.ValidDataBeginDate, "yyyy-MM-dd") & "' "

        sSql &= " And crOrderTelCode.CardID Like '%" & SqlText(mDisp.CardID) & "%' "
        If Not IsEmptyStr(mDisp.TelCode) Then
            ' The phone-number filter selects whole orders that own any matching number.
            sSql &= " And crOrder.OrderNo In(Select Distinct OrderNo From crOrderTelCode Where TelCode Like '%" & SqlText(mDisp.TelCode) & "%') "
        End If

        If Not (IsEmptyStr(mDisp.OrderID)) Then
            sSql &= " And crOrder.OrderID Like '%" & SqlText(mDisp.OrderID) & "%' "
        End If
        If Not (IsEmptyStr(mDisp.CustomerName)) Then
            sSql &= " And crOrder.CustomerName Like '%" & SqlText(mDisp.CustomerName) & "%' "
        End If
        If Not (IsEmptyStr(mDisp.SalesName)) Then
            ' A sales name matches either the order's salesperson or its document salesperson.
            sSql &= " And (Sales.EmpName Like '%" & SqlText(mDisp.SalesName) & "%' Or DocSales.EmpName Like '%" & SqlText(mDisp.SalesName) & "%') "
        End If
        If Not (IsEmptyStr(mDisp.TelSalesName)) Then
            sSql &= " And TelSales.EmpName Like '%" & SqlText(mDisp.TelSalesName) & "%' "
        End If

        ' Users tied to an employee see only orders where, for each role bit they hold, that
        ' role's employee is in their related-employee list, with the tests joined by Or. A user
        ' with the Sales and TelSales bits gets (SalesNo In list) Or (TelSalesNo In list). The
        ' list text goes straight after In, so it must already be in parentheses.
        If CurUser.UserRight.IsRelativeToEmp And Not IsEmptyStr(CurUser.UserRight.EmpID) Then
            Dim sCondit As String
            sCondit = ""
            If (CurUser.UserRight.PartType And EmpPartType.Sales) = EmpPartType.Sales Then
                sCondit = " (crOrder.SalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
            End If
            If (CurUser.UserRight.PartType And EmpPartType.DocSales) = EmpPartType.DocSales Then
                If Not IsEmptyStr(sCondit) Then
                    sCondit &= " Or "
                End If
                sCondit &= " (crOrder.DocSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
            End If
            If (CurUser.UserRight.PartType And EmpPartType.TelSales) = EmpPartType.TelSales Then
                If Not IsEmptyStr(sCondit) Then
                    sCondit &= " Or "
                End If
                sCondit &= " (crOrder.TelSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
            End If
            If Not IsEmptyStr(sCondit) Then
                sSql &= " And (" & sCondit & ") "
            End If
        End If
        ' One #Temp row per combination of order and salespeople.
        sSql &= " Group By TelSales.EmpName, DocSales.EmpName, Sales.EmpName, crOrder.OrderID, crOrder.CustomerName "

        ' First result set: the detail rows. Where 1 = 1 lets the format's filter, written against
        ' #Temp column names, be appended with And.
        sSql &= " Select * From #Temp Where 1 = 1 "

        If Not IsEmptyStr(ReportFormat.FilterString) Then
            sSql &= " And (" & ReportFormat.FilterString & ")"
        End If
        ' The name column of the chosen sales type always sorts first, so one person's rows are
        ' adjacent; the subtotal loop below depends on this.
        If Not IsEmptyStr(ReportFormat.SortString) Then
            sSql &= " Order By "
            Select Case mDisp.SalesType
                Case Enum_SalesType.TelSales
                    sSql &= "IsNull(TelSalesName,''),"
                Case Enum_SalesType.DocSales
                    sSql &= "IsNull(DocSalesName,''),"
                Case Enum_SalesType.Sales
                    sSql &= "IsNull(SalesName,''),"
            End Select
            sSql &= ReportFormat.SortString
        Else
            Select Case mDisp.SalesType
                Case Enum_SalesType.TelSales
                    sSql &= " Order By TelSalesName,OrderID "
                Case Enum_SalesType.DocSales
                    sSql &= " Order By DocSalesName,OrderID "
                Case Enum_SalesType.Sales
                    sSql &= " Order By SalesName,OrderID "
            End Select
        End If

        ' Second result set: one subtotal row per name of the chosen sales type. Null names become
        ' empty strings so they form one group, and the detail filter is applied so the subtotals
        ' match the rows shown.
        Select Case mDisp.SalesType
            Case Enum_SalesType.TelSales
                sSql &= " Select IsNull(TelSalesName,'') As TelSalesName, "
            Case Enum_SalesType.DocSales
                sSql &= " Select IsNull(DocSalesName,'') As DocSalesName, "
            Case Enum_SalesType.Sales
                sSql &= " Select IsNull(SalesName,'') As SalesName, "
        End Select
        sSql &= "TotalSum = Sum(TotalSum) "

        dtTemp = mDisp.BeginDate
        Do While dtTemp <= mDisp.EndDate
            sSql &= ",Consume" & Format(dtTemp, "yyyyMMdd") & "="
            sSql &= "Sum(Consume" & Format(dtTemp, "yyyyMMdd") & ")"
            dtTemp = dtTemp.AddDays(1)
        Loop
        sSql &= " From #Temp Where 1 = 1 "
        If Not IsEmptyStr(ReportFormat.FilterString) Then
            sSql &= " And (" & ReportFormat.FilterString & ")"
        End If

        Select Case mDisp.SalesType
            Case Enum_SalesType.TelSales
                sSql &= " Group By TelSalesName "
            Case Enum_SalesType.DocSales
                sSql &= " Group By DocSalesName "
            Case Enum_SalesType.Sales
                sSql &= " Group By SalesName "
        End Select
        ' Third result set: the grand totals. An aggregate with no Group By returns one row even
        ' over no input, which the total row below reads as Rows(0).
        sSql &= " Select TotalSum=Sum(TotalSum)"

        dtTemp = mDisp.BeginDate
        Do While dtTemp <= mDisp.EndDate
            sSql &= ",Consume" & Format(dtTemp, "yyyyMMdd") & "="
            sSql &= "Sum(Consume" & Format(dtTemp, "yyyyMMdd") & ")"
            dtTemp = dtTemp.AddDays(1)
        Loop
        sSql &= " From #Temp Where 1 = 1 "
        If Not IsEmptyStr(ReportFormat.FilterString) Then
            sSql &= " And (" & ReportFormat.FilterString & ")"
        End If

        Dim dsGroup As DataSet
        ' Select ... Into sends nothing to the client, so the three plain Selects arrive as
        ' Tables(0), (1) and (2) in that order.
        dsGroup = GetDataSet(sSql)

        SetStatusText("填写数据...")
        Try
            With vslst
                ' Drawing is suspended while rows are added; the Finally block turns it back on.
                .Redraw = False
                BeginProgress(dsGroup.Tables(0).Rows.Count)

                Dim daCol As DataColumnCollection = dsGroup.Tables(0).Columns

                Dim dr As DataRow
                Dim rowCur As Integer
                Dim i As Integer
                Dim j As Integer
                Dim c As Integer
                Dim retv As String = ""
                Dim GroupColumn As String = ""

                Select Case Me.mDisp.SalesType
                    Case Enum_SalesType.TelSales
                        GroupColumn = "TelSalesName"
                    Case Enum_SalesType.DocSales
                        GroupColumn = "DocSalesName"
                    Case Enum_SalesType.Sales
                        GroupColumn = "SalesName"
                End Select

                Dim dt As DataTable = dsGroup.Tables(1)
                Dim dcCol As DataColumnCollection = dt.Columns
                ' Each detail row is written, then the next row's name is compared with this
                ' row's. A change, or the last row, appends the subtotal for this name. Names A,
                ' A, B give the rows A, A, subtotal A, B, subtotal B.
                For i = 0 To dsGroup.Tables(0).Rows.Count - 1
                    .Rows.Count += 1
                    rowCur = .Rows.Count - 1

                    dr = dsGroup.Tables(0).Rows(i)
                    For c = 0 To dsGroup.Tables(0).Columns.Count - 1
                        .SetData(rowCur, daCol(c).ColumnName, vDBNull(dr(c), daCol(c).DataType))
                    Next
                    ' Progress is updated at rows 1, 11, 21 and so on, and at the last row.
                    If i Mod 10 = 1 Or i = dsGroup.Tables(0).Rows.Count - 1 Then
                        UpdateProgress(.Rows.Count - .Rows.Fixed)
                    End If

                    If (i <= dsGroup.Tables(0).Rows.Count - 1) Then
                        ' On the last row j points at the row itself, and the last-row test below
                        ' then adds the closing subtotal.
                        j = IIf(i = dsGroup.Tables(0).Rows.Count - 1, i, i + 1)
                        retv = CStr(vDBNull(dsGroup.Tables(0).Rows(j).Item(GroupColumn), daCol(GroupColumn).DataType))

                        If (retv <> .GetData(rowCur, GroupColumn)) Or i = dsGroup.Tables(0).Rows.Count - 1 Then
                            ' The subtotal is looked up by the name now in the grid, with quotes
                            ' doubled for the filter expression, and the first match is used.
                            Dim drNewar() As DataRow = dsGroup.Tables(1).Select(GroupColumn & "= '" & SqlText(.GetData(rowCur, GroupColumn)) & "'")

                            .Rows.Count += 1
                            rowCur = .Rows.Count - 1
                            dr = drNewar(0)
                            For c = 0 To dt.Columns.Count - 1
                                .SetData(rowCur, dcCol(c).ColumnName, vDBNull(dr(c), daCol(c).DataType))
                            Next
                            ' Subtotal rows have no order, so their OrderID cell carries the
                            ' subtotal label.
                            .SetData(rowCur, "OrderID", "小计：")
                        End If
                    End If
                Next

                EndProgress()
                ' The grand total row is appended after all detail and subtotal rows, with its
                ' label in OrderID.
                .Rows.Count += 1
                rowCur = .Rows.Count - 1
                daCol = dsGroup.Tables(2).Columns
                dr = dsGroup.Tables(2).Rows(0)
                c = 0
                .SetData(rowCur, "OrderID", "合计：")
                For c = 0 To dsGroup.Tables(2).Columns.Count - 1
                    .SetData(rowCur, daCol(c).ColumnName, vDBNull(dr(c), daCol(c).DataType))
                Next

                ' The caption counts detail rows only; with no rows it shows just the caption.
                Me.Text = CaptionString & IIf(dsGroup.Tables(0).Rows.Count = 0, "", "(共" & CStr(dsGroup.Tables(0).Rows.Count) & "条记录)")

                .Redraw = True
            End With
            Return True
        Catch ex As Exception
            AlertError(ex)
            Return False
        Finally
            ' Errors while disposing are ignored so that the rest of the cleanup still runs.
            Try
                dsGroup.Dispose()
            Catch ex As Exception
            End Try
            ' After the rows are rebuilt, the frozen-row count is reapplied from the stored
            ' format.
            vslst.Rows.Frozen = ReportFormat.Report.FlexFormat.FrozenRows
            vslst.Redraw = True
            SetStatusText("就绪")
            ' EndProgress is called here too so the progress display closes even when filling
            ' stops part way.
            EndProgress()
        End Try
    End Function
End Class
