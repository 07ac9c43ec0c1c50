' Loads per-card amounts for prepaid cards into a grid and writes them, one row at a time, into
' daily ledger figures through stored procedures. Rows can come from a tab-separated text file,
' from clipboard text written to a temporary file, from a grouped query over bill detail, or from
' typing. The paste, query, insert and remove paths keep the entry column numbered from 1 below
' the fixed header rows. The business type combo and the import-type option set are shared state:
' the business type decides which import types are offered, and the import type picks the
' procedure, the amount parameter and the day column. Import and clearing both stop unless the
' chosen date equals the current ledger period read from system parameters.
Imports ComFun.ModuleCommonFunction 'Alert
Imports ComFun.ModuleBillExpImp
Imports Maintain
Imports Maintain.clsBusiType
Imports ComFun.clsCommonFunc
Imports User.UserDiary.UserDiary
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid

Public Class frmImportPrepayCardEndAmount200

#Region "变量定义"

	''' <summary>
	''' Values are stored as option item keys in uoptImportType and read back with CInt. Each one
	''' selects a stored procedure, an amount parameter name and a crDailyExpenditure column prefix.
	''' </summary>
	Private Enum Enum_ImportType
		itEndAmount = 0
		itConsume = 1
		itSupply = 2
	End Enum

	''' <summary>
	''' Grid column order. Members count from zero, so EntryNo is column 0 and Choose is column 4,
	''' which is why the loaders set Cols.Count to 5. The EndAmount column holds whichever amount
	''' type is being imported.
	''' </summary>
	Private Enum Enum_Col
        EntryNo
		CardID
		EndAmount
		Remark
		Choose
	End Enum

#End Region

#Region "窗体函数"

	''' <summary>
	''' Rewrites each data row's entry number as its position below the fixed rows. For example,
	''' with one fixed row, grid row 1 gets 1 and row 3 gets 3. Call it after any change that shifts
	''' rows.
	''' </summary>
	Private Sub FillvsEndEntryNo()

		Dim iRow As Integer
		With vsEnd
			For iRow = .Rows.Fixed To .Rows.Count - 1
				.SetData(iRow, Enum_Col.EntryNo, iRow - .Rows.Fixed + 1)
			Next
		End With

	End Sub

	''' <summary>
	''' Cancelling the dialog returns before the grid is touched, so existing rows survive a
	''' cancelled open.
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
				strFileName = .FileName
			Else
				.Dispose()
				Exit Sub
			End If
			.Dispose()
		End With
		' Lets the form repaint after the dialog closes, before the load starts.
		Application.DoEvents()
		With vsEnd
			' Drops all data rows but keeps the fixed header rows.
			.Rows.Count = .Rows.Fixed
		End With
		vsEnd.LoadGrid(strFileName, FileFormatEnum.TextTab, FileFlags.None)
		' Entry numbers are not refilled here, unlike the paste path, so that column keeps
		' whatever the file supplied.
		vsEnd.Cols.Count = 5
	End Sub


	''' <summary>
	''' 从话费清单入库数据读取数据。
	''' </summary>
	Private Sub btnReadFromBillDetail_Click(sender As Object, e As EventArgs) Handles btnReadFromBillDetail.Click

		' Confirmation comes before the business type and import type checks, and only the consume
		' type is accepted afterwards.
		If Not ComFun.ModuleCommonFunction.Confirm("您正从数据库提取的是" & _
				Format(udtImportDate.DateTime, "yyyy年MM月dd日") & "的充值卡数据，是否确认？", True) Then
			Exit Sub
		End If

		If ucmbBusiType.SelectedIndex < 0 Then
			Alert("请选择业务类别。")
			Exit Sub
		End If

		If uoptImportType.Value Is Nothing Then
			Alert("您没有选择需要需要提取的数据类型,如余额、消费额、充值金额等。")
			Exit Sub
		End If

		Dim importType As Enum_ImportType = CInt(uoptImportType.Value)
		If (importType <> Enum_ImportType.itConsume) Then
			Alert("您只能提取每日的消费金额，请重新选择需要提取的数据类型。")
			Exit Sub
		End If

		' PaidIn is summed per card and divided by 100.0, so a stored total of 1234 becomes 12.34.
		' The bill detail table name comes from the business type helper.
		Dim strSql As String = "Select crPrepayCard.CardID , Sum(PaidIn) / 100.0 As PaidIn" & _
			" From " & clsBusiType.GetBillDetailTableName(clsBusiType.BusiTypeEnum.Prepay200) & " As crBillDetail200" & _
			" Left Join crPrepayCard On crPrepayCard.CardNo = crBillDetail200.CardNo "

		' The range runs from midnight to 23:59:59 of the import date, so the query covers that
		' one day.
		strSql &= " Where EndTime Between '" & Format(udtImportDate.DateTime, "yyyy-MM-dd") & "' " & _
		" And '" & Format(udtImportDate.DateTime, "yyyy-MM-dd") & " 23:59:59' "

		strSql = strSql & " And crBillDetail200.BusiNo = " & ucmbBusiType.SelectedItem.DataValue & " "
		strSql = strSql & " Group By crPrepayCard.CardID "

		' A null result or no tables leaves the grid unchanged. A table with no rows still clears
		' the grid below.
		Dim ds As DataSet = ComFun.ModuleCommonFunction.GetDataSet(strSql)
		If ds Is Nothing Then Exit Sub
		If ds.Tables.Count = 0 Then Exit Sub
		Dim dcs As DataColumnCollection = ds.Tables(0).Columns
		With vsEnd
			.Rows.Count = .Rows.Fixed
			For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
				Dim dr As DataRow = ds.Tables(0).Rows(i)
				.Rows.Count += 1
				Dim RowIndex As Integer = .Rows.Count - 1
				.SetData(RowIndex, Enum_Col.EntryNo, RowIndex - .Rows.Fixed + 1)
				' vDBNull converts a database null according to the column's type before the value
				' reaches the cell. The amount is stored as text with two decimals.
				.SetData(RowIndex, Enum_Col.CardID, ComFun.ModuleCommonFunction.vDBNull(dr("CardID"), dcs("CardID").DataType))
				.SetData(RowIndex, Enum_Col.EndAmount, Format(ComFun.ModuleCommonFunction.vDBNull(dr("PaidIn"), dcs("PaidIn").DataType), "0.00"))
			Next
		End With
	End Sub

	''' <summary>
	''' Shows the current ledger period without changing the import date.
	''' </summary>
	Private Sub btnGetPeriod_Click(sender As Object, e As EventArgs) Handles btnGetPeriod.Click
		udtPeriod.DateTime = ComFun.ModuleCommonFunction.ReadSystemParam(ComFun.Enum_SystemParam.CR_Period)
	End Sub

	''' <summary>
	''' Sets one day's column of crDailyExpenditure to Null for every row of the chosen business
	''' type in the import date's year and month.
	''' </summary>
	Private Sub btnEmptyData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmptyData.Click
		If ucmbBusiType.SelectedIndex < 0 Then
			Alert("请选择业务类别。")
			Exit Sub
		End If

		If uoptImportType.Value Is Nothing Then
			Alert("你没有选择需要需要清空的数据类型,如余额、消费额、充值金额等。")
			Exit Sub
		End If

		Dim importType As Enum_ImportType = CInt(uoptImportType.Value)
		Dim sImportType As String = ""
		Select Case importType
			Case Enum_ImportType.itEndAmount : sImportType = "余额"
			Case Enum_ImportType.itConsume : sImportType = "消费金额"
			Case Enum_ImportType.itSupply : sImportType = "充值金额"
		End Select
		' Refreshes the displayed period from system parameters, then refuses to clear unless the
		' import date is that same calendar day.
		Dim curPeriod As Date = CDate(ComFun.ModuleCommonFunction.ReadSystemParam(ComFun.Enum_SystemParam.CR_Period))
		udtPeriod.DateTime = curPeriod
		If curPeriod.Date <> udtImportDate.DateTime.Date Then
			Alert("你选择清空" & sImportType & "的台帐日期只能等于当前台帐日期。")
			Exit Sub
		End If

		If Not Confirm("你正在清空的是：" & Format(udtImportDate.DateTime, "yyyy年MM月dd日") & _
			String.Format("的预付费卡的{0}数据，清空后将删除以前的数据，并且不可以恢复，是否继续？", sImportType), False) Then
			Exit Sub
		End If

		Dim BusiNo As Integer = CInt(ucmbBusiType.SelectedItem.DataValue)
		Dim SqlSentence As String = "Update crDailyExpenditure Set "

		' The column name is the type prefix plus the day number. For example, the consume type on
		' the 7th gives Consume7.
		If importType = Enum_ImportType.itConsume Then
			SqlSentence = SqlSentence & "Consume" & udtImportDate.DateTime.Day
		ElseIf importType = Enum_ImportType.itEndAmount Then
			SqlSentence = SqlSentence & "EndAmount" & udtImportDate.DateTime.Day
		ElseIf importType = Enum_ImportType.itSupply Then
			SqlSentence = SqlSentence & "Supply" & udtImportDate.DateTime.Day
		End If
		SqlSentence = SqlSentence & " = Null "

		SqlSentence = SqlSentence & " Where BusiNo = " & BusiNo & _
			" And [Year] = " & udtImportDate.DateTime.Year & _
			" And [Month] = " & udtImportDate.DateTime.Month

		' The outcome is reported only through the progress label.
		If ComFun.ModuleCommonFunction.ExecuteCommand(SqlSentence) Then
			lblProgress.Text = Format(udtImportDate.DateTime, "yyyy年MM月dd日的") & sImportType & "已经清空。"
		Else
			lblProgress.Text = Format(udtImportDate.DateTime, "yyyy年MM月dd日的") & sImportType & "清空操作不成功。"
		End If

	End Sub

	Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
		Call DoOpenDataFile()
	End Sub

	Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click

		Dim iData As IDataObject = Clipboard.GetDataObject()

		Dim str As String = ""
		If iData.GetDataPresent(DataFormats.Text) Then
			str = CStr(iData.GetData(DataFormats.Text))
		End If
		' Does nothing when the clipboard holds no text.
		If ComFun.ModuleCommonFunction.IsEmptyStr(str) Then
			Exit Sub
		End If
		' Clipboard text is written as UTF-8 with a byte order mark to ClipTemp.txt in the startup
		' folder. It is then loaded through the same tab-separated loader as files, so cells map
		' to grid columns by position.
		Dim tempFile As String = Application.StartupPath & "\ClipTemp.txt"
		If File.Exists(tempFile) Then
			File.Delete(tempFile)
		End If
		Dim fs As FileStream = File.Create(tempFile)
		Dim bytes As Byte() = New UTF8Encoding(True).GetBytes(str)
		fs.Write(bytes, 0, bytes.Length)
		fs.Close()
		vsEnd.LoadGrid(tempFile, FileFormatEnum.TextTab, FileFlags.None)
		vsEnd.Cols.Count = 5
		FillvsEndEntryNo()
	End Sub

	''' <summary>
	''' Appends an empty row numbered by the count of data rows. For example, growing from 4 to 5
	''' rows with one fixed row numbers the new row 4.
	''' </summary>
	Private Sub btnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRow.Click
		With vsEnd
			.Rows.Count += 1
			.SetData(.Rows.Count - 1, Enum_Col.EntryNo, .Rows.Count - .Rows.Fixed)
		End With
	End Sub

	Private Sub btnInsertRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertRow.Click
		With vsEnd
			' Needs the cursor on a data row; on a header row or outside the grid nothing happens.
			If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then
				Exit Sub
			End If
			' Inserts an empty row at the cursor position and then renumbers every row.
			.Rows.Insert(.Row)
			FillvsEndEntryNo()
		End With
	End Sub

	Private Sub btnRemoveRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveRow.Click
		With vsEnd
			If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then
				Exit Sub
			End If
			' Removes the cursor row and renumbers so the entry column has no gaps.
			.Rows.Remove(.Row)
			FillvsEndEntryNo()
		End With
	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		Me.Close()
	End Sub

	Private Sub btnRemoveSelectedRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSelectedRows.Click
		With vsEnd
			Dim row As Integer
			.Redraw = False
			' Walks from the last row upward so that removing a checked row does not shift the
			' rows still to be visited. Redraw stays off while rows go, and renumbering runs once
			' at the end.
			For row = .Rows.Count - 1 To .Rows.Fixed Step -1
				If .GetCellCheck(row, Enum_Col.Choose) = C1.Win.C1FlexGrid.CheckEnum.Checked Then
					.RemoveItem(row)
				End If
			Next
			FillvsEndEntryNo()
			.Redraw = True
		End With
	End Sub

	Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
		With vsEnd
			Dim row As Integer
			' Checks the Choose cell of every data row so the remove-selected action can act on
			' all of them.
			For row = .Rows.Count - 1 To .Rows.Fixed Step -1
				.SetCellCheck(row, Enum_Col.Choose, C1.Win.C1FlexGrid.CheckEnum.Checked)
			Next
		End With
	End Sub

	Private Sub btnUnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnSelectAll.Click
		With vsEnd
			Dim row As Integer
			For row = .Rows.Count - 1 To .Rows.Fixed Step -1
				.SetCellCheck(row, Enum_Col.Choose, C1.Win.C1FlexGrid.CheckEnum.Unchecked)
			Next
		End With
	End Sub

	''' <summary>
	''' Writes the grid's amounts for the chosen day, or fills end amounts from the previous day.
	''' This runs only after the business type, import type and ledger period checks and a
	''' confirmation.
	''' </summary>
	Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
		If ucmbBusiType.SelectedIndex < 0 Then
			Alert("请选择业务类别。")
			Exit Sub
		End If
		If uoptImportType.Value Is Nothing Then
			Alert("你没有选择需要导入的数据类型。")
			Exit Sub
		End If
		Dim importType As Enum_ImportType = CInt(uoptImportType.Value)
		Dim curPeriod As Date = CDate(ComFun.ModuleCommonFunction.ReadSystemParam(ComFun.Enum_SystemParam.CR_Period))
		udtPeriod.DateTime = curPeriod
		If curPeriod.Date <> udtImportDate.DateTime.Date Then
			Alert("你选择导入的台帐日期只能等于当前台帐日期，当前余额数据不能导入。")
			Exit Sub
		End If

		Dim str As String = ""
		Select Case importType
			Case Enum_ImportType.itEndAmount : str = "余额"
			Case Enum_ImportType.itConsume : str = "消费金额"
			Case Enum_ImportType.itSupply : str = "充值金额"
		End Select

		If Not ComFun.ModuleCommonFunction.Confirm("你正在导入的是：" & _
			Format(udtImportDate.DateTime, "yyyy年MM月dd日") & String.Format("的预付费卡的{0}数据，导入后将覆盖以前的数据，并且不可以恢复，是否继续？", str), False) Then
			Exit Sub
		End If

		Dim BusiNo As Integer = CInt(ucmbBusiType.SelectedItem.DataValue)

		' With the end-amount type and the same-as-last-day box checked, no grid row is used. One
		' update sets the day's EndAmount to the previous day's EndAmount (BeginAmount on the 1st)
		' plus that day's Supply, with nulls counted as 0. For example, the 5th gives EndAmount5 =
		' EndAmount4 + Supply5.
		If importType = Enum_ImportType.itEndAmount And chkIsSameAsLastDay.Checked Then
			Dim SqlSentence As String = "Update crDailyExpenditure Set EndAmount" & udtImportDate.DateTime.Day & " = "

			If udtImportDate.DateTime.Day = 1 Then
				SqlSentence = SqlSentence & " IsNull(BeginAmount,0) "
			Else
				SqlSentence = SqlSentence & " IsNull(EndAmount" & udtImportDate.DateTime.Day - 1 & ",0)"
			End If
			SqlSentence = SqlSentence & " + IsNull(Supply" & udtImportDate.DateTime.Day & ",0)"

			SqlSentence = SqlSentence & " Where BusiNo = " & BusiNo & _
			" And [Year] = " & udtImportDate.DateTime.Year & _
			" And [Month] = " & udtImportDate.DateTime.Month

			' With the blank box checked, only rows whose day value is null or -100 are
			' overwritten. Otherwise every row for the business type and month is rewritten.
			If chkIsBlankSamesAsLastDay.Checked Then
				SqlSentence = SqlSentence & " And (EndAmount" & udtImportDate.DateTime.Day & " Is Null "
				SqlSentence = SqlSentence & " Or EndAmount" & udtImportDate.DateTime.Day & " = -100) "
			End If

			If ComFun.ModuleCommonFunction.ExecuteCommand(SqlSentence) = False Then
				lblProgress.Text = "空值余额导入不成功。"
			Else
				lblProgress.Text = "空值余额导入成功。"
			End If
			' Returns before the grid loop, the history file and the diary entry.
			Exit Sub
		End If

		Dim successRows As Integer
		With vsEnd
			Dim row As Integer
			For row = .Rows.Fixed To .Rows.Count - 1
				' Redraw goes off on rows not divisible by 10 and back on at each tenth row or the
				' last row. The grid therefore repaints roughly every ten rows, while the label
				' refreshes on every row.
				If row Mod 10 <> 0 Then .Redraw = False
				lblProgress.Text = "正在导入第" & row - .Rows.Fixed + 1 & "行的数据。"
				lblProgress.Refresh()
				' Rows with an empty card ID or amount get a remark and skip the database call.
				' They are not counted as successes.
				If IsEmptyStr(.GetData(row, Enum_Col.CardID)) Then
					.SetData(row, Enum_Col.Remark, "卡号为空")
					GoTo NextLine
				End If
				If IsEmptyStr(.GetData(row, Enum_Col.EndAmount)) Then
					.SetData(row, Enum_Col.Remark, "余额为空，输入0或者其他金额")
					GoTo NextLine
				End If
				' A new command is built for each row, and the procedure name follows the import
				' type.
				Dim cmd As New SqlCommand
				Select Case importType
					Case Enum_ImportType.itConsume : cmd.CommandText = "spcr_ImportPrepayCardConsume"
					Case Enum_ImportType.itEndAmount : cmd.CommandText = "spcr_ImportPrepayCardEndAmount"
					Case Enum_ImportType.itSupply : cmd.CommandText = "spcr_ImportPrepayCardSupply"
				End Select
				cmd.CommandType = CommandType.StoredProcedure

				' The return-value parameter carries the procedure's status code, which is read
				' after execution.
				cmd.Parameters.AddWithValue("@ReturnValue", 0)
				cmd.Parameters("@ReturnValue").Direction = ParameterDirection.ReturnValue

				cmd.Parameters.AddWithValue("@CardID", CStr(.GetData(row, Enum_Col.CardID)))
				cmd.Parameters.AddWithValue("@BusiNo", BusiNo)
				cmd.Parameters.AddWithValue("@Year", udtImportDate.DateTime.Year)
				cmd.Parameters.AddWithValue("@Month", udtImportDate.DateTime.Month)
				cmd.Parameters.AddWithValue("@Day", udtImportDate.DateTime.Day)

				Dim iAmountName As String
				Select Case importType
					Case Enum_ImportType.itConsume : iAmountName = "@Consume"
					Case Enum_ImportType.itEndAmount : iAmountName = "@EndAmount"
					Case Enum_ImportType.itSupply : iAmountName = "@Supply"
				End Select
				' The amount is sent as a decimal with precision 7 and scale 2. Val reads leading
				' numeric text, so "12.5" gives 12.5 and text starting with a letter gives 0.
				cmd.Parameters.Add(iAmountName, SqlDbType.Decimal)
				cmd.Parameters(iAmountName).Precision = 7
				cmd.Parameters(iAmountName).Scale = 2
				cmd.Parameters(iAmountName).Value = Val(.GetData(row, Enum_Col.EndAmount))
				' A failed execution marks the row. On success, the status code picks the remark.
				If ComFun.ModuleCommonFunction.ExecuteCommand(cmd) = False Then
					.SetData(row, Enum_Col.Remark, "不成功")
				Else
					'显示返回值
					Dim retValue As Integer = cmd.Parameters("@ReturnValue").Value
					' Only code 0 adds to successRows. Codes 100, 200 and 300 get their own
					' remarks, and any other code leaves the remark as it was.
					If retValue = 0 Then
						.SetData(row, Enum_Col.Remark, "成功")
						successRows += 1
					ElseIf retValue = 100 Then
						.SetData(row, Enum_Col.Remark, "业务名称为：" & ucmbBusiType.SelectedItem.DisplayText & " 的订单中无此卡号")
					ElseIf retValue = 200 Then
						.SetData(row, Enum_Col.Remark, "预付卡资料库中无此卡号")
					ElseIf retValue = 300 Then
						.SetData(row, Enum_Col.Remark, "不成功")
					End If
				End If

				If row Mod 10 = 0 Or row >= .Rows.Count - 1 Then
					.Redraw = True
					Application.DoEvents()
				End If

