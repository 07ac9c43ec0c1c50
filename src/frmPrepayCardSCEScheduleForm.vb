Imports ComFun
Imports User.UserDiary.UserDiary
Imports Maintain
Imports User
Imports ReportSetup

Public Class frmPrepayCardSCEScheduleForm
	Implements PSNote.IPSRecordListForm

	''' <summary>
	''' Values are zero-based grid column positions. Only OrderID (0) is read here: the Specified
	''' branch of GetNoFromMainList matches the requested ID against column 0.
	''' </summary>
	Private Enum Enum_StatusCol
		OrderID = 0
		OrderDate = 1
		OrderStatus = 2
		CustomerID = 3
		CustomerName = 4
		TelSalesName = 5
		DocSalesName = 6
		SalesName = 7
		TelCodes = 8
	End Enum


	Public Event GetFindRecNoList As GetFindStringEventHandler Implements PSNote.IPSRecordListForm.GetFindRecNoList

	Public Event GetTypeFilterString As GetFilterStringEventHandler Implements PSNote.IPSRecordListForm.GetTypeFilterString

	Public Event RecordDoAction As NoteActionEventHandler Implements PSNote.IPSRecordListForm.RecordDoAction

	Public Event RecordTypeDoAction As NoteActionEventHandler Implements PSNote.IPSRecordListForm.RecordTypeDoAction

	Private mCaptionString As String

	Public Property CaptionString As String Implements PSNote.IPSRecordListForm.CaptionString
		Get
			Return mCaptionString
		End Get
		Set
			mCaptionString = Value
		End Set
	End Property

	Private mColumns As clsColumns

	Public Overloads Property Columns As clsColumns Implements PSNote.IPSRecordListForm.Columns
		Get
			Return mColumns
		End Get
		Set
			mColumns = Value
		End Set
	End Property

	''' <summary>
	''' Disp exposes this same object through the report-criteria interface. The form reads the
	''' schedule-specific members (BeginDay, EndDay, ScheduleDate, BusiNo, CardID, SalesName)
	''' through this typed field. The control handlers write those members back here.
	''' </summary>
	Dim mDisp As clsPrepayCardSCESchedule

	Public Property Disp As PSNote.IPSReportCriteria Implements PSNote.IPSRecordListForm.Disp
		Get
			Return mDisp
		End Get
		Set
			mDisp = Value
		End Set
	End Property

    Private mIsSplitPage As Boolean

    Public Property IsSplitPage As Boolean Implements PSNote.IPSRecordListForm.IsSplitPage
        Get
            Return mIsSplitPage
        End Get
        Set
            mIsSplitPage = Value
        End Set
    End Property

	Public Sub DisposeForm() Implements PSNote.IPSRecordListForm.DisposeForm
		Dispose()
	End Sub

	''' <summary>
	''' Moves the grid's current row for a navigation button and returns that row's record number
	''' (its UserData) in lNo. lNo = 0 means nothing moved. For example, with 2 fixed rows and Row =
	''' 2, First returns 0 because the first data row is already current. With Row = Rows.Count - 1,
	''' Next returns 0.
	''' </summary>
	Public Sub GetNoFromMainList(ByVal MoveButton As Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements PSNote.IPSRecordListForm.GetNoFromMainList
		Dim i As Integer
		Try
			Select Case MoveButton
				Case Enum_MoveButton.First
					If vslst.Row = vslst.Rows.Fixed Then
						lNo = 0
					Else
						vslst.Row = vslst.Rows.Fixed
						lNo = vslst.Rows(vslst.Row).UserData
					End If
				Case Enum_MoveButton.Previous
					If vslst.Row > vslst.Rows.Fixed Then
						vslst.Row -= 1
						lNo = vslst.Rows(vslst.Row).UserData
					Else
						lNo = 0
					End If
				Case Enum_MoveButton.Next
					If vslst.Row < vslst.Rows.Count - 1 Then
						vslst.Row += 1
						lNo = vslst.Rows(vslst.Row).UserData
					Else
						lNo = 0
					End If
				Case Enum_MoveButton.Last
					If vslst.Row = vslst.Rows.Count - 1 Then
						lNo = 0
					Else
						vslst.Row = vslst.Rows.Count - 1
						lNo = vslst.Rows(vslst.Row).UserData
					End If
				' Compares column 0 with strID case-insensitively, starting from grid row 1. If no
				' row matches, lNo and the current row are left unchanged.
				Case Enum_MoveButton.Specified
					For i = 1 To vslst.Rows.Count - 1
						If StrComp(vslst(i, Enum_StatusCol.OrderID), strID, vbTextCompare) = 0 Then
							vslst.Row = i
							lNo = vslst.Rows(vslst.Row).UserData
							Exit For
						End If
					Next

				Case Else
					lNo = 0
			End Select
			' After any move, a row whose Visible is False is brought to the top of the grid with
			' TopRow.
			If vslst.Rows(vslst.Row).Visible = False Then
				vslst.TopRow = vslst.Row
			End If
		Catch ex As Exception
			AlertError(ex)
		End Try
	End Sub

	''' <summary>
	''' When True, double-clicking a row confirms it as the lookup result (CN_OK) instead of opening
	''' it for modification.
	''' </summary>
	Private mLookup As Boolean

	Public Property Lookup As Boolean Implements PSNote.IPSRecordListForm.Lookup
		Get
			Return mLookup
		End Get
		Set
			mLookup = Value
		End Set
	End Property

	Private mLookupID As String

	Public Property LookupID As String Implements PSNote.IPSRecordListForm.LookupID
		Get
			Return mLookupID
		End Get
		Set
			mLookupID = Value
		End Set
	End Property

	Private mLookupNo As Integer

	Public Property LookupNo As Integer Implements PSNote.IPSRecordListForm.LookupNo
		Get
			Return mLookupNo
		End Get
		Set
			mLookupNo = Value
		End Set
	End Property

	Public Property MdiParentForm As System.Windows.Forms.Form Implements PSNote.IPSRecordListForm.MdiParentForm
		Get
			Return Me.MdiParent
		End Get
		Set
			Me.MdiParent = Value
		End Set
	End Property

	''' <summary>
	''' Shows an edited or new record. If the current row already holds c.RecNo, that row is
	''' overwritten. Otherwise a row is appended, tagged with c.RecNo and made current. An
	''' out-of-range current row is first set to the last fixed row so that the comparison falls
	''' through to appending.
	''' </summary>
	Public Sub RefreshList(ByVal c As PSNote.IPSNote, ByVal Columns As clsColumns) Implements PSNote.IPSRecordListForm.RefreshList
		Dim i As Integer
		If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then
			vslst.Row = vslst.Rows.Fixed - 1
		End If
		If Not c.RecNo.Equals(vslst.Rows(vslst.Row).UserData) Then
			vslst.Rows.Count += 1
			vslst.Row = vslst.Rows.Count - 1
			vslst.Rows(vslst.Row).UserData = c.RecNo
			If vslst.Rows(vslst.Row).Visible = False Then
				vslst.TopRow = vslst.Row
			End If
		End If
		' Column entries are 1-based and grid columns 0-based. Grid column i gets the property
		' named by entry i + 1; for example, with 3 columns, grid columns 0..2 come from entries
		' 1..3.
		For i = 0 To Columns.Count - 1
			vslst(vslst.Row, i) = c.Properties.Item(Columns.ItemByEntry(i + 1).ColName).PropertyValue
		Next
	End Sub

	Private mSelectString As String

	Public Property SelectString As String Implements PSNote.IPSRecordListForm.SelectString
		Get
			Return mSelectString
		End Get
		Set
			mSelectString = Value
		End Set
	End Property

	Public Sub ShowAsMDIChild() Implements PSNote.IPSRecordListForm.ShowAsMDIChild
		Me.Show()
	End Sub

	Public Sub ShowDlg() Implements PSNote.IPSRecordListForm.ShowDlg
		Me.ShowDialog()
	End Sub

	Private mShowTypeList As Boolean

	Public Property ShowTypeList As Boolean Implements PSNote.IPSRecordListForm.ShowTypeList
		Get
			Return mShowTypeList
		End Get
		Set
			mShowTypeList = Value
		End Set
	End Property

	Private mFilterString As String

	Public Property FilterString As String Implements PSNote.IPSRecordListForm.FilterString
		Get
			Return mFilterString
		End Get
		Set
			mFilterString = Value
		End Set
	End Property

	Private mSortString As String

	Public Property SortString As String Implements PSNote.IPSRecordListForm.SortString
		Get
			Return mSortString
		End Get
		Set
			mSortString = Value
		End Set
	End Property

	Private mTitle As String

	Public Property Title As String Implements PSNote.IPSRecordListForm.Title
		Get
			Return mTitle
		End Get
		Set
			mTitle = Value
		End Set
	End Property

	Private mTypeNoFieldName As String

	Public Property TypeNoFieldName As String Implements PSNote.IPSRecordListForm.TypeNoFieldName
		Get
			Return mTypeNoFieldName
		End Get
		Set
			mTypeNoFieldName = Value
		End Set
	End Property

	Private mTypeSelectString As String

	Public Property TypeSelectString As String Implements PSNote.IPSRecordListForm.TypeSelectString
		Get
			Return mTypeSelectString
		End Get
		Set
			mTypeSelectString = Value
		End Set
	End Property

	''' <summary>
	''' This form has no type tree, so callers always get Nothing here.
	''' </summary>
	Public ReadOnly Property TypeControl As Infragistics.Win.UltraWinTree.UltraTree Implements PSNote.IPSRecordListForm.TypeControl
		Get
			Return Nothing
		End Get
	End Property

	Public ReadOnly Property ListControl As C1.Win.C1FlexGrid.C1FlexGrid Implements PSNote.IPSRecordListForm.ListControl
		Get
			Return vslst
		End Get
	End Property

	''' <summary>
	''' Created in InitialReport and released in the Closing handler. Its ApplyFilter, ApplySort,
	''' ApplyFind, ApplyFormat, SaveCurrentFormat and TranslateSymbol events are handled below.
	''' </summary>
	Private WithEvents ReportFormat As clsReportFormat

	''' <summary>
	''' True only while Load runs. It makes SetupFlex do its one-time initialisation and makes the
	''' control ValueChanged handlers ignore changes while the controls are being filled from mDisp.
	''' </summary>
	Private bFormLoading As Boolean

	''' <summary>
	''' Central dispatcher for toolbar and menu keys; the key strings are the CN_ constants. Modify,
	''' Delete and View act only when the current row is a data row. They pass its UserData record
	''' number to the owner through RecordDoAction.
	''' </summary>
	Private Sub DoAction(ByVal strAction As String)
		Select Case strAction
			Case CN_Print
				WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "打印")

				DoPrint()
			Case CN_Preview
				WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "打印")

				DoPrintPreview()
			Case CN_AddNew
				RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.AddNew, 0))
			Case CN_Modify

				If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
				RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.Modify, vslst.Rows(vslst.Row).UserData))
			Case CN_Delete

				' The confirmation comes before the row check, so the user can be asked even when
				' no data row is current. In that case nothing is raised.
				If Not Confirm("是否删除指定的记录？") Then Exit Sub
				If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
				RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.Delete, vslst.Rows(vslst.Row).UserData))
			Case CN_CopyVS

				WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "复制")

				Call CopyVSToClipBoard(vslst)
			Case CN_SelectAll
				vslst.Select(0, 0, vslst.Rows.Count - 1, vslst.Cols.Count - 1)
			Case CN_ExportData

				If ExportVSToFile(vslst) Then
					WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "把列表数据另存为文件", "成功")
				End If
			Case CN_PageSetup
				If ReportFormat.DoPageSetup Then
					ReportFormat.SetupFlex(vslst)
				End If
			Case CN_View
				If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
				RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.View, vslst.Rows(vslst.Row).UserData))
			Case CN_Find
				DoFind()
			Case CN_Refresh
				FillList()

			' Lookup result: a selected data row gives its record number and column 0 text. OK
			' with no data row gives LookupNo = -1, while Close below gives 0. This lets a caller
			' tell the two apart.
			Case CN_OK
				If vslst.Row >= vslst.Rows.Fixed And vslst.Row <= vslst.Rows.Count - 1 Then
					Me.LookupNo = vslst.Rows(vslst.Row).UserData
					Me.LookupID = vslst(vslst.Row, 0)
				Else
					Me.LookupID = ""
					Me.LookupNo = -1
				End If
				Me.Close()
			Case CN_AutoSizeColWidth
				ReportFormat.AutoSizeColWidth(vslst)
			' Discards the current grid format and rebuilds columns from Columns. It then clears
			' data rows and lays the grid out again; SetupFlex skips its load-time block here.
			' Finally it reloads the data.
			Case CN_ResetFormat
				ReportFormat.Report.PageSetup.FlexFormat = New clsFlexFormat
				ReportFormat.InitialColumns(Columns, False, False)
				vslst.Rows.Count = vslst.Rows.Fixed
				SetupFlex()
				FillList()
			Case CN_Close
				Me.LookupNo = 0
				Me.LookupID = ""
				Me.Close()
		End Select
	End Sub

	''' <summary>
	''' Searches one column at a time, top to bottom and left to right. The search resumes after the
	''' last hit held in LastFindRow and LastFindCol, or starts at the first data cell when
	''' searching from the start. It stops at the first match, selects that cell and reports its
	''' position in the status bar.
	''' </summary>
	Private Sub DoFind()
		Dim rs As Integer
		Dim i As Integer

		If ReportFormat Is Nothing Then Exit Sub

		Dim findstr As clsFindString = ReportFormat.FindString()
		If findstr Is Nothing Then Exit Sub

		If IsEmptyStr(findstr.FindString) Then
			ModuleMDIForm.SetStatusText("查找内容为空，不能进行查找。")
			Exit Sub
		End If

		If vslst.Rows.Count = vslst.Rows.Fixed Then
			ModuleMDIForm.SetStatusText("列表内容为空，不能进行查找。")
			Exit Sub
		End If

		rs = -1

		Dim startrow As Integer
		If ReportFormat.FindString().FindFrom = Enum_FindFrom.FromFirst Then
			startrow = vslst.Rows.Fixed
			LastFindCol = vslst.Cols.Fixed
		Else
			' Resume rules: wrap to the start after the last row of the last column, and also
			' after a reset (-1). If the last hit was in the bottom row, move to the next column
			' from the top. Otherwise continue one row below in the same column. For example, with
			' 5 rows (2 fixed) and 4 columns, a hit at row 4, column 1 resumes at column 2, row 2.
			If LastFindRow >= vslst.Rows.Count - 1 And LastFindCol >= vslst.Cols.Count - 1 Then
				startrow = vslst.Rows.Fixed
				LastFindCol = vslst.Cols.Fixed
			ElseIf LastFindCol = -1 Or LastFindRow = -1 Then
				startrow = vslst.Rows.Fixed
				LastFindCol = vslst.Cols.Fixed
			ElseIf LastFindCol < vslst.Cols.Count - 1 And LastFindRow >= vslst.Rows.Count - 1 Then
				LastFindCol += 1
				startrow = vslst.Rows.Fixed
			ElseIf LastFindRow < vslst.Rows.Count - 1 And LastFindCol <= vslst.Cols.Count - 1 Then
				startrow = LastFindRow + 1
			End If
		End If

		' Only the starting column begins at startrow; every later column is searched from the
		' first data row.
		For i = LastFindCol To vslst.Cols.Count - 1
			If i = LastFindCol Then
				rs = vslst.FindRow(findstr.FindString, startrow, i, findstr.IsCaseSensitive, findstr.IsFullMatch, False)
			Else
				rs = vslst.FindRow(findstr.FindString, vslst.Rows.Fixed, i, findstr.IsCaseSensitive, findstr.IsFullMatch, False)
			End If
			If rs <> -1 Then
				vslst.Row = rs
				vslst.Col = i
				LastFindRow = rs
				LastFindCol = i
				' Reported positions are 1-based and counted from the first data row. For example,
				' rs = 4 with 2 fixed rows gives row 3, and column index 1 gives column 2.
				ModuleMDIForm.SetStatusText("内容已经找到，在第" & rs - vslst.Rows.Fixed + 1 & "行第" & i + 1 & "列。")
				If vslst.Rows(rs).Visible = False Then
					vslst.TopRow = vslst.Row
				End If
				If vslst.Cols(i).Visible = False Then
					vslst.LeftCol = vslst.Col
				End If
				Exit Sub
			End If
		Next
		' After a miss, the cursor resets to -1, so the next continued search wraps to the
		' beginning.
		LastFindRow = -1
		LastFindCol = -1
		ModuleMDIForm.SetStatusText("没有找到内容。")
	End Sub

	Private Sub DoPrint()
		PrintOrPreview(0, True)
	End Sub

	Private Sub DoPrintPreview()
		' -1 is non-zero, so PrintOrPreview treats it as preview; DoPrint's 0 prints directly.
		PrintOrPreview(-1, True)
	End Sub

	''' <summary>
	''' Enables matching toolbar buttons and Edit-menu items from the user's rights on this window's
	''' Title. AddNew and View follow the VIEW right, Modify follows MODIFY, and Delete follows
	''' DELETE.
	''' </summary>
	Private Sub EnableActionTools()
		Dim bCan As Boolean
		bCan = CurUser.HasRight(Enum_UserRight.VIEW, Title)
		With uMenu
			Dim tlAction As Infragistics.Win.UltraWinToolbars.PopupMenuTool
			tlAction = .Toolbars("MainMenu").Tools("MainEdit")

			.Toolbars("Toolbar").Tools(CN_AddNew).SharedProps.Enabled = bCan
			tlAction.Tools(CN_AddNew).SharedProps.Enabled = bCan
			bCan = CurUser.HasRight(Enum_UserRight.MODIFY, Title)
			.Toolbars("Toolbar").Tools(CN_Modify).SharedProps.Enabled = bCan
			tlAction.Tools(CN_Modify).SharedProps.Enabled = bCan
			bCan = CurUser.HasRight(Enum_UserRight.DELETE, Title)
			.Toolbars("Toolbar").Tools(CN_Delete).SharedProps.Enabled = bCan
			tlAction.Tools(CN_Delete).SharedProps.Enabled = bCan

			bCan = CurUser.HasRight(Enum_UserRight.VIEW, Title)
			.Toolbars("Toolbar").Tools(CN_View).SharedProps.Enabled = bCan
			tlAction.Tools(CN_View).SharedProps.Enabled = bCan

			bCan = CurUser.HasRight(Enum_UserRight.COPY, Title)
			tlAction.Tools(CN_CopyVS).SharedProps.Enabled = bCan
			' From here tlAction is the File menu. ExportData therefore shares the COPY right with
			' CopyVS, and the Print and Preview menu items below are looked up in the File menu.
			tlAction = .Toolbars("MainMenu").Tools(CN_MainFile)
			tlAction.Tools(CN_ExportData).SharedProps.Enabled = bCan

			bCan = CurUser.HasRight(Enum_UserRight.PRINT, Title)
			.Toolbars("Toolbar").Tools(CN_Print).SharedProps.Enabled = bCan
			tlAction.Tools(CN_Print).SharedProps.Enabled = bCan
			.Toolbars("Toolbar").Tools(CN_Preview).SharedProps.Enabled = bCan
			tlAction.Tools(CN_Preview).SharedProps.Enabled = bCan
		End With
	End Sub

