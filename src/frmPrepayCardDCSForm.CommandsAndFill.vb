Imports ComFun
Imports User

Partial Public Class frmPrepayCardDCSForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    ''' <summary>
    ''' Searches the grid column by column, top to bottom, for the find string. LastFindRow and
    ''' LastFindCol carry the last match between calls, so repeated calls step through matches in
    ''' turn. A value of -1 means there is no previous match.
    ''' </summary>
    Private Sub DoFind()
        Dim FindStr As ReportSetup.clsFindString
        ' With no report format or no find settings, the search ends without any status message.
        If ReportFormat Is Nothing Then
            Exit Sub
        End If
        FindStr = ReportFormat.FindString
        If FindStr Is Nothing Then
            Exit Sub
        End If
        If IsEmptyStr(FindStr.FindString) Then
            SetStatusText("查找内容为空，不能进行查找。")
        ElseIf vslst.Rows.Count = vslst.Rows.Fixed Then
            SetStatusText("列表内容为空，不能进行查找。")
        Else
            Dim ColNo, RowNo As Integer
            Dim iStartRow As Integer
            With vslst
                RowNo = -1
                If ReportFormat.FindString().FindFrom = ReportSetup.Enum_FindFrom.FromFirst Then
                    iStartRow = .Rows.Fixed
                    LastFindCol = .Cols.Fixed
                Else
                    ' After a match in the bottom-right cell, the search wraps to the first data
                    ' row of the first non-fixed column.
                    If LastFindRow >= .Rows.Count - 1 And LastFindCol >= .Cols.Count - 1 Then
                        iStartRow = .Rows.Fixed
                        LastFindCol = .Cols.Fixed
                    ElseIf LastFindCol = -1 Or LastFindRow = -1 Then
                        iStartRow = .Rows.Fixed
                        LastFindCol = .Cols.Fixed
                    ElseIf LastFindCol < .Cols.Count - 1 And LastFindRow >= .Rows.Count - 1 Then
                        LastFindCol += 1
                        iStartRow = .Rows.Fixed
                    ElseIf LastFindRow < .Rows.Count - 1 And LastFindCol <= .Cols.Count - 1 Then
                        ' For example, with one fixed row, a previous match at row 5 of column 2
                        ' continues from row 6 of column 2. Later columns are then searched from
                        ' row 1.
                        iStartRow = LastFindRow + 1
                    End If
                End If
                For ColNo = LastFindCol To .Cols.Count - 1
                    If ColNo = LastFindCol Then
                        ' The last argument turns off wrapping, so FindRow returns -1 when nothing
                        ' matches between the start row and the end of the column.
                        RowNo = .FindRow(FindStr.FindString, iStartRow, ColNo, FindStr.IsCaseSensitive, FindStr.IsFullMatch, False)
                    Else
                        RowNo = .FindRow(FindStr.FindString, .Rows.Fixed, ColNo, FindStr.IsCaseSensitive, FindStr.IsFullMatch, False)
                    End If
                    If Not (RowNo = -1) Then
                        .Row = RowNo
                        .Col = ColNo
                        LastFindRow = RowNo
                        LastFindCol = ColNo
                        ' The row number is counted from the first data row, and the column number
                        ' is ColNo plus 1. With one fixed row, a match at RowNo 3 and ColNo 2
                        ' reports row 3, column 3.
                        SetStatusText("内容已经找到，在第" & RowNo - .Rows.Fixed + 1 & "行第" & ColNo + 1 & "列。")
                        ' TopRow and LeftCol are moved only when the matched row or column is not
                        ' visible.
                        If Not .Rows(RowNo).Visible Then
                            .TopRow = .Row
                        End If
                        If Not .Cols(ColNo).Visible Then
                            .LeftCol = .Col
                        End If
                        Exit For
                    End If
                Next	'列循环
                If RowNo = -1 Then
                    ' Resetting both values to -1 makes the next search start again from the first
                    ' data cell.
                    LastFindRow = -1
                    LastFindCol = -1
                    SetStatusText("没有找到内容。")
                End If
            End With	'vslst
        End If

    End Sub

    Private Sub DoPrint()
        ' 直接打印
        PrintOrPreview(0, True)
    End Sub

    Private Sub DoPrintPreview()
        ' 打印预览，选择列打印
        PrintOrPreview(-1, True)
    End Sub
    ''' <summary>
    ''' For each right checked against Title, the matching tool is enabled or disabled both on the
    ''' toolbar and in its menu copy. A missing tool key would throw.
    ''' </summary>
    Private Sub EnableActionTools()
        Dim bEnable As Boolean
        bEnable = CurUser.HasRight(Enum_UserRight.Add, Title)
        With uMenu.Toolbars("MainMenu").Tools
            uMenu.Toolbars("Toolbar").Tools("AddNew").SharedProps.Enabled = bEnable
            CType(.Item("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("AddNew").SharedProps.Enabled = bEnable
        End With
        bEnable = CurUser.HasRight(Enum_UserRight.Modify, Title)
        With uMenu.Toolbars("MainMenu").Tools
            uMenu.Toolbars("Toolbar").Tools("Modify").SharedProps.Enabled = bEnable
            CType(.Item("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("Modify").SharedProps.Enabled = bEnable
        End With
        bEnable = CurUser.HasRight(Enum_UserRight.Delete, Title)
        With uMenu.Toolbars("MainMenu").Tools
            uMenu.Toolbars("Toolbar").Tools("Delete").SharedProps.Enabled = bEnable
            CType(.Item("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("Delete").SharedProps.Enabled = bEnable
        End With
        bEnable = CurUser.HasRight(Enum_UserRight.View, Title)
        With uMenu.Toolbars("MainMenu").Tools
            uMenu.Toolbars("Toolbar").Tools("View").SharedProps.Enabled = bEnable
            CType(.Item("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("View").SharedProps.Enabled = bEnable
        End With
        bEnable = CurUser.HasRight(Enum_UserRight.Copy, Title)
        With uMenu.Toolbars("MainMenu").Tools
            CType(.Item("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("CopyVS").SharedProps.Enabled = bEnable
            ' ExportData is governed by its own right, not by the Copy right checked just above.
            bEnable = CurUser.HasRight(Enum_UserRight.ExportData, Title)
            CType(.Item("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("ExportData").SharedProps.Enabled = bEnable
        End With
        bEnable = CurUser.HasRight(Enum_UserRight.Print, Title)
        With uMenu.Toolbars("MainMenu").Tools
            uMenu.Toolbars("Toolbar").Tools("Print").SharedProps.Enabled = bEnable
            uMenu.Toolbars("Toolbar").Tools("Preview").SharedProps.Enabled = bEnable
            CType(.Item("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("Print").SharedProps.Enabled = bEnable
            CType(.Item("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool).Tools("Preview").SharedProps.Enabled = bEnable
        End With
    End Sub
    ''' <summary>
    ''' bPreview is passed on to ReportFormat.DoPrint unchanged. Callers pass 0 to print and -1 to
    ''' preview.
    ''' </summary>
    Private Sub PrintOrPreview(ByVal bPreview As Long, ByVal bChoose As Boolean)
        If vslst.Rows.Count = vslst.Rows.Fixed Then
            Alert("没有需要打印的内容。")
        Else
            ReportFormat.DoPrint(vslst, bPreview, bChoose)
        End If
    End Sub


    ''' <summary>
    ''' Returns True only when the grid was filled without an exception. The SQL batch has three
    ''' statements. It first groups per card into #Temp, with a range total and one Consume column
    ''' per day. It then selects the filtered, sorted rows, and finally sums the same filtered rows
    ''' into one totals row.
    ''' </summary>
    Private Function FillList() As Boolean
        SetStatusText("准备数据...")
        '设置表格的列格式。包括增加固定列的信息。
        '固定列信息包括，车行编码、车行名称、收款金额、收款笔数、缴款金额、缴款笔数。
        mDisp.InitialColumns()
        ' The day columns added here must match the Consume column names built below, because
        ' cells are written by column name.
        mDisp.AddDayColumns(mDisp.BeginDate, mDisp.EndDate)
        Dim Sql As String
        Dim CurDate As Date
        With Me
            Columns = mDisp.Columns
            ReportFormat.InitialColumns(Me.Columns, True, True)
            ' Setting the count to Rows.Fixed drops every data row while keeping the headers.
            .vslst.Rows.Count = .vslst.Rows.Fixed

            ReportFormat.SetupFlex(vslst)
            Sql = "Select crPrepayCard.CardID,"
            Sql &= "pbBusiType.BusiID,"
            Sql &= "pbBusiType.Businame,"
            ' The range ends at 23:59:59 of EndDate so the whole last day is included. Dividing by
            ' 100.0 rather than 100 keeps the result decimal.
            Sql &= "TotalSum=Sum(Case When EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' " _
                & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " " _
                & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' " _
                & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
            CurDate = mDisp.BeginDate
            ' Both ends are inclusive, so a range of three days adds three Consume columns.
            While CurDate <= mDisp.EndDate
                Sql = Sql & ", Consume" & Format(CurDate, "yyyyMMdd") & "="
                Sql = Sql & "Sum(Case When EndTime Between '" & Format(CurDate, "yyyy-MM-dd") & "' " _
                    & "And '" & Format(CurDate, "yyyy-MM-dd") & " " _
                    & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' " _
                    & " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"
                CurDate = CurDate.AddDays(1)
            End While
            ' mDetailTableName depends on the selected business type.
            Sql = Sql & " Into #Temp From " & mDetailTableName & " As BillDetail Left Join crPrepayCard On crPrepayCard.CardNo = BillDetail.CardNo "
            Sql = Sql & " Left Join pbBusiType On crPrepayCard.BusiNo = pbBusiType.BusiNo "
            Sql = Sql & "Where EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & "' " _
                & "And '" & Format(mDisp.EndDate, "yyyy-MM-dd") & " " _
                & Format(TimeSerial(23, 59, 59), "HH:mm:ss") & "' "
            ' A BusiNo of 0 means no business filter.
            If mDisp.BusiNo > 0 Then Sql = Sql & " And crPrepayCard.BusiNo = " & CStr(mDisp.BusiNo) & " "
            If Not IsEmptyStr(mDisp.CardID) Then
                ' Doubling single quotes keeps a quote typed into the filter inside the SQL string
                ' literal.
                Sql = Sql & " And crPrepayCard.CardID Like '%" & Replace(mDisp.CardID, "'", "''") & "%' "
            End If
            '订单内容
            If Not IsEmptyStr(mDisp.TelCode & mDisp.OrderID & mDisp.CustomerName _
                  & mDisp.SalesName & mDisp.DocSalesName & mDisp.TelSalesName) Then
                Sql &= " And BillDetail.CardNo In(Select Distinct CardNo From crOrderTelCode "
                Sql &= " Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
                Sql &= " Left Join pbEmployee As Sales On Sales.EmpNo = crOrder.SalesNo "
                Sql &= " Left Join pbEmployee As DocSales On DocSales.EmpNo = crOrder.DocSalesNo "
                Sql &= " Left Join pbEmployee as TelSales On TelSales.EmpNo = crOrder.TelSalesNo "
                ' "1 = 1" lets every optional condition that follows begin with And.
                Sql &= " Where 1 = 1 "
                If Not IsEmptyStr(mDisp.TelCode) Then
                    Sql &= " And TelCode Like '%" & Replace(mDisp.TelCode, "'", "''") & "%' "
                End If
                If Not IsEmptyStr(mDisp.OrderID) Then
                    Sql &= " And crOrder.OrderID Like '%" & Replace(mDisp.OrderID, "'", "''") & "%' "
                End If
                If Not IsEmptyStr(mDisp.CustomerName) Then
                    Sql &= " And crOrder.CustomerName Like '%" & Replace(mDisp.CustomerName, "'", "''") & "%' "
                End If
                If Not IsEmptyStr(mDisp.SalesName) Then
                    Sql &= " And Sales.EmpName Like '%" & Replace(mDisp.SalesName, "'", "''") & "%' "
                End If
                If Not IsEmptyStr(mDisp.DocSalesName) Then
                    Sql &= " And DocSales.EmpName Like '%" & Replace(mDisp.DocSalesName, "'", "''") & "%' "
                End If
                If Not IsEmptyStr(mDisp.TelSalesName) Then
                    Sql &= " And TelSales.EmpName Like '%" & Replace(mDisp.TelSalesName, "'", "''") & "%' "
                End If
                Sql &= " ) "
            End If
            '加入用户的相关人员的权限设置。
            If CurUser.UserRight.IsRelativeToEmp And Not IsEmptyStr(CurUser.UserRight.EmpID) Then
                Dim strRelativeTo As String
                strRelativeTo = ""
                If CurUser.UserRight.PartType And Enum_JobPartRight.销售 Then
                    strRelativeTo = " (crOrder.SalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList() & ") "
                End If
                If CurUser.UserRight.PartType And Enum_JobPartRight.陪访 Then
                    If Not IsEmptyStr(strRelativeTo) Then strRelativeTo &= " Or "
                    strRelativeTo &= " (crOrder.DocSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList() & ") "
                End If
                If CurUser.UserRight.PartType And Enum_JobPartRight.电销 Then
                    If Not IsEmptyStr(strRelativeTo) Then strRelativeTo &= " Or "
                    strRelativeTo &= " (crOrder.TelSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList() & ") "
                End If
                ' When no role flag is set, no restriction is added.
                If Not IsEmptyStr(strRelativeTo) Then
                    Sql &= " And BillDetail.CardNo In(Select Distinct CardNo From crOrderTelCode "
                    Sql &= " Inner Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
                    Sql &= " Where " & strRelativeTo & ") "
                End If
            End If
            Sql &= " Group By crPrepayCard.CardID, pbBusiType.BusiID, pbBusiType.BusiName "
            ' The second statement becomes Tables(0) and the totals statement becomes Tables(1).
            ' The filter is applied to both so the totals match the rows shown.
            Sql &= " Select * From #Temp Where 1 = 1 "
            If Not IsEmptyStr(ReportFormat.FilterString) Then
                Sql &= " And (" & ReportFormat.FilterString & ")"
            End If
            If Not IsEmptyStr(ReportFormat.SortString) Then
                Sql &= " Order By " & ReportFormat.SortString
            End If
            Sql &= " Select TotalSum=Sum(TotalSum)"
            CurDate = mDisp.BeginDate
            While CurDate <= mDisp.EndDate
                Sql = Sql & ",Consume" & Format(CurDate, "yyyyMMdd") & "="
                Sql = Sql & "Sum(Consume" & Format(CurDate, "yyyyMMdd") & ")"
                CurDate = CurDate.AddDays(1)
            End While
            Sql = Sql & " From #Temp Where 1 = 1 "
            If Not IsEmptyStr(ReportFormat.FilterString) Then
                Sql &= " And (" & ReportFormat.FilterString & ")"
            End If
        End With

        Dim ds As DataSet

        ds = GetDataSet(Sql)
        Dim iRow As Integer
        Dim Cols As DataColumnCollection
        Dim DR As DataRow
        Dim iCol As Integer
        Dim LastRow As Integer
        SetStatusText("填写数据...")
        With Me.vslst
            ' Redraw stays off while filling, and the Finally block turns it back on.
            .Redraw = False
            Try
                BeginProgress(ds.Tables(0).Rows.Count)

                '装入数据
                Cols = ds.Tables(0).Columns
                For iRow = 0 To ds.Tables(0).Rows.Count - 1
                    ' Each result row adds one grid row, and each cell is set through the grid
                    ' column named after the result column.
                    .Rows.Count += 1
                    LastRow = .Rows.Count - 1
                    DR = ds.Tables(0).Rows(iRow)
                    For iCol = 0 To ds.Tables(0).Columns.Count - 1
                        .SetData(LastRow, Cols(iCol).ColumnName, vDBNull(DR(iCol), Cols(iCol).DataType))
                    Next

                    ' Progress updates on result rows 1, 11, 21 and so on, plus the last row.
                    If iRow Mod 10 = 1 Or iRow = ds.Tables(0).Rows.Count - 1 Then
                        UpdateProgress(.Rows.Count - .Rows.Fixed)
                    End If
                Next
                EndProgress()
                ' The totals row is appended after the data rows, with its label written in the
                ' CardID column.
                .Rows.Count += 1
                LastRow = .Rows.Count - 1
                Cols = ds.Tables(1).Columns
                DR = ds.Tables(1).Rows(0)
                iCol = 0
                .SetData(LastRow, "CardID", "合计：")
                For iCol = 0 To ds.Tables(1).Columns.Count - 1
                    .SetData((LastRow), Cols(iCol).ColumnName, vDBNull(DR(iCol), Cols(iCol).DataType))
                Next
                ' The count leaves out the totals row. With one fixed row, five data rows and a
                ' totals row, Rows.Count is 7 and the caption shows 7 - 1 - 1 = 5 records.
                Me.Text = CaptionString & IIf(.Rows.Count - 1 = .Rows.Fixed, "", _
                                "(共" & .Rows.Count - .Rows.Fixed - 1 & "条记录)")

                FillList = True
            Catch Ex As Exception
                AlertError(Ex)
            Finally
                Try
                    ' Any error from Dispose is ignored, so the cleanup steps below still run.
                    ds.Dispose()
                Catch
                End Try
                .Rows.Frozen = ReportFormat.Report.FlexFormat.FrozenRows
                .Redraw = True
                SetStatusText("就绪")
                ' EndProgress is called here as well, so the progress bar is closed even when an
                ' exception occurred.
                EndProgress()
            End Try
        End With
        Dim S As String
        If FillList Then S = "成功" Else S = "失败"
        ' On success the totals row is subtracted from the count. On failure nothing is
        ' subtracted.
        S = S & "。记录条数为：" & CStr(vslst.Rows.Count - vslst.Rows.Fixed - IIf(FillList, 1, 0))
        S = S & " 其他条件为：" & mDisp.PropertiesListString()
        ' The diary entry is written for both success and failure, together with the criteria.
        User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "刷新列表", S)
    End Function

End Class