' Skipped rows jump here and bypass the periodic repaint, which is why redraw is forced back on
' after the loop.
NextLine:
			Next
			.Redraw = True

			' After each grid import, the whole grid, remarks included, is saved as UTF-8 tab text
			' in ImportHistory under the startup folder. The file is named with a yyyyMMddHHmmss
			' stamp followed by the import type name. CreateDirectory does nothing when the folder
			' already exists.
			Dim newFileName As String
			newFileName = Application.StartupPath & "\ImportHistory"
			Directory.CreateDirectory(newFileName)
			newFileName &= "\" & Format(Now, "yyyyMMddHHmmss")

			Select Case importType
				Case Enum_ImportType.itConsume : newFileName &= "Consume"
				Case Enum_ImportType.itEndAmount : newFileName &= "EndAmount"
				Case Enum_ImportType.itSupply : newFileName &= "Supply"
			End Select
			newFileName &= ".txt"
			.SaveGrid(newFileName, FileFormatEnum.TextTab, FileFlags.None, Encoding.UTF8)
		End With

		' The reported and logged count covers only rows whose procedure returned 0.
		lblProgress.Text = "你总共导入成功" & successRows & "条记录。"

		Dim logThis As String = "业务类别为：" & ucmbBusiType.SelectedItem.DisplayText

		logThis &= " 日期为：" & Format(udtImportDate.Value, "yyyy年MM月dd日")
		logThis &= " 导入"
		Select Case importType
			Case Enum_ImportType.itEndAmount : logThis &= "余额"
			Case Enum_ImportType.itConsume : logThis &= "消费额"
			Case Enum_ImportType.itSupply : logThis &= "充值金额"
		End Select
		logThis &= "数据共" & successRows & "条。"

		' Records the business type, date, import type and success count in the user diary.
		User.UserDiary.UserDiary.WriteDiary(Enum_SystemList.PrepayCard, "M_PrepayCardImportData200", "导入预付费卡数据", logThis)
	End Sub

	''' <summary>
	''' Checking same-as-last-day also checks the blank-only box, so the fill starts out overwriting
	''' only blank days. The blank box can still be unchecked afterwards.
	''' </summary>
	Private Sub chkIsSameAsLastDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsSameAsLastDay.CheckedChanged
		If chkIsSameAsLastDay.Checked Then chkIsBlankSamesAsLastDay.Checked = True
	End Sub

	Private Sub frmImportPrepayCardEndAmount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' The import type list starts empty and is filled when a business type is selected.
		uoptImportType.Items.Clear()

		Dim busi As New clsBusiType
		busi.Fillucmb(ucmbBusiType, BusiTypeEnum.Prepay200, False, -1, True, True)
		' The combo is filled for the Prepay200 type and then disabled, so the user cannot switch
		' business types here.
		ucmbBusiType.Enabled = False

		udtPeriod.DateTime = ReadSystemParam(ComFun.Enum_SystemParam.CR_Period)

		Dim iCol As Integer
		' Enables sorting on every column; uoptSort relies on each column's own sort setting.
		For iCol = 0 To vsEnd.Cols.Count - 1
			vsEnd.Cols(iCol).AllowSorting = True
		Next
	End Sub

	Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuPaste.Click
		' Menu items reuse the button handlers through PerformClick, so both routes run the same
		' code.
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

	Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuSelectAll.Click
		With vsEnd
			' Selects every data cell; nothing happens when the grid has no data rows or no data
			' columns.
			If .Rows.Fixed = .Rows.Count Or .Cols.Fixed = .Cols.Count Then Exit Sub
			.Select(.Rows.Fixed, .Cols.Fixed, .Rows.Count - 1, .Cols.Count - 1)
		End With
	End Sub

	Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As C1.Win.C1Command.ClickEventArgs) Handles mnuCopy.Click
		ComFun.ModuleCommonFunction.CopyVSToClipBoard(vsEnd)
	End Sub

	''' <summary>
	''' Reloads the selected business type's own settings and offers only the import types it
	''' allows. If that load fails, the previous options stay.
	''' </summary>
	Private Sub ucmbBusiType_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
		With ucmbBusiType
			If .SelectedIndex < 0 Then Exit Sub

			Dim busi As New clsBusiType
			If Not busi.FillOnlySelfValue(CInt(.SelectedItem.DataValue)) Then Exit Sub
			With uoptImportType.Items
				.Clear()
				If busi.CanImportEndAmount Then
					.Add(Enum_ImportType.itEndAmount, "余额")
				End If
				If busi.CanImportSupply Then
					.Add(Enum_ImportType.itSupply, "充值金额")
				End If
				If busi.CanImportConsume Then
					.Add(Enum_ImportType.itConsume, "消费余额")
				End If
			End With
		End With
	End Sub


	Private Sub uoptImportType_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uoptImportType.ValueChanged
		' The local variable refers to the same grid object as the form field.
		Dim vsEnd As ReportSetup.PSFlexGrid
		vsEnd = Me.vsEnd

		' Both same-as-last-day boxes are disabled first and re-enabled only for end amounts,
		' since the previous-day fill exists only for that type.
		chkIsBlankSamesAsLastDay.Enabled = False
		chkIsSameAsLastDay.Enabled = False

		Select Case CInt(uoptImportType.Value)
			Case Enum_ImportType.itEndAmount
				' Renames the amount column header in the last fixed row after the chosen type.
				vsEnd.SetData(vsEnd.Rows.Fixed - 1, Enum_Col.EndAmount, "余额")
				chkIsBlankSamesAsLastDay.Enabled = True
				chkIsSameAsLastDay.Enabled = True
			Case Enum_ImportType.itConsume
				vsEnd.SetData(vsEnd.Rows.Fixed - 1, Enum_Col.EndAmount, "消费金额")
			Case Enum_ImportType.itSupply
				vsEnd.SetData(vsEnd.Rows.Fixed - 1, Enum_Col.EndAmount, "充值金额")
		End Select

	End Sub

	Private Sub uoptSort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uoptSort.ValueChanged
		' Index 0 keeps the current order. Indexes 1 to 4 sort by card ID, amount, remark or check
		' column, using each column's sort setting.
		Select Case uoptSort.CheckedIndex
			Case 0
				Exit Sub
			Case 1
				'卡号
				vsEnd.Sort(SortFlags.UseColSort, Enum_Col.CardID)
			Case 2
				'余额
				vsEnd.Sort(SortFlags.UseColSort, Enum_Col.EndAmount)
			Case 3
				'说明
				vsEnd.Sort(SortFlags.UseColSort, Enum_Col.Remark)
			Case 4
				'选择
				vsEnd.Sort(SortFlags.UseColSort, Enum_Col.Choose)
		End Select
	End Sub

#End Region


End Class