#Region "Added Subs"

	''' <summary>
	''' bPreview is read only as a flag (non-zero means preview). Nothing is printed when the grid
	''' has no data rows.
	''' </summary>
	Private Sub PrintOrPreview(ByVal bPreview As Long, ByVal bChoose As Boolean)
		If vslst.Rows.Count = vslst.Rows.Fixed Then
			Alert("没有需要打印的内容。")
			Exit Sub
		End If
		ReportFormat.DoPrint(vslst, bPreview <> 0, bChoose)
	End Sub

	''' <summary>
	''' Rebuilds the columns for the chosen day range and runs one SQL batch. Table 0 of the result
	''' holds one row per card with per-day Supply, Consume and EndAmount columns; table 1 holds
	''' their column totals. The grid is filled by column name and a totals row is appended. The
	''' caption shows the record count, and the outcome is written to the diary.
	''' </summary>
	Private Function FillList() As Boolean

        Dim i As Integer
		Dim row As System.Data.DataRow
		Dim dataColumns As System.Data.DataColumnCollection
		Dim j As Integer
		Dim idx As Integer

		SetStatusText("准备数据...")

		' Columns are rebuilt on every refresh because the set of day columns depends on BeginDay
		' and EndDay.
		mDisp.InitialColumns()
		mDisp.AddDayColumns(mDisp.BeginDay, mDisp.EndDay)
		Columns = mDisp.Columns

		ReportFormat.InitialColumns(Columns, True, True)


		vslst.Rows.Count = vslst.Rows.Fixed

		ReportFormat.SetupFlex(vslst)

		Dim SQLstring As String = "Select crPrepayCard.CardID,"

		SQLstring &= "Sales.EmpName As SalesName,"

		SQLstring &= "BeginAvgAmount,"
		SQLstring &= "BeginAmount"
		' Adds three columns for each day. For example, BeginDay = 3 and EndDay = 4 add Supply3,
		' Consume3, EndAmount3, Supply4, Consume4 and EndAmount4. If BeginDay > EndDay, no day
		' columns are added.
		For i = mDisp.BeginDay To mDisp.EndDay
			SQLstring &= ",Supply" & i
			SQLstring &= ",Consume" & i
			SQLstring &= ",EndAmount" & i
		Next

		SQLstring &= " From crDailyExpenditure Left Join crPrepayCard On crDailyExpenditure.CardNo = crPrepayCard.CardNo "
		SQLstring &= " Left Join pbEmployee As Sales On Sales.EmpNo = crPrepayCard.SalesNo "
		' Only the year and month of ScheduleDate select data; the day part is ignored.
		SQLstring &= "Where [Year] = " & mDisp.ScheduleDate.Year & " And [Month] = " & mDisp.ScheduleDate.Month
		' BusiNo 0 (no business type selected) means no business filter.
		If mDisp.BusiNo > 0 Then
			SQLstring &= " And crDailyExpenditure.BusiNo = " & mDisp.BusiNo
		End If
		If Not IsEmptyStr(mDisp.CardID) Then
			' Single quotes in the typed text are doubled so they stay inside the LIKE literal.
			' Matching is by substring.
			SQLstring &= " And crPrepayCard.CardID Like '%" & Replace(mDisp.CardID, "'", "''") & "%' "
		End If
		If Not IsEmptyStr(mDisp.SalesName) Then
			SQLstring &= " And Sales.EmpName Like '%" & Replace(mDisp.SalesName, "'", "''") & "%' "
		End If


		Dim FunRight As clsFunRight
		Dim FunRightApply As clsFunRightApply

		' Row-level access. Employee-relative users of the sales-relative or guest kind see only
		' cards whose salesperson is in their related-employee list. Other users get the
		' Access_Select rule of the function right keyed by Title, a tab and -1. Self limits rows
		' to cards they prepared, and SameGroup to cards prepared by users of their group. A right
		' with no Access_Select entry also limits to self. With no function right at all, no limit
		' is added.
		If CurUser.UserRight.IsRelativeToEmp And Not IsEmptyStr(CurUser.UserRight.EmpID) Then
			If (CurUser.UserRight.PartType And Enum_UserRightEmpRange.SalesRelative) = Enum_UserRightEmpRange.SalesRelative Or (CurUser.UserRight.PartType And Enum_UserRightEmpRange.Guest) = Enum_UserRightEmpRange.Guest Then
				SQLstring &= " And crPrepayCard.SalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList() & " "
			End If
		Else
			FunRight = CurUser.UserRight.FunRights.Item(Me.Title & vbTab & -1)
			If Not FunRight Is Nothing Then
				FunRightApply = FunRight.FunRightApplys(Enum_UserRight.Access_Select)

				If Not FunRightApply Is Nothing Then
					Select Case FunRightApply.UserRightApply
						Case Enum_UserRightApply.Self
							SQLstring &= " And crPrepayCard.PreparerNo = " & CurUser.UserNo
						Case Enum_UserRightApply.SameGroup
							SQLstring &= " And crPrepayCard.PreparerNo In( Select UserNo From pbSysUsers Where UserGroup = " & CurUser.UserGroupNo & ") "
					End Select
				Else
					SQLstring &= " And crPrepayCard.PreparerNo = " & CurUser.UserNo
				End If
			End If

		End If

		' Wrapping the query as a derived table lets the saved report filter and sort refer to the
		' output aliases such as CardID and SalesName. The always-true Where 1 = 1 lets the filter
		' be appended with And.
		SQLstring = "Select * Into #Temp From (" & SQLstring & ")  As T Where 1 = 1 "

		If Not IsEmptyStr(ReportFormat.FilterString) Then
			SQLstring &= " And (" & ReportFormat.FilterString & ")"
		End If

		If Not IsEmptyStr(ReportFormat.SortString) Then
			SQLstring &= " Order By " & ReportFormat.SortString()
		Else
			SQLstring &= " Order By CardID "
		End If

		' The batch first fills #Temp and then issues two SELECTs: the detail rows and a single
		' row of sums. The sums row has no CardID, SalesName or BeginAvgAmount.
		SQLstring &= " Select * From #Temp "
		SQLstring &= " Select Sum(BeginAmount) As BeginAmount"
		For i = mDisp.BeginDay To mDisp.EndDay
			SQLstring &= ",Sum(Supply" & i & ") As Supply" & i
			SQLstring &= ",Sum(Consume" & i & ") As Consume" & i
			SQLstring &= ",Sum(EndAmount" & i & ") As EndAmount" & i
		Next
		SQLstring &= " From #Temp "


		Dim ds As DataSet
		ds = GetDataSet(SQLstring)
		SetStatusText("填写数据...")

		Dim bRet As Boolean
		Dim nTotalRows As Integer = 0
		Try
			vslst.Redraw = False

			BeginProgress(ds.Tables(0).Rows.Count)

			dataColumns = ds.Tables(0).Columns
			For i = 0 To ds.Tables(0).Rows.Count - 1
				' SetData by ColumnName requires every grid column to be named after the matching
				' SQL alias; vDBNull converts database nulls for the column's data type.
				vslst.Rows.Count += 1
				idx = vslst.Rows.Count - 1

				row = ds.Tables(0).Rows(i)
				For j = 0 To ds.Tables(0).Columns.Count - 1
					vslst.SetData(idx, dataColumns(j).ColumnName, vDBNull(row.Item(j), dataColumns(j).DataType))
				Next
				' The progress bar is refreshed when i Mod 10 = 1 (rows 1, 11, 21, …) and on the
				' last row, which limits UI updates on large results.
				If i Mod 10 = 1 Or i = ds.Tables(0).Rows.Count - 1 Then UpdateProgress(vslst.Rows.Count - vslst.Rows.Fixed)
			Next


			' The totals row is a grid row like the others. nTotalRows = 1 keeps it out of the
			' record counts in the caption and the diary entry.
			vslst.Rows.Count += 1
			idx = vslst.Rows.Count - 1
			nTotalRows = 1
			vslst.SetData(idx, "CardID", "合计")
			row = ds.Tables(1).Rows(0)
			dataColumns = ds.Tables(1).Columns
			For j = 0 To ds.Tables(1).Columns.Count - 1
				vslst.SetData(idx, dataColumns(j).ColumnName, vDBNull(row.Item(j), dataColumns(j).DataType))
			Next

			EndProgress()

			' With no data rows only the caption is shown. Otherwise the count excludes fixed rows
			' and the totals row; for example, 2 fixed rows, 10 cards and 1 totals row give a
			' count of 10.
			Me.Text = Me.CaptionString & IIf(vslst.Rows.Count - nTotalRows = vslst.Rows.Fixed, "", "(共" & vslst.Rows.Count - vslst.Rows.Fixed - nTotalRows & "条记录)")


			bRet = True
			vslst.Redraw = True

		Catch ex As Exception
			AlertError(ex)
		Finally
			Try
				' Disposal errors are ignored. The grid's frozen rows are restored from the format
				' and redraw is turned back on whether or not filling succeeded.
				ds.Dispose()
			Catch ex2 As Exception
			End Try
			Me.vslst.Rows.Frozen = ReportFormat.Report.FlexFormat.FrozenRows
			Me.vslst.Redraw = True
			SetStatusText("就绪")
			EndProgress()
		End Try
		If bRet Then
			SQLstring = "成功"
		Else
			SQLstring = "失败"
		End If
		SQLstring &= "。记录条数为：" & Me.vslst.Rows.Count - Me.vslst.Rows.Fixed - nTotalRows
		SQLstring &= " 其他条件为：" & mDisp.PropertiesListString()
		WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "刷新列表", SQLstring)
		Return bRet
	End Function

	''' <summary>
	''' Creates the report format for this window. The grid gets two fixed header rows and no fixed
	''' columns. Merging is limited to the fixed rows, so matching header texts in rows 0 and 1 can
	''' merge across the display columns.
	''' </summary>
	Private Sub InitialReport()
		ReportFormat = New clsReportFormat
		ReportFormat.Title = Title
		ReportFormat.InitialColumns(Columns, False, False)
		With ReportFormat.Report.FlexFormat
			.FixedRows = 2
			.FixedCols = 0


			.MergeCells = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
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
	''' During Load this creates the report format and adds the day columns. It loads this user's
	''' saved criteria and, if present, the saved format, which then drives the columns. The insert
	''' symbols are set up and the modified flag is cleared so loading is not counted as an edit.
	''' Every call docks the format to the form and applies it to the grid. Data is not loaded here.
	''' </summary>
	Private Function SetupFlex() As Boolean
		Try

			If bFormLoading Then
				InitialReport()

				mDisp.AddDayColumns(mDisp.BeginDay, mDisp.EndDay)
				Columns = mDisp.Columns

				If Disp.GetReportCriteria(CurDataParam.LoginUserNo, Title) Then
					If ReportFormat.FillValue(Disp.FormatNo) Then
						ReportFormat.InitialColumns(Columns, True, False)
					End If
				End If

				InitialInsertSymbols()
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

