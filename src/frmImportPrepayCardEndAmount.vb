' Loads per-card prepaid amounts into the vsEnd grid from a tab-delimited file, from the
' clipboard, or from a per-day consume query over a bill-detail table. The user can then edit and
' tick rows before writing them for one business type and day. The import type chosen in
' uoptImportType picks the crDailyExpenditure day column (EndAmount, Consume or Supply followed by
' the day of month), the stored procedure and its amount parameter. Choosing a business type fills
' the import-type options, so it must come before clearing, reading or importing. Clearing and
' importing run only when the import date equals the period system parameter. After an import,
' each row's Remark holds its outcome, and the whole grid is saved to ImportHistory.
Imports System.Data.SqlClient
Imports User.UserDiary
Imports Maintain
Imports ComFun
Imports ComFun.ModuleCommonFunction

Public Class frmImportPrepayCardEndAmount
    ''' <summary>
    ''' Grid column order. Pasted or loaded text fills the columns after the fixed EntryNo column,
    ''' which FillvsEndEntryNo numbers, so the card ID is the text's first column.
    ''' </summary>
    Private Enum Enum_Col
        EntryNo
        CardID
        EndAmount
        Remark
        ''' <summary>
        ''' Choose holds the per-row check box that select-all, unselect-all and remove-selected
        ''' read or set.
        ''' </summary>
        Choose
    End Enum
    ''' <summary>
    ''' Each uoptImportType item stores one of these values, and handlers cast uoptImportType.Value
    ''' back to it. The value picks the target column, the stored procedure, the amount parameter
    ''' name and the history file suffix.
    ''' </summary>
    Private Enum Enum_ImportType
        itEndAmount
        itConsume
        itSupply
    End Enum
    ''' <summary>
    ''' Renumbers every data row from 1 so EntryNo stays contiguous after loads, inserts and
    ''' removals. For example, with one fixed row, grid row 1 gets 1 and grid row 6 gets 6.
    ''' </summary>
    Private Sub FillvsEndEntryNo()
        Dim nEntryNo As Integer

        With vsEnd
            For nEntryNo = .Rows.Fixed To .Rows.Count - 1
                .SetData(nEntryNo, Enum_Col.EntryNo, nEntryNo - .Rows.Fixed + 1)
            Next nEntryNo
        End With
    End Sub
    ''' <summary>
    ''' Lets the user pick a text file and replaces the grid's data rows with its tab-delimited
    ''' contents. Cancelling disposes the dialog and leaves the grid untouched.
    ''' </summary>
    Private Sub DoOpenDataFile()
        Dim dlg As New OpenFileDialog
        Dim strFileName As String

        With dlg
            .Title = "打开话费余额数据文件"
            .Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .RestoreDirectory = False
            .CheckFileExists = True
            .CheckPathExists = True

            If .ShowDialog() = DialogResult.OK Then
                strFileName = dlg.FileName
            Else
                .Dispose()
                Exit Sub
            End If

            .Dispose()
        End With

        ' Processes pending messages so the form can repaint where the dialog was before the
        ' blocking load starts.
        Application.DoEvents()

        With vsEnd
            ' Drops every data row but keeps the header rows.
            .Rows.Count = .Rows.Fixed
            .LoadGrid(strFileName, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.None)

            '最终的VS要求有5列
            .Cols.Count = 5
        End With
    End Sub
    ''' <summary>
    ''' Sets the chosen day's column to Null on every row for the business type in the import date's
    ''' year and month. For example, Consume on the 7th clears Consume7 for all cards of that month.
    ''' </summary>
    Private Sub btnEmptyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmptyData.Click
        Dim nBusiNo As Integer
        Dim nImportType As Enum_ImportType
        Dim strSQL As String
        Dim strTotalKind As String
        Dim dtPeriod As Date

        '检查数据
        If ucmbBusiType.SelectedIndex < 0 Then
            Alert("请选择业务类别。")
            Exit Sub
        End If

        If uoptImportType.Value Is Nothing Then
            Alert("你没有选择需要需要清空的数据类型,如余额、消费额、充值金额等。")
            Exit Sub
        End If


        ' The option's value is the Enum_ImportType member that was added for it in
        ' ucmbBusiType_SelectionChanged.
        nImportType = CType(uoptImportType.Value, Integer)

        strTotalKind = ""
        Select Case nImportType
            Case Enum_ImportType.itEndAmount
                strTotalKind = "余额"
            Case Enum_ImportType.itConsume
                strTotalKind = "消费金额"
            Case Enum_ImportType.itSupply
                strTotalKind = "充值金额"
        End Select

        ' The period is also shown in udtPeriod so the user sees the date the import date is
        ' compared against.
        dtPeriod = CType(ReadSystemParam(Enum_SystemParam.CR_Period), Date)
        udtPeriod.DateTime = dtPeriod

        ' Only the date parts are compared, so the time of day on either control does not matter.
        If dtPeriod.Date <> udtImportDate.DateTime.Date Then
            Alert("你选择清空" & strTotalKind & "的台帐日期只能等于当前台帐日期。")
            Exit Sub
        End If

        If Not Confirm("你正在清空的是：" & Format(udtImportDate.DateTime, "yyyy年MM月dd日") & String.Format("的预付费卡的{0}数据，清空后将删除以前的数据，并且不可以恢复，是否继续？", strTotalKind), False) Then
            Exit Sub
        End If

        ' The selected business item's DataValue is the BusiNo used in the WHERE clause.
        nBusiNo = CType(ucmbBusiType.SelectedItem.DataValue, Integer)

        ' The column name is the kind plus the day of month. For example, itEndAmount with an
        ' import date on the 15th targets EndAmount15.
        strSQL = "Update crDailyExpenditure Set "
        If nImportType = Enum_ImportType.itConsume Then
            strSQL = strSQL & "Consume" & udtImportDate.DateTime.Day
        ElseIf nImportType = Enum_ImportType.itEndAmount Then
            strSQL = strSQL & "EndAmount" & udtImportDate.DateTime.Day
        ElseIf nImportType = Enum_ImportType.itSupply Then
            strSQL = strSQL & "Supply" & udtImportDate.DateTime.Day
        End If
        strSQL = strSQL & " = Null "
        strSQL = strSQL & " Where BusiNo = " & nBusiNo
        strSQL = strSQL & " And [Year] = " & udtImportDate.DateTime.Year
        strSQL = strSQL & " And [Month] = " & udtImportDate.DateTime.Month
        ' ExecuteCommand's result only decides which status message is shown; the grid is not
        ' touched.
        If ExecuteCommand(strSQL) Then
            lblProgress.Text = Format(udtImportDate.DateTime, "yyyy年MM月dd日的") & strTotalKind & "已经清空。"
        Else
            lblProgress.Text = Format(udtImportDate.DateTime, "yyyy年MM月dd日的") & strTotalKind & "清空操作不成功。"
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the displayed period from the system parameter without changing the import date.
    ''' </summary>
    Private Sub btnGetPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetPeriod.Click
        udtPeriod.DateTime = CType(ReadSystemParam(Enum_SystemParam.CR_Period), Date)
    End Sub
    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
        DoOpenDataFile()
    End Sub
    ''' <summary>
    ''' Writes the clipboard text to ClipTemp.txt in the startup folder, then loads it through the
    ''' same tab-delimited LoadGrid call the file path uses, since LoadGrid reads from a file.
    ''' </summary>
    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        Dim objData As IDataObject = Clipboard.GetDataObject
        Dim strAllText As String = ""
        Dim fs As System.IO.FileStream
        Dim uniencoding As Byte()
        Dim strFile As String

        If objData.GetDataPresent(DataFormats.Text) Then strAllText = CType(objData.GetData(DataFormats.Text), String)

        ' Without text on the clipboard the grid keeps its current rows.
        If IsEmptyStr(strAllText) Then Exit Sub

        strFile = Application.StartupPath & "\ClipTemp.txt"

        If System.IO.File.Exists(strFile) Then System.IO.File.Delete(strFile)
        fs = System.IO.File.Create(strFile)

        uniencoding = (New System.Text.UTF8Encoding(True)).GetBytes(strAllText)
        fs.Write(uniencoding, 0, uniencoding.Length)
        fs.Close()

        vsEnd.LoadGrid(strFile, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.None)
        vsEnd.Cols.Count = 5
        ' The fixed column 0 gets sequence numbers.
        FillvsEndEntryNo()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from the business type's bill-detail table, one row per CardID. Each row
    ''' gets the sum of PaidIn over bills ending on the import date, divided by 100 and shown with
    ''' two decimals in the amount column. For example, PaidIn values 1250 and 300 give 15.50.
    ''' </summary>
    Private Sub btnReadFromBillDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadFromBillDetail.Click
        Dim ds As DataSet
        Dim dr As DataRow
        Dim dc As DataColumnCollection
        Dim i As Integer
        Dim nImportType As Enum_ImportType
        Dim nRow As Integer
        Dim strSQL As String

        ' This confirmation comes before the business type and import type are checked.
        If Not Confirm("您正从数据库提取的是" & Format(udtImportDate.DateTime, "yyyy年MM月dd日") & "的充值卡数据，是否确认？", True) Then Exit Sub

        If ucmbBusiType.SelectedIndex < 0 Then
            Alert("请选择业务类别。")
            Exit Sub
        End If

        If uoptImportType.Value Is Nothing Then
            Alert("您没有选择需要需要提取的数据类型,如余额、消费额、充值金额等。")
            Exit Sub
        End If


        nImportType = CType(uoptImportType.Value, Integer)

        ' Only daily consume amounts can be derived from bill details; balance and supply must be
        ' loaded or pasted.
        If nImportType <> Enum_ImportType.itConsume Then
            Alert("您只能提取每日的消费金额，请重新选择需要提取的数据类型。")
            Exit Sub
        End If

        ' The table name comes from clsBusiType for the selected business and is aliased
        ' crBillDetailNew. Because of the left join, bills whose CardNo has no crPrepayCard match
        ' group under a null CardID.
        strSQL = "Select crPrepayCard.CardID , Sum(PaidIn) / 100.0 As PaidIn From " & clsBusiType.GetBillDetailTableName(CType(ucmbBusiType.SelectedItem.DataValue, Integer)) & " As crBillDetailNew Left Join crPrepayCard On crPrepayCard.CardNo = crBillDetailNew.CardNo "
        ' The range runs from midnight to 23:59:59 of the import date, covering the whole day.
        strSQL = strSQL & " Where EndTime Between '" & Format(udtImportDate.DateTime, "yyyy-MM-dd") & "'  And '" & Format(udtImportDate.DateTime, "yyyy-MM-dd") & " 23:59:59' "
        strSQL = strSQL & " And crBillDetailNew.BusiNo = " & CInt(ucmbBusiType.SelectedItem.DataValue) & " "
        strSQL = strSQL & " Group By crPrepayCard.CardID "
        ds = GetDataSet(strSQL)
        ' A null or table-less result returns before the grid is cleared, so existing rows
        ' survive.
        If ds Is Nothing Then Exit Sub
        If ds.Tables.Count = 0 Then Exit Sub
        dc = ds.Tables(0).Columns

        With Me.vsEnd
            .Rows.Count = .Rows.Fixed

            For i = 0 To ds.Tables(0).Rows.Count - 1
                dr = ds.Tables(0).Rows(i)

                ' Rows are added one at a time and numbered as they go, so no separate renumbering
                ' pass is needed.
                .Rows.Count += 1
                nRow = .Rows.Count - 1
                .SetData(nRow, Enum_Col.EntryNo, nRow - .Rows.Fixed + 1)
                .SetData(nRow, Enum_Col.CardID, vDBNull(dr.Item("CardID"), dc("CardID").DataType))
                .SetData(nRow, Enum_Col.EndAmount, Format(vDBNull(dr.Item("PaidIn"), dc("PaidIn").DataType), "0.00"))
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Appends a blank row numbered one past the last. For example, with one fixed row and 3 data
    ''' rows, Rows.Count goes from 4 to 5 and the new EntryNo is 5 - 1 = 4.
    ''' </summary>
    Private Sub btnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRow.Click
        vsEnd.Rows.Count += 1
        vsEnd.SetData(vsEnd.Rows.Count - 1, Enum_Col.EntryNo, vsEnd.Rows.Count - vsEnd.Rows.Fixed)
    End Sub
    Private Sub btnInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertRow.Click
        With Me.vsEnd
            ' Acts only when the cursor is on a data row, not a header row.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub

            ' The new blank row goes above the current row, and every row below it shifts down,
            ' hence the renumbering.
            .Rows.Insert(.Row)
            FillvsEndEntryNo()
        End With
    End Sub
    Private Sub btnRemoveRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveRow.Click
        With Me.vsEnd
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub

            .Rows.Remove(.Row)
            FillvsEndEntryNo()
        End With
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Walks from the bottom up so removing a row does not shift the indices of rows still to be
    ''' checked.
    ''' </summary>
    Private Sub btnRemoveSelectedRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSelectedRows.Click
        Dim i As Integer

        With Me.vsEnd
            ' Redraw is off while rows are removed so the grid does not repaint after each
            ' removal.
            .Redraw = False
            For i = .Rows.Count - 1 To .Rows.Fixed Step -1
                If .GetCellCheck(i, Enum_Col.Choose) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
                    .RemoveItem(i)
                End If
            Next i

            FillvsEndEntryNo()
            .Redraw = True
        End With
    End Sub
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim i As Integer

        With Me.vsEnd
            For i = .Rows.Count - 1 To .Rows.Fixed Step -1
                .SetCellCheck(i, Enum_Col.Choose, C1.Win.C1FlexGrid.CheckEnum.Checked)
            Next i
        End With
    End Sub
    Private Sub btnUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectAll.Click
        Dim i As Integer

        With Me.vsEnd
            For i = .Rows.Count - 1 To .Rows.Fixed Step -1
                .SetCellCheck(i, Enum_Col.Choose, C1.Win.C1FlexGrid.CheckEnum.Unchecked)
            Next i
        End With
    End Sub
    ''' <summary>
    ''' After validation and confirmation, this either copies the previous day's balance in SQL or
    ''' sends each grid row to a stored procedure. In the grid path it writes each row's outcome to
    ''' Remark, saves the grid to a history file and logs a diary entry with the success count.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim strDiary As String
        Dim nImportImportType As Enum_ImportType
        Dim nBusiNo As Integer
        Dim strColName As String
        Dim strTotalKind As String
        Dim dtPeriod As Date
        Dim nRow As Integer
        Dim strPath As String
        Dim cmd As SqlCommand
        Dim nResult As Integer
        Dim strSQL As String
        Dim nTotalSucc As Integer

        '检查数据
        If ucmbBusiType.SelectedIndex < 0 Then
            Alert("请选择业务类别。")
            Exit Sub
        End If

        If uoptImportType.Value Is Nothing Then
            Alert("你没有选择需要导入的数据类型。")
            Exit Sub
        End If

        nImportImportType = CType(uoptImportType.Value, Integer)

        dtPeriod = CType(ReadSystemParam(Enum_SystemParam.CR_Period), Date)
        udtPeriod.DateTime = dtPeriod

        If dtPeriod.Date <> udtImportDate.DateTime.Date Then
            Alert("你选择导入的台帐日期只能等于当前台帐日期，当前余额数据不能导入。")
            Exit Sub
        End If

        strTotalKind = ""
        Select Case nImportImportType
            Case Enum_ImportType.itEndAmount
                strTotalKind = "余额"
            Case Enum_ImportType.itConsume
                strTotalKind = "消费金额"
            Case Enum_ImportType.itSupply
                strTotalKind = "充值金额"
        End Select

        If Not Confirm("你正在导入的是：" & Format(udtImportDate.DateTime, "yyyy年MM月dd日") & String.Format("的预付费卡的{0}数据，导入后将覆盖以前的数据，并且不可以恢复，是否继续？", strTotalKind), False) Then
            Exit Sub
        End If

        nBusiNo = CType(ucmbBusiType.SelectedItem.DataValue, Integer)

        '本日余额和前一日余额相等的事件
        If nImportImportType = Enum_ImportType.itEndAmount And chkIsSameAsLastDay.Checked Then
            ' EndAmount for day d becomes the previous day's EndAmount (BeginAmount on the 1st)
            ' plus day d's Supply, with nulls counted as 0. For example, on the 10th, EndAmount10
            ' = EndAmount9 + Supply10. Grid rows are ignored.
            strSQL = "Update crDailyExpenditure Set EndAmount" & udtImportDate.DateTime.Day & " = "
            If udtImportDate.DateTime.Day = 1 Then
                strSQL = strSQL & " IsNull(BeginAmount,0) "
            Else
                strSQL = strSQL & " IsNull(EndAmount" & udtImportDate.DateTime.Day - 1 & ",0)"
            End If
            strSQL = strSQL & " + IsNull(Supply" & udtImportDate.DateTime.Day & ",0)"
            strSQL = strSQL & " Where BusiNo = " & nBusiNo
            strSQL = strSQL & " And [Year] = " & udtImportDate.DateTime.Year
            strSQL = strSQL & " And [Month] = " & udtImportDate.DateTime.Month
            ' With this box ticked, only rows whose day balance is Null or -100 are filled.
            ' Otherwise every card row for the business and month is overwritten.
            If chkIsBlankSamesAsLastDay.Checked Then
                strSQL = strSQL & " And (EndAmount" & udtImportDate.DateTime.Day & " Is Null "
                strSQL = strSQL & " Or EndAmount" & udtImportDate.DateTime.Day & " = -100) "
            End If

            If Not ExecuteCommand(strSQL) Then
                lblProgress.Text = "空值余额导入不成功。"
            Else
                lblProgress.Text = "空值余额导入成功。"
            End If

            ' Returns without running the per-row import, so the grid, history file and diary are
            ' not touched.
            Exit Sub
        End If


        With Me.vsEnd
            For nRow = .Rows.Fixed To .Rows.Count - 1
                ' Repainting is suspended except on every tenth row, and the block at the end of
                ' the loop turns it back on there and on the last row. Progress therefore shows
                ' periodically without a repaint per row.
                If nRow Mod 10 <> 0 Then .Redraw = False

                lblProgress.Text = "正在导入第" & nRow - .Rows.Fixed + 1 & "行的数据。"
                lblProgress.Refresh()

                ' Rows without a card ID or an amount are skipped, and the reason is written to
                ' Remark.
                If IsEmptyStr(CStr(.GetData(nRow, Enum_Col.CardID))) Then
                    .SetData(nRow, Enum_Col.Remark, "卡号为空")
                ElseIf IsEmptyStr(CStr(.GetData(nRow, Enum_Col.EndAmount))) Then
                    .SetData(nRow, Enum_Col.Remark, "余额为空，输入0或者其他金额")
                Else
                    ' A fresh command is built for each row, so parameters never carry over
                    ' between rows.
                    cmd = New System.Data.SqlClient.SqlCommand

                    Select Case nImportImportType
                        Case Enum_ImportType.itConsume
                            cmd.CommandText = "spcr_ImportPrepayCardConsume"
                        Case Enum_ImportType.itEndAmount
                            cmd.CommandText = "spcr_ImportPrepayCardEndAmount"
                        Case Enum_ImportType.itSupply
                            cmd.CommandText = "spcr_ImportPrepayCardSupply"
                    End Select
                    cmd.CommandType = CommandType.StoredProcedure

                    ' This parameter receives the stored procedure's RETURN code, which is read
                    ' back after execution.
                    cmd.Parameters.AddWithValue("@ReturnValue", 0)
                    cmd.Parameters("@ReturnValue").Direction = ParameterDirection.ReturnValue

                    cmd.Parameters.AddWithValue("@CardID", CStr(.GetData(nRow, Enum_Col.CardID)))
                    cmd.Parameters.AddWithValue("@BusiNo", nBusiNo)
                    cmd.Parameters.AddWithValue("@Year", udtImportDate.DateTime.Year)
                    cmd.Parameters.AddWithValue("@Month", udtImportDate.DateTime.Month)
                    cmd.Parameters.AddWithValue("@Day", udtImportDate.DateTime.Day)

                    Select Case nImportImportType
                        Case Enum_ImportType.itConsume
                            strColName = "@Consume"
                        Case Enum_ImportType.itEndAmount
                            strColName = "@EndAmount"
                        Case Enum_ImportType.itSupply
                            strColName = "@Supply"
                    End Select
                    ' Decimal(7,2) holds at most 99999.99.
                    cmd.Parameters.Add(strColName, SqlDbType.Decimal)
                    cmd.Parameters(strColName).Precision = 7
                    cmd.Parameters(strColName).Scale = 2
                    ' Val reads the leading numeric part of the cell text. For example, "12.5"
                    ' gives 12.5, and text with no leading number gives 0.
                    cmd.Parameters(strColName).Value = Val(.GetData(nRow, Enum_Col.EndAmount))

                    If Not ExecuteCommand(cmd) Then
                        .SetData(nRow, Enum_Col.Remark, "不成功")
                    Else
                        ' The return code maps to a remark: 0 is success and is counted, 100 means
                        ' the card is not in this business's orders, 200 means the card is not in
                        ' the prepaid card data, and 300 is failure. Any other code leaves Remark
                        ' as it was.
                        nResult = CType(cmd.Parameters("@ReturnValue").Value, Integer)

                        If nResult = 0 Then
                            .SetData(nRow, Enum_Col.Remark, "成功")
                            nTotalSucc += 1
                        ElseIf nResult = 100 Then
                            .SetData(nRow, Enum_Col.Remark, "业务名称为：" & ucmbBusiType.SelectedItem.DisplayText & " 的订单中无此卡号")
                        ElseIf nResult = 200 Then
                            .SetData(nRow, Enum_Col.Remark, "预付卡资料库中无此卡号")
                        ElseIf nResult = 300 Then
                            .SetData(nRow, Enum_Col.Remark, "不成功")
                        End If
                    End If
                End If

                If nRow Mod 10 = 0 Or nRow >= .Rows.Count - 1 Then
                    .Redraw = True
                    Application.DoEvents()
                End If
            Next nRow

            ' CreateDirectory does nothing if the folder already exists.
            strPath = Application.StartupPath & "\ImportHistory"
            System.IO.Directory.CreateDirectory(strPath)
            ' The file name is the current time to the second plus the type suffix, such as
            ' yyyyMMddHHmmssEndAmount.txt, so separate imports get separate files.
            strPath = strPath & "\" & Format(Now, "yyyyMMddHHmmss")
            Select Case nImportImportType
                Case Enum_ImportType.itConsume
                    strPath = strPath & "Consume"
                Case Enum_ImportType.itEndAmount
                    strPath = strPath & "EndAmount"
                Case Enum_ImportType.itSupply
                    strPath = strPath & "Supply"
            End Select
            strPath = strPath & ".txt"
            ' The saved grid includes the Remark column, so the file records each row's outcome.
            .SaveGrid(strPath, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.None, System.Text.Encoding.UTF8)

            lblProgress.Text = "你总共导入成功" & nTotalSucc & "条记录。"

            strDiary = "业务类别为：" & ucmbBusiType.SelectedItem.DisplayText
            strDiary = strDiary & " 日期为：" & Format(udtImportDate.Value, "yyyy年MM月dd日")
            strDiary = strDiary & " 导入"
            Select Case nImportImportType
                Case Enum_ImportType.itEndAmount
                    strDiary = strDiary & "余额"
                Case Enum_ImportType.itConsume
                    strDiary = strDiary & "消费额"
                Case Enum_ImportType.itSupply
                    strDiary = strDiary & "充值金额"
            End Select
            strDiary = strDiary & "数据共" & nTotalSucc & "条。"
            ' The diary entry records the business type, the date, the type and only the number of
            ' successful rows.
            UserDiary.WriteDiary(UserDiary.Enum_SystemList.PrepayCard, "M_PrepayCardImportData", "导入预付费卡数据", strDiary)
        End With
    End Sub
    ''' <summary>
    ''' Ticking same-as-last-day also ticks the blank-only box, so the default is to fill only Null
    ''' or -100 balances. Unticking does not change it back.
    ''' </summary>
    Private Sub chkIsSameAsLastDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsSameAsLastDay.CheckedChanged
        If chkIsSameAsLastDay.Checked Then chkIsBlankSamesAsLastDay.Checked = True
    End Sub
    ''' <summary>
    ''' Fills the business types, shows the period, and allows sorting on every column. Import types
    ''' stay empty until a business type is chosen.
    ''' </summary>
    Private Sub frmImportPrepayCardEndAmount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsBusiness As New clsBusiType
        Dim iCol As Integer

        clsBusiness.Fillucmb(Me.ucmbBusiType, -1, False, 32, True, True)
        udtPeriod.DateTime = CType(ReadSystemParam(Enum_SystemParam.CR_Period), Date)
        For iCol = 0 To vsEnd.Cols.Count - 1
            vsEnd.Cols(iCol).AllowSorting = True
        Next iCol

        uoptImportType.Items.Clear()
    End Sub
    ''' <summary>
    ''' The menu items reuse the button handlers through PerformClick, so both paths run the same
    ''' code.
    ''' </summary>
    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuPaste.Click
        btnPaste.PerformClick()
    End Sub
    Private Sub mnuImport_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuImport.Click
        btnOpenFile.PerformClick()
    End Sub
    Private Sub mnuAddRow_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuAddRow.Click
        btnAddRow.PerformClick()
    End Sub
    Private Sub mnuInsertRow_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuInsertRow.Click
        btnInsertRow.PerformClick()
    End Sub
    Private Sub mnuRemoveRow_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuRemoveRow.Click
        btnRemoveRow.PerformClick()
    End Sub
    Private Sub mnuRemoveSelectedRows_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuRemoveSelectedRows.Click
        btnRemoveSelectedRows.PerformClick()
    End Sub
    Private Sub mnuSelectAllRows_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuSelectAllRows.Click
        btnSelectAll.PerformClick()
    End Sub
    Private Sub mnuUnSelectAllRows_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuUnSelectAllRows.Click
        btnUnSelectAll.PerformClick()
    End Sub
    ''' <summary>
    ''' Selects every data cell, and exits when there are no data rows or no data columns.
    ''' </summary>
    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuSelectAll.Click
        With Me.vsEnd
            If .Rows.Fixed = .Rows.Count Or .Cols.Fixed = .Cols.Count Then Exit Sub

            .Select(.Rows.Fixed, .Cols.Fixed, .Rows.Count - 1, .Cols.Count - 1)
        End With
    End Sub
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuCopy.Click
        CopyVSToClipBoard(Me.vsEnd)
    End Sub
    ''' <summary>
    ''' Rebuilds the import-type options from the business type's CanImport flags. If
    ''' FillOnlySelfValue fails, the previous options remain.
    ''' </summary>
    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        With Me.ucmbBusiType
            If .SelectedIndex < 0 Then Exit Sub

            Dim clsBusiness As New clsBusiType
            Dim mItems As Infragistics.Win.ValueListItemsCollection

            If Not clsBusiness.FillOnlySelfValue(CInt(.SelectedItem.DataValue)) Then Exit Sub
            mItems = Me.uoptImportType.Items
            mItems.Clear()
            With clsBusiness
                If .CanImportEndAmount Then
                    mItems.Add(Enum_ImportType.itEndAmount, "余额")
                End If

                If .CanImportSupply Then
                    mItems.Add(Enum_ImportType.itSupply, "充值金额")
                End If

                If .CanImportConsume Then
                    mItems.Add(Enum_ImportType.itConsume, "消费金额")
                End If
            End With
            mItems = Nothing
        End With
    End Sub
    ''' <summary>
    ''' Relabels the amount column in the last header row to match the chosen type. The
    ''' same-as-last-day boxes are enabled only for balance imports.
    ''' </summary>
    Private Sub uoptImportType_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uoptImportType.ValueChanged
        With Me.vsEnd
            Me.chkIsBlankSamesAsLastDay.Enabled = False
            Me.chkIsSameAsLastDay.Enabled = False

            Select Case CType(Me.uoptImportType.Value, Integer)
                Case CInt(Enum_ImportType.itEndAmount)
                    .SetData(.Rows.Fixed - 1, Enum_Col.EndAmount, "余额")
                    Me.chkIsBlankSamesAsLastDay.Enabled = True
                    Me.chkIsSameAsLastDay.Enabled = True
                Case CInt(Enum_ImportType.itConsume)
                    .SetData(.Rows.Fixed - 1, Enum_Col.EndAmount, "消费金额")
                Case CInt(Enum_ImportType.itSupply)
                    .SetData(.Rows.Fixed - 1, Enum_Col.EndAmount, "充值金额")
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Sorts by the chosen column using each column's sort settings. Index 0 does nothing and keeps
    ''' the current order.
    ''' </summary>
    Private Sub uoptSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uoptSort.ValueChanged
        Select Case Me.uoptSort.CheckedIndex
            Case 0
            Case 1
                Me.vsEnd.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, Enum_Col.CardID)
            Case 2
                Me.vsEnd.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, Enum_Col.EndAmount)
            Case 3
                Me.vsEnd.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, Enum_Col.Remark)
            Case 4
                Me.vsEnd.Sort(C1.Win.C1FlexGrid.SortFlags.UseColSort, Enum_Col.Choose)
        End Select
    End Sub
End Class