#End Region

#Region " Events "

	''' <summary>
	''' The clicked tool's Key is passed as the action name.
	''' </summary>
	Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick
		DoAction(e.Tool.Key)
	End Sub

	Private Sub dlgMainList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		' The literal "Close" reaches the CN_Close branch only if that constant has this text.
		If e.KeyCode = Keys.Escape Then DoAction("Close")
	End Sub

	''' <summary>
	''' Order matters. SetupFlex loads the saved criteria into mDisp before the controls are filled
	''' from it. bFormLoading is cleared last, so the ValueChanged handlers do not write the values
	''' back while they are set. The list stays empty until Refresh or an applied filter or sort
	''' calls FillList.
	''' </summary>
	Private Sub dlgMainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Try
			bFormLoading = True
			SetuptvType()
			SetupFlex()
			EnableActionTools()

			Dim cls As New clsBusiType

			' Users with MODIFY on the import function see every business type; others see only
			' the non-import group.
			If CurUser.HasRight(Enum_UserRight.MODIFY, "M_PrepayCardImportData200") Then
				cls.Fillucmb(ucmbBusiType, -1, True, -1, True)
			Else
				cls.Fillucmb(ucmbBusiType, -1, True, Enum_BusinessTypeGroup.NotImport, True)
			End If
			Call SetUComboListIndex(ucmbBusiType, mDisp.BusiNo)

			txtPrepayCardNo.Text = mDisp.CardID
			txtSalesName.Text = mDisp.SalesName

			udtDispDate.DateTime = mDisp.ScheduleDate
			ueStartDay.Value = mDisp.BeginDay
			ueEndDay.Value = mDisp.EndDay
			Me.Text = Me.CaptionString
			WriteDiary(Enum_SystemList.PrepayCard, Title, "显示窗口", "成功")

			bFormLoading = False

		Catch ex As Exception
			AlertError(ex)
		End Try
	End Sub

	''' <summary>
	''' If the format was changed, the user can save it, discard it or stay. Saving needs a format
	''' name and a successful Save, otherwise closing is cancelled. On close the criteria are saved
	''' for this user and window, and the format, columns and criteria are released.
	''' </summary>
	Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim result As MsgBoxResult
		If ReportFormat.WholeModified Then
			result = ConfirmCancel("当前报表格式已经被修改，是否保存？")
			If result = MsgBoxResult.Yes Then
				If IsEmptyStr(ReportFormat.FormatName) Then
					Alert("当前报表格式没有名称，不能保存。请在报表格式管理中为当报表格式设定名称并保存。")
					e.Cancel = True
					Exit Sub
				End If
				If Not ReportFormat.Save() Then
					e.Cancel = True
					Exit Sub
				End If
				Disp.FormatNo = ReportFormat.FormatNo
				ReportFormat.WholeModified = False
			ElseIf result = MsgBoxResult.Cancel Then
				e.Cancel = True
				Exit Sub
			End If
		End If
		Disp.SaveReportCriteria(CurDataParam.LoginUserNo, Title)
		ReportFormat.UnDockToForm(Me)
		ReportFormat = Nothing

		Columns = Nothing
		Disp = Nothing
		WriteDiary(Enum_SystemList.PrepayCard, Title, "关闭窗口")
	End Sub

	Private Sub vslst_AfterDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vslst.AfterDragColumn
		' The grid's zero-based column positions are converted to the format's 1-based column
		' entries.
		ReportFormat.Report.DispColumns.SetColEntry(e.Position + 1, e.Col + 1)
	End Sub

	Private Sub vslst_AfterFreezeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeColumn
		' Frozen counts are copied into the format so they are saved with it. FillList re-applies
		' FrozenRows after each refresh.
		ReportFormat.Report.FlexFormat.FrozenCols = vslst.Cols.Frozen
	End Sub

	Private Sub vslst_AfterFreezeRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeRow
		ReportFormat.Report.FlexFormat.FrozenRows = vslst.Rows.Frozen
	End Sub

	Private Sub vslst_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterResizeColumn
		' Fixed columns are ignored. The width is stored on the format column whose name matches
		' the grid column's Name.
		If e.Col < vslst.Cols.Fixed Or e.Col >= vslst.Cols.Count Then Exit Sub
		Dim col As clsColumn
		col = ReportFormat.Report.DispColumns.ItemByName(vslst.Cols(e.Col).Name)
		If Not col Is Nothing Then
			col.Width = vslst.Cols(e.Col).Width
		End If
	End Sub

	Private Sub vslst_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.DoubleClick
		Dim tlModify As Infragistics.Win.UltraWinToolbars.ButtonTool
		tlModify = Me.uMenu.Tools(CN_Modify)
		If Not Lookup Then
			' CanActivate reflects the enabling done in EnableActionTools, so users without the
			' MODIFY right cannot open rows this way.
			If tlModify.CanActivate Then
				DoAction(CN_Modify)
			End If
		Else
			DoAction(CN_OK)
		End If
	End Sub

	Private Sub vslst_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.MouseEnter
		' Focusing on hover lets the grid receive keyboard and wheel input without a click.
		vslst.Focus()
	End Sub


	Private Sub ReportFormat_ApplyFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFilter
		' Filtering is done in the SQL built by FillList, so a changed filter needs a full reload.
		FillList()
	End Sub

	Private Sub ReportFormat_ApplyFind(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
		DoFind()
	End Sub

	''' <summary>
	''' Switching to another saved format is ignored when it is the current one or when the current
	''' format has unsaved changes. Otherwise the new format is loaded into a temporary object and
	''' copied in. The filter, find and sort panels and symbols are refreshed, and the number is
	''' recorded in the criteria. The grid is laid out again, but data is not reloaded.
	''' </summary>
	Private Sub ReportFormat_ApplyFormat(ByVal sender As Object, ByVal e As ApplyFormatEventArgs) Handles ReportFormat.ApplyFormat
		Dim CurReportFormat As clsReportFormat
		Dim bRet As Boolean

		If e.FormatNo = ReportFormat.FormatNo Then Exit Sub

		If ReportFormat.WholeModified Then
			Exit Sub
		End If

		CurReportFormat = New clsReportFormat
		bRet = CurReportFormat.FillValue(e.FormatNo)
		If Not bRet Then
			Exit Sub
		End If
		ReportFormat.CopyProperties(CurReportFormat)

		ReportFormat.WholeModified = False
		ReportFormat.RefreshFilter(Me)
		ReportFormat.RefreshFind(Me)
		ReportFormat.RefreshSort(Me)

		InitialInsertSymbols()

		Disp.FormatNo = CurReportFormat.FormatNo
		SetupFlex()

	End Sub

	Private Sub ReportFormat_ApplySort(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplySort
		' Sorting is the ORDER BY of FillList's query, so a new sort reloads the data.
		FillList()
	End Sub

	''' <summary>
	''' On a successful save, the new format number goes back to the caller through e and into the
	''' criteria. On failure, nothing else changes.
	''' </summary>
	Private Sub Report_SaveCurrentFormat(ByVal sender As Object, ByVal e As ApplyFormatEventArgs) Handles ReportFormat.SaveCurrentFormat
		ReportFormat.FormatName = e.FormatName
		If Not ReportFormat.Save() Then Exit Sub
		e.FormatNo = ReportFormat.FormatNo
		Disp.FormatNo = ReportFormat.FormatNo
		ReportFormat.WholeModified = False
	End Sub

	Private Sub Report_TranslateSymbol(ByVal sender As Object, ByVal e As TranslateSymbolEventArgs) Handles ReportFormat.TranslateSymbol
		' Fills header and footer symbols: #CN is the company-name system parameter, #T the window
		' caption (including the record count after a refresh) and #R the login user ID. Other
		' symbols are left untouched.
		Select Case e.Symbol
			Case "#CN"
				e.Result = ModuleCommonFunction.ReadSystemParam(Enum_SystemParam.CompanyName)
			Case "#T"
				e.Result = Me.Text
			Case "#R"
				e.Result = CurDataParam.LoginUserID
		End Select
	End Sub
#End Region

	''' <summary>
	''' These handlers copy control values into the criteria. They take effect on the next FillList
	''' and are saved with the criteria on close.
	''' </summary>
	Private Sub txtPrepayCardNo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrepayCardNo.ValueChanged
		If bFormLoading Or mDisp Is Nothing Then Exit Sub
		mDisp.CardID = txtPrepayCardNo.Text
	End Sub

	Private Sub txtSalesName_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesName.ValueChanged
		If bFormLoading Or mDisp Is Nothing Then Exit Sub
		mDisp.SalesName = txtSalesName.Text
	End Sub

	Private Sub ucmbBusiType_SelectionChanged(sender As Object, e As EventArgs) Handles ucmbBusiType.SelectionChanged
		If bFormLoading Or mDisp Is Nothing Then Exit Sub
		With ucmbBusiType
			' No selection stores 0, which FillList treats as no business filter.
			If .SelectedIndex < 0 Then
				mDisp.BusiNo = 0
			Else
				mDisp.BusiNo = .SelectedItem.DataValue
			End If
		End With
	End Sub


	Private Sub udtDispDate_ValueChanged(sender As Object, e As EventArgs) Handles udtDispDate.ValueChanged
		If bFormLoading Or mDisp Is Nothing Then Exit Sub
		' Only the date part is kept, and FillList uses just its year and month.
		mDisp.ScheduleDate = udtDispDate.DateTime.Date
	End Sub

	Private Sub ueStartDay_ValueChanged(sender As Object, e As EventArgs) Handles ueStartDay.ValueChanged
		If bFormLoading Or mDisp Is Nothing Then Exit Sub
		mDisp.BeginDay = ueStartDay.Value
	End Sub

	Private Sub ueEndDay_ValueChanged(sender As Object, e As EventArgs) Handles ueEndDay.ValueChanged
		If bFormLoading Or mDisp Is Nothing Then Exit Sub
		mDisp.EndDay = ueEndDay.Value
	End Sub

	Private bMouseDown As Boolean
	Private bColumnSelected As Boolean

	''' <summary>
	''' Find cursor for DoFind. -1 means restart from the first data cell. Both start at 0 until the
	''' first search.
	''' </summary>
	Private LastFindRow As Integer
	Private LastFindCol As Integer

End Class
