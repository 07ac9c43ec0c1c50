Option Explicit On 

Imports System.Data.SqlClient

Imports ReportSetup.PSFlexGrid
Imports ReportSetup.ModQCharS
Imports User
Imports ComFun
Imports ComFun.ModuleEnum
Imports ComFun.ModuleMDIForm
Imports ComFun.ModuleCommonFunction
Imports User.UserDiary.UserDiary
Imports User.PSNote
Imports Maintain


''' <summary>
''' Form that shows a per-employee consumption summary for a chosen date range. It implements
''' IPSRecordListForm so the host can drive it: it keeps the criteria object (mDisp) and the layout
''' (ReportFormat) and runs the query that fills the grid vslst. The Load handler and the change
''' handlers below keep mDisp in step with the criteria controls. FillList then rebuilds the grid
''' from mDisp on Refresh, on a filter or sort change, and on a format reset.
''' </summary>
Public Class frmMonthlySumForSalesForm
    Implements IPSRecordListForm

    Public Event GetFindRecNoList As ComFun.GetFindStringEventHandler Implements IPSRecordListForm.GetFindRecNoList
    Public Event GetTypeFilterString As ComFun.GetFilterStringEventHandler Implements IPSRecordListForm.GetTypeFilterString
    ''' <summary>
    ''' DoAction raises this for AddNew, Modify, Delete and View. For every action except AddNew,
    ''' the event arguments carry the record number taken from the selected row's UserData.
    ''' </summary>
    Public Event RecordDoAction As ComFun.NoteActionEventHandler Implements IPSRecordListForm.RecordDoAction
    Public Event RecordTypeDoAction As ComFun.NoteActionEventHandler Implements IPSRecordListForm.RecordTypeDoAction

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    Private Enum Enum_StatusCol
        OrderID = 0
        OrderDate
        OrderStatus
        CustomerID
        CustomerName
        TelSalesName
        DocSalesName
        SalesName
        TelCodes
    End Enum

#Region "Property"
    Private mCaptionString As String
    Public Property CaptionString() As String Implements IPSRecordListForm.CaptionString
        Get
            Return mCaptionString
        End Get
        Set(ByVal Value As String)
            mCaptionString = Value
        End Set
    End Property

    Private mColumns As ReportSetup.clsColumns
    Public Property Columns() As ReportSetup.clsColumns Implements IPSRecordListForm.Columns
        Get
            Return mColumns
        End Get
        Set(ByVal Value As ReportSetup.clsColumns)
            mColumns = Value
        End Set
    End Property

    Private mDisp As clsMonthlySumForSalesReport
    ''' <summary>
    ''' The getter returns the same object that FillList reads as mDisp. The setter casts to
    ''' clsMonthlySumForSalesReport, so assigning any other IPSReportCriteria type throws
    ''' InvalidCastException. Assigning Nothing, as the Closing handler does, clears mDisp.
    ''' </summary>
    Public Property Disp() As IPSReportCriteria Implements IPSRecordListForm.Disp
        Get
            Return mDisp
        End Get
        Set(ByVal Value As IPSReportCriteria)
            mDisp = CType(Value, clsMonthlySumForSalesReport)
        End Set
    End Property

    Private mIsSplitPage As Boolean
    Public Property IsSplitPage() As Boolean Implements IPSRecordListForm.IsSplitPage
        Get
            Return mIsSplitPage
        End Get
        Set(ByVal Value As Boolean)
            mIsSplitPage = Value
        End Set
    End Property

    Public Sub DisposeForm() Implements IPSRecordListForm.DisposeForm
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the grid cursor for the host's navigation buttons and returns the record number in the
    ''' target row's UserData through lNo. A result of 0 means the cursor could not move. For
    ''' example, with one fixed row, five rows in total and the cursor on the last row, Next sets
    ''' lNo to 0 and leaves the row unchanged. Any exception is reported through AlertError and does
    ''' not reach the caller.
    ''' </summary>
    Public Sub GetNoFromMainList(ByVal MoveButton As Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements IPSRecordListForm.GetNoFromMainList
        Dim vslstTemp As C1.Win.C1FlexGrid.C1FlexGrid
        Dim i As Integer
        Dim lAbsLocation As Integer

        Try
            vslstTemp = vslst

            With vslstTemp
                Select Case MoveButton
                    Case Enum_MoveButton.First
                        ' First and Last report 0 when the cursor is already on that row, so the
                        ' caller can tell that nothing moved.
                        If .Row = .Rows.Fixed Then
                            lNo = 0
                        Else
                            .Row = .Rows.Fixed
                            lNo = CInt(.Rows(.Row).UserData)
                        End If
                    Case Enum_MoveButton.Previous
                        If .Row > .Rows.Fixed Then
                            .Row = .Row - 1
                            lNo = CInt(.Rows(.Row).UserData)
                        Else
                            lNo = 0
                        End If
                    Case Enum_MoveButton.Next
                        If .Row < .Rows.Count - 1 Then
                            .Row = .Row + 1
                            lNo = CInt(.Rows(.Row).UserData)
                        Else
                            lNo = 0
                        End If
                    Case Enum_MoveButton.Last
                        If .Row = .Rows.Count - 1 Then
                            lNo = 0
                        Else
                            .Row = .Rows.Count - 1
                            lNo = CInt(.Rows(.Row).UserData)
                        End If
                    ' Matches strID against column 0 without regard to case, starting at grid row
                    ' 1. If no row matches, lNo keeps whatever value the caller passed in, because
                    ' it is ByRef and is not assigned on this path.
                    Case Enum_MoveButton.Specified
                        For i = 1 To .Rows.Count - 1
                            If StrComp(CStr(.Item(i, 0)), strID, CompareMethod.Text) = 0 Then
                                .Row = i
                                lNo = CInt(.Rows(.Row).UserData)
                                Exit For
                            End If
                        Next i
                    Case Else
                        lNo = 0
                End Select

                ' Scrolls the chosen row to the top when it is not visible, so the record the host
                ' opens is the one on screen.
                If Not .Rows(.Row).Visible Then
                    .TopRow = .Row
                End If

            End With


        Catch ex As Exception
            AlertError(ex)
        End Try

    End Sub

    Private mLookup As Boolean
    Public Property Lookup() As Boolean Implements IPSRecordListForm.Lookup
        Get
            Return mLookup
        End Get
        Set(ByVal Value As Boolean)
            mLookup = Value
        End Set
    End Property

    Private mLookupID As String
    Public Property LookupID() As String Implements IPSRecordListForm.LookupID
        Get
            Return mLookupID
        End Get
        Set(ByVal Value As String)
            mLookupID = Value
        End Set
    End Property

    Private mLookupNo As Integer
    Public Property LookupNo() As Integer Implements IPSRecordListForm.LookupNo
        Get
            Return mLookupNo
        End Get
        Set(ByVal Value As Integer)
            mLookupNo = Value
        End Set
    End Property

    Public Property MdiParentForm() As System.Windows.Forms.Form Implements IPSRecordListForm.MdiParentForm
        Get
            Return MyBase.MdiParent
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            MyBase.MdiParent = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the record c into the grid after the host saves it. The current row is updated in
    ''' place when its UserData equals c.RecNo; otherwise a new row is appended and tagged with
    ''' c.RecNo. Grid column i takes the property named by Columns entry i + 1, because column
    ''' entries are numbered from 1.
    ''' </summary>
    Public Sub RefreshList(ByVal c As User.PSNote.IPSNote, ByVal Columns As ReportSetup.clsColumns) Implements User.PSNote.IPSRecordListForm.RefreshList
        Dim i As Integer
        Dim vslstTemp As C1.Win.C1FlexGrid.C1FlexGrid

        vslstTemp = vslst

        With vslstTemp
            ' An out-of-range cursor is moved onto the last fixed row. That row's UserData does
            ' not carry a record number, so the check below goes on to append a new row rather
            ' than overwrite the header.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then .Row = .Rows.Fixed - 1
            ' Integer.Equals(Object) is True only for a boxed Integer with the same value, so a
            ' row whose UserData is Nothing or of another type always counts as different.
            If Not c.RecNo.Equals(.Rows(.Row).UserData) Then
                'Insert New Record
                .Rows.Count += 1
                .Row = .Rows.Count - 1
                .Rows(.Row).UserData = c.RecNo
                If Not .Rows(.Row).Visible Then
                    .TopRow = .Row
                End If
            End If
            For i = 0 To Columns.Count - 1
                .Item(.Row, i) = c.Properties(Columns.ItemByEntry(i + 1).ColName).PropertyValue
            Next i

        End With

    End Sub

    Private mSelectString As String
    Public Property SelectString() As String Implements IPSRecordListForm.SelectString
        Get
            Return mSelectString
        End Get
        Set(ByVal Value As String)
            mSelectString = Value
        End Set
    End Property

    Public Sub ShowAsMDIChild() Implements IPSRecordListForm.ShowAsMDIChild
        Me.Show()
    End Sub

    Public Sub ShowDlg() Implements IPSRecordListForm.ShowDlg
        Me.ShowDialog()
    End Sub

    Private mShowTypeList As Boolean
    Public Property ShowTypeList() As Boolean Implements IPSRecordListForm.ShowTypeList
        Get
            Return mShowTypeList
        End Get
        Set(ByVal Value As Boolean)
            mShowTypeList = Value
        End Set
    End Property

    Private mFilterString As String
    Public Property FilterString() As String Implements IPSRecordListForm.FilterString
        Get
            Return mFilterString
        End Get
        Set(ByVal Value As String)
            mFilterString = Value
        End Set
    End Property

    Private mSortString As String
    Public Property SortString() As String Implements IPSRecordListForm.SortString
        Get
            Return mSortString
        End Get
        Set(ByVal Value As String)
            mSortString = Value
        End Set
    End Property

    Private mTitle As String
    Public Property Title() As String Implements IPSRecordListForm.Title
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    Private mTypeNoFieldName As String
    Public Property TypeNoFieldName() As String Implements IPSRecordListForm.TypeNoFieldName
        Get
            Return mTypeNoFieldName
        End Get
        Set(ByVal Value As String)
            mTypeNoFieldName = Value
        End Set
    End Property

    Private mTypeSelectString As String
    Public Property TypeSelectString() As String Implements IPSRecordListForm.TypeSelectString
        Get
            Return mTypeSelectString
        End Get
        Set(ByVal Value As String)
            mTypeSelectString = Value
        End Set
    End Property

    ''' <summary>
    ''' This form has no type tree, so it exposes no control to the host here.
    ''' </summary>
    Public ReadOnly Property TypeControl() As Infragistics.Win.UltraWinTree.UltraTree Implements IPSRecordListForm.TypeControl
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid Implements IPSRecordListForm.ListControl
        Get
            ListControl = vslst
        End Get
    End Property

    ''' <summary>
    ''' Holds the layout, filter, sort, find and print settings for vslst. InitialReport creates it
    ''' and the Closing handler releases it. Its ApplyFilter, ApplySort, ApplyFind, ApplyFormat,
    ''' SaveCurrentFormat and TranslateSymbol events are handled at the end of this class.
    ''' </summary>
    Private WithEvents ReportFormat As ReportSetup.clsReportFormat
    ''' <summary>
    ''' True only while the Load handler runs. It makes SetupFlex do its first-time setup, and it
    ''' stops every control change handler from writing half-loaded values back into mDisp.
    ''' </summary>
    Private bFormLoading As Boolean
    Private bMouseDown As Boolean
    Private bColumnSelected As Boolean
    ''' <summary>
    ''' Name of the bill-detail table that FillList queries. Load and ucmbBusiType_SelectionChanged
    ''' replace it with the table that clsBusiType.GetBillDetailTableName returns for the selected
    ''' business.
    ''' </summary>
    Private mDetailTableName As String = "crBillDetailNew"
    ''' <summary>
    ''' Cell of the last find hit. DoFind resets both to -1 after a failed search, so the next
    ''' Continue search starts again from the first data row and first column.
    ''' </summary>
    Private LastFindRow As Integer
    Private LastFindCol As Integer

#End Region

#Region "Local Procedure"
    ''' <summary>
    ''' Runs a toolbar or menu action by its tool key; the Escape key reaches it as "Close". Modify,
    ''' Delete and View do nothing when the cursor is outside the data rows. Keys not listed fall
    ''' through to Case Else and are ignored.
    ''' </summary>
    Private Sub DoAction(ByVal strAction As String)
        Select Case strAction
            Case "Print"
                WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "打印")
                DoPrint()
            Case "Preview"
                WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "打印")
                DoPrintPreview()
            Case "AddNew"
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(ComFun.Enum_Action.AddNew))
            Case "Modify"
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(ComFun.Enum_Action.Modify, CInt(vslst.Rows(vslst.Row).UserData)))
            Case "Delete"
                If Not Confirm("是否删除指定的记录？") Then Exit Sub
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(ComFun.Enum_Action.Delete, CInt(vslst.Rows(vslst.Row).UserData)))
            Case "CopyVS"
                WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "复制")
                CopyVSToClipBoard(vslst)
            Case "SelectAll"
                ' Selects from cell 0,0, so the fixed header row is included in the selection as
                ' well.
                vslst.Select(0, 0, vslst.Rows.Count - 1, vslst.Cols.Count - 1)
            Case "ExportData"
                If ExportVSToFile(vslst) Then WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "把列表数据另存为文件", "成功")
            Case "PageSetup"
                If ReportFormat.DoPageSetup Then ReportFormat.SetupFlex(vslst)
            Case "View"
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(ComFun.Enum_Action.View, CInt(vslst.Rows(vslst.Row).UserData)))
            Case "Find"
                DoFind()
            Case "Refresh"
                FillList()
            ' Returns the selected row to a lookup caller as LookupNo (from UserData) and LookupID
            ' (from column 0). When no data row is selected both are cleared, and in either case
            ' the form closes.
            Case "OK"
                If vslst.Row >= vslst.Rows.Fixed And vslst.Row <= vslst.Rows.Count - 1 Then
                    Me.LookupNo = CInt(vslst.Rows(vslst.Row).UserData)
                    Me.LookupID = CStr(vslst.Item(vslst.Row, 0))
                Else
                    Me.LookupID = ""
                    Me.LookupNo = 0
                End If
                Me.Close()
            Case "AutoSizeColWidth"
                ReportFormat.AutoSizeColWidth(vslst)
            ' The steps run in this order: a blank FlexFormat, columns reset without the saved
            ' layout, rows cleared, then SetupFlex, which does not rebuild the report after Load
            ' and only docks it and applies it to vslst. FillList then rebuilds the day columns
            ' and the data.
            Case "ResetFormat"
                ReportFormat.Report.PageSetup.FlexFormat = New ReportSetup.clsFlexFormat
                ReportFormat.InitialColumns(Columns, False, False)
                vslst.Rows.Count = vslst.Rows.Fixed
                SetupFlex()
                FillList()
            Case "Close"
                Me.LookupNo = 0
                Me.LookupID = ""
                Me.Close()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Searches one column at a time, top to bottom, then moves right, resuming just after the last
    ''' hit unless the find settings ask to start from the first cell. With one fixed row, eleven
    ''' rows and four columns, a last hit at row 10, column 1 resumes at the top of column 2. A last
    ''' hit at row 5, column 1 resumes at row 6 of the same column.
    ''' </summary>
    Private Sub DoFind()
        'search the whole file
        Dim lRow As Integer
        Dim c As Integer
        Dim i As Integer
        Dim vslstTemp As C1.Win.C1FlexGrid.C1FlexGrid
        Dim objFindString As ReportSetup.clsFindString
        Dim lStartRow As Integer
        If ReportFormat Is Nothing Then Exit Sub
        objFindString = ReportFormat.FindString()
        If objFindString Is Nothing Then Exit Sub

        If IsEmptyStr(objFindString.FindString) Then
            SetStatusText("查找内容为空，不能进行查找。")
            Exit Sub
        End If

        vslstTemp = vslst

        With vslstTemp
            If .Rows.Count = .Rows.Fixed Then
                SetStatusText("列表内容为空，不能进行查找。")
                Exit Sub
            End If

            lRow = -1

            ' Decides where the search restarts. It restarts at the first data row when asked to,
            ' when the last hit was the bottom-right cell, or after a failed search left -1. It
            ' moves to the next column when the last hit was in the bottom row. Otherwise it
            ' continues on the row below the last hit.
            If ReportFormat.FindString.FindFrom = ReportSetup.Enum_FindFrom.FromFirst Then
                lStartRow = .Rows.Fixed
                Me.LastFindCol = .Cols.Fixed
            Else
                'lastfind over the range
                If Me.LastFindRow >= .Rows.Count - 1 And Me.LastFindCol >= .Cols.Count - 1 Then
                    lStartRow = .Rows.Fixed
                    Me.LastFindCol = .Cols.Fixed
                Else
                    If Me.LastFindCol = -1 Or Me.LastFindRow = -1 Then
                        lStartRow = .Rows.Fixed
                        Me.LastFindCol = .Cols.Fixed
                    Else
                        If Me.LastFindCol < .Cols.Count - 1 And Me.LastFindRow >= .Rows.Count - 1 Then
                            'recalculate the lastfindrow and the lastfindcol according the data alignment
                            'should NOT continue find from the same column,but row
                            Me.LastFindCol = Me.LastFindCol + 1
                            lStartRow = .Rows.Fixed
                        Else
                            If Me.LastFindRow < .Rows.Count - 1 And Me.LastFindCol <= .Cols.Count - 1 Then
                                lStartRow = Me.LastFindRow + 1
                            End If
                        End If
                    End If

                End If
            End If
            ' Only the first column scanned starts at lStartRow; every later column is searched
            ' from the first data row.
            For c = Me.LastFindCol To .Cols.Count - 1
                If c = Me.LastFindCol Then
                    lRow = .FindRow(objFindString.FindString, lStartRow, c, objFindString.IsCaseSensitive, _
                        objFindString.IsFullMatch, False)
                Else
                    lRow = .FindRow(objFindString.FindString, .Rows.Fixed, c, objFindString.IsCaseSensitive, _
                        objFindString.IsFullMatch, False)
                End If
                If lRow <> -1 Then                         'found
                    .Row = lRow
                    .Col = c
                    Me.LastFindRow = lRow
                    Me.LastFindCol = c
                    ' The position shown is counted for the user: the data row from 1 (fixed rows
                    ' excluded) and the column from 1.
                    SetStatusText("内容已经找到，在第" & CStr(lRow - .Rows.Fixed + 1) & "行第" & CStr(c + 1) & "列。")
                    'if with,but the cell is hided,should display the cell
                    'check the row
                    If Not .Rows(lRow).Visible Then .TopRow = .Row
                    'check the col
                    If Not .Cols(c).Visible Then .LeftCol = .Col
                    Exit Sub
                End If
            Next c
            Me.LastFindRow = -1
            Me.LastFindCol = -1
            SetStatusText("没有找到内容。")
        End With

    End Sub

    Private Sub DoPrint()
        PrintOrPreview(0, True)
    End Sub

    Private Sub DoPrintPreview()
        PrintOrPreview(-1, True)
    End Sub

    ''' <summary>
    ''' Enables each toolbar button and its menu twin from one right each, all checked against the
    ''' same function key, so the two copies never differ. The Print right also controls Preview.
    ''' MainEditMenu is reused for the File menu after the Edit menu items are set.
    ''' </summary>
    Private Sub EnableActionTools()
        Dim bValid As Boolean
        Dim MainEditMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool

        bValid = CurUser.HasRight(Enum_UserRight.Add, "M_PrepayCardImportData200")
        MainEditMenu = CType(Me.uMenu.Toolbars("MainMenu").Tools("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
        Me.uMenu.Toolbars("Toolbar").Tools("AddNew").SharedProps.Enabled = bValid
        MainEditMenu.Tools("AddNew").SharedProps.Enabled = bValid

        bValid = CurUser.HasRight(Enum_UserRight.Modify, "M_PrepayCardImportData200")
        Me.uMenu.Toolbars("Toolbar").Tools("Modify").SharedProps.Enabled = bValid
        MainEditMenu.Tools("Modify").SharedProps.Enabled = bValid

        bValid = CurUser.HasRight(Enum_UserRight.Delete, "M_PrepayCardImportData200")
        Me.uMenu.Toolbars("Toolbar").Tools("Delete").SharedProps.Enabled = bValid
        MainEditMenu.Tools("Delete").SharedProps.Enabled = bValid

        bValid = CurUser.HasRight(Enum_UserRight.View, "M_PrepayCardImportData200")
        Me.uMenu.Toolbars("Toolbar").Tools("View").SharedProps.Enabled = bValid
        MainEditMenu.Tools("View").SharedProps.Enabled = bValid

        bValid = CurUser.HasRight(Enum_UserRight.Copy, "M_PrepayCardImportData200")
        MainEditMenu.Tools("CopyVS").SharedProps.Enabled = bValid

        MainEditMenu = CType(Me.uMenu.Toolbars("MainMenu").Tools("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
        bValid = CurUser.HasRight(Enum_UserRight.ExportData, "M_PrepayCardImportData200")
        MainEditMenu.Tools("ExportData").SharedProps.Enabled = bValid

        bValid = CurUser.HasRight(Enum_UserRight.Print, "M_PrepayCardImportData200")
        Me.uMenu.Toolbars("Toolbar").Tools("Print").SharedProps.Enabled = bValid
        MainEditMenu.Tools("Print").SharedProps.Enabled = bValid
        Me.uMenu.Toolbars("Toolbar").Tools("Preview").SharedProps.Enabled = bValid
        MainEditMenu.Tools("Preview").SharedProps.Enabled = bValid
    End Sub

    ''' <summary>
    ''' Refuses to print when the grid holds only fixed rows. Otherwise ReportFormat prints or
    ''' previews vslst, and bChoose is passed on unchanged.
    ''' </summary>
    Private Sub PrintOrPreview(ByVal bPreview As Long, ByVal bChoose As Boolean)
        'PrintOrPreview 0--print;-1-preview
        If vslst.Rows.Count = vslst.Rows.Fixed Then
            Alert("没有需要打印的内容。")
            Exit Sub
        End If
        ReportFormat.DoPrint(vslst, bPreview, bChoose)

    End Sub

    ''' <summary>
    ''' Checks the criteria, rebuilds the day columns, and sends one SQL batch with three
    ''' statements. The first sums consumption per employee into #Temp. The second returns the #Temp
    ''' rows with the layout's filter and sort; these become the data rows. The third returns column
    ''' totals under the same filter; these become a final total row. Returns True only when the
    ''' grid is filled without an exception. The validation exits return before the diary entry is
    ''' written.
    ''' </summary>
    Private Function FillList() As Boolean
        SetStatusText("准备数据...")
        Dim ds As DataSet
        Dim b, bb As Boolean
        Dim BusiPeriod As clsBusiPeriod

        Dim strSql As String

        Dim dtBegin As Date
        Dim strWhere As String
        Dim strWhere2 As String

        BusiPeriod = New clsBusiPeriod
        ' The period must load, and it must belong to the selected business; otherwise nothing is
        ' queried.
        If Not BusiPeriod.FillValue(mDisp.PeriodNo) Then
            Alert("请选择正确的帐期。")
            Exit Function
        End If
        If BusiPeriod.BusiNo <> mDisp.BusiNo Then
            Alert("请选择正确的帐期。")
            Exit Function
        End If

        ' DateDiff counts day boundaries, so a range from the 1st of one month to the 1st of the
        ' next 31-day month gives 31 and is accepted. That range produces 32 days of columns,
        ' which is 96 day columns plus the three total columns.
        If DateDiff(DateInterval.Day, mDisp.BeginDate, mDisp.EndDate) > 31 Then
            Alert("你选择的时间间隔太长了,开始时间和结束时间间隔不能超过31天。")
            Exit Function
        End If

        ' Day columns are rebuilt before the query because SetData below addresses grid columns by
        ' result column name. The SQL aliases (NewConsume, OldConsume or Consume followed by the
        ' date as yyyyMMdd) must find matching grid columns.
        mDisp.InitialColumns()

        mDisp.AddDayColumns(mDisp.BeginDate, mDisp.EndDate)

        Columns = mDisp.Columns
        ReportFormat.InitialColumns(Columns, True, True)
        ' Drops all data rows and keeps the fixed header rows, which SetupFlex then formats for
        ' the new column set.
        vslst.Rows.Count = vslst.Rows.Fixed

        ReportFormat.SetupFlex(vslst)

        ' The three role branches build the same select list. They differ in the order field
        ' joined to pbEmployee (TelSalesNo, SalesNo or DocSalesNo), the role label literal, the
        ' employee-name filter target, and how the user's rights narrow the rows.
        If mDisp.SalesType = Enum_SalesType.TelSales Then
            strSql = "Select TelSales.EmpID As SalesID,"
            strSql = strSql + "TelSales.EmpName As SalesName,"
            strSql = strSql + "SalesType = '" + "约恰员" + "',"
            ' A charge counts as new when its order is dated on or after the period's begin date
            ' and as old when the order is earlier; TotalSum counts both. IsNull turns a missing
            ' PaidIn into 0, and dividing by 100.0 keeps the result decimal instead of
            ' integer-truncated.
            strSql = strSql + "NewTotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " And crOrder.OrderDate >= '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End), "
            strSql = strSql + "OldTotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " And crOrder.OrderDate < '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End), "
            strSql = strSql + "TotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' " _
                + "And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

            ' Adds three columns for each day from BeginDate to EndDate inclusive, each bounded to
            ' that day up to 23:59:59. A three-day range adds nine columns. If BeginDate is after
            ' EndDate the loop adds none.
            dtBegin = mDisp.BeginDate
            While dtBegin <= mDisp.EndDate
                strSql = strSql + ", NewConsume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                    + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                    + " And crOrder.OrderDate >= '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                    + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                strSql = strSql + ", OldConsume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                    + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                    + " And crOrder.OrderDate < '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                    + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                strSql = strSql + ", Consume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                  + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                  + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                dtBegin = dtBegin.AddDays(1)
            End While
            ' The inner join keeps only bill rows whose card number and telephone code match an
            ' order code row. The WHERE conditions on crOrder below then also drop rows the left
            ' join left without an order.
            strSql = strSql + " Into #Temp From " + Me.mDetailTableName + " As BillDetail Inner Join crOrderTelCode On crOrderTelCode.CardNo = BillDetail.CardNo " _
                + " And crOrderTelCode.TelCode = BillDetail.TelCode "
            strSql = strSql + "Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
            strSql = strSql + "Left Join pbEmployee As TelSales On crOrder.TelSalesNo = TelSales.EmpNo "
            strSql = strSql + "Where BillDetail.EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") + "' "
            strSql = strSql + "And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' "
            strSql = strSql + " And crOrder.BusiNo = " + CStr(mDisp.BusiNo) + " "

            'query sales 
            If Not IsEmptyStr(mDisp.TelSalesName) Then
                ' Substring match on the employee name, with single quotes doubled so a quote in
                ' the name stays inside the SQL literal.
                strSql = strSql + " And TelSales.EmpName Like '%" + Replace(mDisp.TelSalesName, "'", "''") + "%' "
            End If
            ' For a user tied to an employee, this branch shows only orders whose TelSalesNo is
            ' the user's own EmpNo. A user whose PartType lacks the TelSales bit gets a status
            ' message and no query.
            If (CurUser.UserRight.IsRelativeToEmp And Not IsEmptyStr(CurUser.UserRight.EmpID)) Then
                'add the telsalesNo and salesno condition
                strWhere = ""
                ' PartType And the role value is a bit test; any nonzero result is read as True.
                If CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.TelSales) Then
                    If Not IsEmptyStr(strWhere) Then strWhere = strWhere & " Or "
                    strWhere = strWhere & " (crOrder.TelSalesNo = " & CurUser.UserRight.EmpNo & ") "
                Else
                    SetStatusText("您不是约洽员，不能查看报表数据。")
                    Exit Function
                End If

                If Not IsEmptyStr(strWhere) Then
                    strSql = strSql + " And (" & strWhere & ") "
                End If
            End If

            ' The order-date window applies only when the checkbox is set, and its end bound
            ' includes the whole last day.
            If mDisp.IsLimitOrderDate Then
                strSql = strSql + " And crOrder.OrderDate Between '" + Format(mDisp.OrderBeginDate, "yyyy-MM-dd") _
                    + "' And '" + Format(mDisp.OrderEndDate, "yyyy-MM-dd 23:59:59") + "' "
            End If

            ' Strictly later than ValidDataBeginDate, so orders dated exactly on that day at
            ' midnight are excluded.
            strSql = strSql + " And crOrder.OrderDate > '" + Format(CurDataParam.ValidDataBeginDate, "yyyy-MM-dd") + "' "

            ' One row per employee. Rows whose order has no matching employee group together under
            ' a NULL SalesID and SalesName.
            strSql = strSql + " Group By TelSales.EmpID, TelSales.EmpName "
        ElseIf mDisp.SalesType = Enum_SalesType.Sales Then
            strSql = "Select Sales.EmpID As SalesID,"
            strSql = strSql + "Sales.EmpName As SalesName,"
            strSql = strSql + "SalesType = '" + "业务员" + "',"
            strSql = strSql + "NewTotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " And crOrder.OrderDate >= '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End), "
            strSql = strSql + "OldTotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " And crOrder.OrderDate < '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End), "
            strSql = strSql + "TotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' " _
                + "And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

            dtBegin = mDisp.BeginDate
            While dtBegin <= mDisp.EndDate
                strSql = strSql + ", NewConsume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                    + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                    + " And crOrder.OrderDate >= '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                    + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                strSql = strSql + ", OldConsume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                    + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                    + " And crOrder.OrderDate < '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                    + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                strSql = strSql + ", Consume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                  + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                  + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                dtBegin = dtBegin.AddDays(1)
            End While
            strSql = strSql + " Into #Temp From " + Me.mDetailTableName + " As BillDetail Inner Join crOrderTelCode On crOrderTelCode.CardNo = BillDetail.CardNo " _
                + " And crOrderTelCode.TelCode = BillDetail.TelCode "
            strSql = strSql + "Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
            strSql = strSql + "Left Join pbEmployee As Sales On crOrder.SalesNo = Sales.EmpNo "
            strSql = strSql + "Where BillDetail.EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") + "' "
            strSql = strSql + "And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' "
            strSql = strSql + " And crOrder.BusiNo = " + CStr(mDisp.BusiNo) + " "

            'query sales 
            If Not IsEmptyStr(mDisp.TelSalesName) Then
                strSql = strSql + " And Sales.EmpName Like '%" + Replace(mDisp.TelSalesName, "'", "''") + "%' "
            End If


            ' Unlike the TelSales branch, every role bit in PartType adds its own condition over
            ' the related-employee list, and the conditions are joined with Or. For example, a
            ' user with both the Sales and DocSales bits sees orders where either field is in the
            ' list.
            If (CurUser.UserRight.IsRelativeToEmp And Not IsEmptyStr(CurUser.UserRight.EmpID)) Then
                'add the telsalesNo and salesno condition
                strWhere = ""
                If CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.TelSales) Then
                    If Not IsEmptyStr(strWhere) Then strWhere = strWhere & " Or "
                    strWhere = strWhere & " (crOrder.TelSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
                End If
                If CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.Sales) Then
                    If Not IsEmptyStr(strWhere) Then strWhere = strWhere & " Or "
                    strWhere = strWhere & " (crOrder.SalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
                End If
                If CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.DocSales) Then
                    If Not IsEmptyStr(strWhere) Then strWhere = strWhere & " Or "
                    strWhere = strWhere & " (crOrder.DocSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
                End If

                If Not IsEmptyStr(strWhere) Then
                    strSql = strSql + " And (" & strWhere & ") "
                End If
            End If
            If mDisp.IsLimitOrderDate Then
                strSql = strSql + " And crOrder.OrderDate Between '" + Format(mDisp.OrderBeginDate, "yyyy-MM-dd") _
                    + "' And '" + Format(mDisp.OrderEndDate, "yyyy-MM-dd 23:59:59") + "' "
            End If

            strSql = strSql + " And crOrder.OrderDate > '" + Format(CurDataParam.ValidDataBeginDate, "yyyy-MM-dd") + "' "
            strSql = strSql + " Group By Sales.EmpID, Sales.EmpName "
        ElseIf mDisp.SalesType = Enum_SalesType.DocSales Then

            ' The DocSales branch mirrors the Sales branch but groups by DocSalesNo. It builds its
            ' rights condition in strWhere2.
            strSql = " Select DocSales.EmpID As SalesID,"
            strSql = strSql + "DocSales.EmpName As SalesName,"
            strSql = strSql + "SalesType = '" + "跟单员" + "',"
            strSql = strSql + "NewTotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " And crOrder.OrderDate >= '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End), "
            strSql = strSql + "OldTotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " And crOrder.OrderDate < '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End), "
            strSql = strSql + "TotalSum=Sum(Case When EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") _
                + "' " _
                + "And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' " _
                + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"


            dtBegin = mDisp.BeginDate
            While dtBegin <= mDisp.EndDate
                strSql = strSql + ", NewConsume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                    + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                    + " And crOrder.OrderDate >= '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                    + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                strSql = strSql + ", OldConsume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                    + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                    + " And crOrder.OrderDate < '" + Format(BusiPeriod.BeginDate, "yyyy-MM-dd") + "' " _
                    + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                strSql = strSql + ", Consume" + Format(dtBegin, "yyyyMMdd") + "="
                strSql = strSql + "Sum(Case When EndTime Between '" + Format(dtBegin, "yyyy-MM-dd") _
                  + "' And '" + Format(dtBegin, "yyyy-MM-dd 23:59:59") + "' " _
                  + " Then IsNull(PaidIn,0) / 100.0 Else 0.0 End)"

                dtBegin = dtBegin.AddDays(1)
            End While

            strSql = strSql + " Into #Temp From " + Me.mDetailTableName + " As BillDetail Inner Join crOrderTelCode On crOrderTelCode.CardNo = BillDetail.CardNo " _
                + " And crOrderTelCode.TelCode = BillDetail.TelCode "
            strSql = strSql + "Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
            strSql = strSql + "Left Join pbEmployee As DocSales On crOrder.DocSalesNo = DocSales.EmpNo "
            strSql = strSql + "Where BillDetail.EndTime Between '" + Format(mDisp.BeginDate, "yyyy-MM-dd") + "' "
            strSql = strSql + "And '" + Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") + "' "
            strSql = strSql + " And crOrder.BusiNo = " + CStr(mDisp.BusiNo) + " "

            'query sales 
            If Not IsEmptyStr(mDisp.TelSalesName) Then
                strSql = strSql + " And DocSales.EmpName Like '%" + Replace(mDisp.TelSalesName, "'", "''") + "%' "
            End If

            If (CurUser.UserRight.IsRelativeToEmp And Not IsEmptyStr(CurUser.UserRight.EmpID)) Then
                'add the telsalesNo and salesno condition
                strWhere2 = ""
                If CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.TelSales) Then
                    If Not IsEmptyStr(strWhere2) Then strWhere2 = strWhere2 & " Or "
                    strWhere2 = strWhere2 & " (crOrder.TelSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
                End If
                If CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.Sales) Then
                    If Not IsEmptyStr(strWhere2) Then strWhere2 = strWhere2 & " Or "
                    strWhere2 = strWhere2 & " (crOrder.SalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
                End If
                If CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.DocSales) Then
                    If Not IsEmptyStr(strWhere2) Then strWhere2 = strWhere2 & " Or "
                    strWhere2 = strWhere2 & " (crOrder.DocSalesNo In " & CurUser.UserRight.GetRelativeEmpsRecNoList & ") "
                End If

                If Not IsEmptyStr(strWhere2) Then
                    strSql = strSql + " And (" & strWhere2 & ") "
                End If
            End If

            If mDisp.IsLimitOrderDate Then
                strSql = strSql + " And crOrder.OrderDate Between '" + Format(mDisp.OrderBeginDate, "yyyy-MM-dd") _
                    + "' And '" + Format(mDisp.OrderEndDate, "yyyy-MM-dd 23:59:59") + "' "
            End If

            strSql = strSql + " And crOrder.OrderDate > '" + Format(CurDataParam.ValidDataBeginDate, "yyyy-MM-dd") + "' "

            strSql = strSql + " Group By DocSales.EmpID, DocSales.EmpName "
        Else
            Alert("请选择营销员角色。")
            Exit Function
        End If
        ' The "1 = 1" lets each optional filter be appended with a leading And. The layout's
        ' filter and sort are written against #Temp's column names, such as SalesID, SalesName and
        ' the day columns. Without a sort, the rows come out ordered by SalesID.
        strSql = strSql + " Select * From #Temp Where 1 = 1 "
        If Not IsEmptyStr(ReportFormat.FilterString()) Then
            strSql = strSql + " And (" & ReportFormat.FilterString() & ")"
        End If
        If Not IsEmptyStr(ReportFormat.SortString()) Then
            strSql = strSql + " Order By " + ReportFormat.SortString()
        Else
            strSql = strSql + " Order By SalesID "
        End If
        ' Totals reuse the same filter so they match the rows shown. An aggregate without Group By
        ' always returns exactly one row, even over no rows (then with NULLs), so
        ' Tables(1).Rows(0) below exists.
        strSql = strSql + " Select NewTotalSum = Sum(NewTotalSum),"
        strSql = strSql + "OldTotalSum = Sum(OldTotalSum),"
        strSql = strSql + "TotalSum = Sum(TotalSum)"

        dtBegin = mDisp.BeginDate
        While dtBegin <= mDisp.EndDate
            strSql = strSql + ",NewConsume" + Format(dtBegin, "yyyyMMdd") + "="
            strSql = strSql + "Sum(NewConsume" + Format(dtBegin, "yyyyMMdd") + ")"

            strSql = strSql + ",OldConsume" + Format(dtBegin, "yyyyMMdd") + "="
            strSql = strSql + "Sum(OldConsume" + Format(dtBegin, "yyyyMMdd") + ")"

            strSql = strSql + ",Consume" + Format(dtBegin, "yyyyMMdd") + "="
            strSql = strSql + "Sum(Consume" + Format(dtBegin, "yyyyMMdd") + ")"

            dtBegin = dtBegin.AddDays(1)
        End While

        strSql = strSql + " From #Temp Where 1 = 1 "

        If Not IsEmptyStr(ReportFormat.FilterString()) Then
            strSql = strSql + " And (" + ReportFormat.FilterString() + ")"
        End If

        ds = GetDataSet(strSql)

        Dim col As DataColumnCollection
        Dim col2 As DataColumnCollection
        Dim dt As DataTable
        Dim dr As DataRow
        Dim i, j, newRow As Integer
        Dim desc As String

        SetStatusText("填写数据...")

        Try

            With vslst
                .Redraw = False

                ' Progress is sized by the data row count only; the total row is not included.
                BeginProgress(ds.Tables(0).Rows.Count)

                col = ds.Tables(0).Columns
                desc = ""
                dt = ds.Tables(1)
                col2 = dt.Columns

                For i = 0 To ds.Tables(0).Rows.Count - 1

                    .Rows.Count += 1
                    newRow = .Rows.Count - 1

                    dr = ds.Tables(0).Rows(i)

                    For j = 0 To ds.Tables(0).Columns.Count - 1
                        ' Values are written by column name, each passed through vDBNull with the
                        ' result column's DataType.
                        .SetData(newRow, col(j).ColumnName, vDBNull(dr.Item(j), col(j).DataType))
                    Next j

                    ' Updates progress at i = 1, 11, 21 and so on, and on the last row. With 25
                    ' rows that means updates at i = 1, 11, 21 and 24.
                    If i Mod 10 = 1 Or i = ds.Tables(0).Rows.Count - 1 Then
                        UpdateProgress(.Rows.Count - .Rows.Fixed)
                    End If
                Next i

                EndProgress()

                ' The total row is appended after the data. The totals result has no SalesName
                ' column, so the label set first stays in place.
                .Rows.Count += 1
                newRow = .Rows.Count - 1

                col = ds.Tables(1).Columns
                dr = ds.Tables(1).Rows(0)
                j = 0
                .SetData(newRow, "SalesName", "合计：")
                For j = 0 To ds.Tables(1).Columns.Count - 1
                    .SetData(newRow, col(j).ColumnName, vDBNull(dr.Item(j), col(j).DataType))
                Next

                ' The total row is excluded from the count. With one fixed row, 12 data rows and
                ' the total row, Rows.Count is 14 and the caption shows 12. With no data rows,
                ' Rows.Count - 1 equals Rows.Fixed and no count is shown.
                Me.Text = Me.CaptionString & IIf(.Rows.Count - 1 = .Rows.Fixed, "", "(共" & CStr(.Rows.Count - .Rows.Fixed - 1) & "条记录)")

                .Redraw = True

                FillList = True

            End With

        Catch ex As Exception
            AlertError(ex)
        Finally
            Try
                ds.Dispose()
            Catch ex As Exception
            End Try
            vslst.Rows.Frozen = ReportFormat.Report.FlexFormat.FrozenRows
            vslst.Redraw = True
            SetStatusText("就绪")
            EndProgress()
        End Try

        ' On success the total row is subtracted from the logged count. On failure the grid may
        ' hold only part of the data, so nothing is subtracted.
        desc = IIf(FillList, "成功", "失败")
        desc = desc + "。记录条数为：" + CStr(vslst.Rows.Count - vslst.Rows.Fixed - IIf(FillList, 1, 0))
        desc = desc + " 其他条件为：" & mDisp.PropertiesListString
        WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "刷新列表", desc)

    End Function

    ''' <summary>
    ''' Creates a fresh ReportFormat. Because the field is WithEvents, the handlers below attach to
    ''' the new instance. The default layout has one fixed header row, no fixed columns, and merging
    ''' limited to fixed cells across all display columns.
    ''' </summary>
    Private Sub InitialReport()
        Dim FlexFormat As ReportSetup.clsFlexFormat

        'create a default report format 
        ReportFormat = New ReportSetup.clsReportFormat
        ReportFormat.Title = Me.Title
        ReportFormat.InitialColumns(Columns, False, False)

        'set up the merge cells
        FlexFormat = ReportFormat.Report.FlexFormat

        With FlexFormat
            .FixedRows = 1
            .FixedCols = 0
            .MergeCells = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly

            .MergeStartCol = 0
            .MergeEndCol = .DisplayColumns.Count

            .MergeStartFixedRow = 0
            .MergeEndFixedRow = 1

        End With

    End Sub

    ''' <summary>
    ''' Prepares the page setup's header and footer symbols; Report_TranslateSymbol supplies their
    ''' text when the report is printed.
    ''' </summary>
    Private Sub InitialInsertSymbols()
        ReportFormat.Report.PageSetup.InitialInsertSymbols()
    End Sub

    ''' <summary>
    ''' On the first call, during Load, builds the report, adds the day columns, and then applies
    ''' the saved criteria and saved format, if any, before marking the format unmodified. Marking
    ''' it unmodified stops Closing from offering to save an untouched layout. Every call then docks
    ''' the format to the form and applies it to vslst. Errors are reported rather than thrown.
    ''' </summary>
    Private Function SetupFlex() As Boolean
        Dim bFormatDocked As Boolean

        Try
            If bFormLoading Then
                'fill ReportFormat List
                InitialReport()

                mDisp.AddDayColumns(mDisp.BeginDate, mDisp.EndDate)
                Columns = mDisp.Columns

                ' Disp and mDisp are the same object, so loaded criteria change what FillList
                ' queries. A saved format is applied only when the criteria load and name a format
                ' that loads.
                If Disp.GetReportCriteria(CurDataParam.LoginUserNo, Me.Title) Then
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

#Region "Form Event"
    ''' <summary>
    ''' Every toolbar and menu tool is routed through DoAction by its Key, so a new tool needs a
    ''' matching case there.
    ''' </summary>
    Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick
        DoAction(e.Tool.Key)
    End Sub

    Private Sub dlgMainList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DoAction("Close")
        End If
    End Sub

    ''' <summary>
    ''' Fills the criteria controls from mDisp. bFormLoading is set first so the change events
    ''' raised while filling the controls do not write back into mDisp. SetupFlex runs before the
    ''' controls are filled, while the flag is set, so that it does its first-time setup.
    ''' </summary>
    Private Sub dlgMainList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim BusiPeriod As clsBusiPeriod
        Dim BusiType As clsBusiType
        Dim od As Infragistics.Win.ValueListItemsCollection
        Try
            bFormLoading = True

            SetuptvType()

            SetupFlex()

            EnableActionTools()

            BusiType = New clsBusiType
            ' The business-type list is filled with a different fourth argument depending on
            ' whether the user holds the Modify right.
            If CurUser.HasRight(Enum_UserRight.Modify, "M_PrePayCardImportData200") Then
                BusiType.Fillucmb(ucmbBusiType, -1, True, -1, True, True)
            Else
                BusiType.Fillucmb(ucmbBusiType, -1, True, 32, True, True)
            End If

            SetUComboListIndex(ucmbBusiType, mDisp.BusiNo)
            ' The detail table depends on the business, so it is chosen here and again whenever
            ' the business type changes.
            mDetailTableName = clsBusiType.GetBillDetailTableName(mDisp.BusiNo)

            uePeriodYear.Value = mDisp.PeriodYear

            BusiPeriod = New clsBusiPeriod
            BusiPeriod.Fillucmb(ucmbPeriod, mDisp.PeriodYear, mDisp.BusiNo, mDisp.PeriodNo)


            od = ucmbSalesType.Items
            od.Clear()
            ' A user tied to an employee gets one fixed role entry and a disabled combo; the
            ' TelSales bit takes precedence. If none of the role bits is set, the list stays empty
            ' and mDisp.SalesType keeps its previous value. Other users can pick any of the three
            ' roles.
            If CurUser.UserRight.IsRelativeToEmp Then
                If CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.TelSales) Then
                    od.Add(CInt(Enum_SalesType.TelSales), "约恰员")
                    mDisp.SalesType = Enum_SalesType.TelSales
                    SetUComboListIndex(ucmbSalesType, CInt(Enum_SalesType.TelSales))
                    'then the user can't change the sales flag
                ElseIf CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.Sales) Or CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.DocSales) Then
                    ' The report groups by one role: the user's own, Sales where the user has both.
                    mDisp.SalesType = IIf(CInt(CurUser.UserRight.PartType) And CInt(Enum_SalesType.Sales), Enum_SalesType.Sales, Enum_SalesType.DocSales)
                    od.Add(CInt(mDisp.SalesType), "跟单员/业务员")
                    SetUComboListIndex(ucmbSalesType, CInt(mDisp.SalesType))
                End If
                ucmbSalesType.Enabled = False
            Else
                od.Add(CInt(Enum_SalesType.TelSales), "约恰员")
                od.Add(CInt(Enum_SalesType.DocSales), "跟单员")
                od.Add(CInt(Enum_SalesType.Sales), "业务员")
                SetUComboListIndex(ucmbSalesType, CInt(mDisp.SalesType))
                ucmbSalesType.Enabled = True
            End If


            udtEndDate.DateTime = mDisp.EndDate
            udtBeginDate.DateTime = mDisp.BeginDate

            chkIsLimitOrderDate.Checked = mDisp.IsLimitOrderDate
            udtOrderBeginDate.Enabled = mDisp.IsLimitOrderDate
            udtOrderEndDate.Enabled = mDisp.IsLimitOrderDate
            udtOrderBeginDate.DateTime = mDisp.OrderBeginDate
            udtOrderEndDate.DateTime = mDisp.OrderEndDate
            txtTelSalesName.Text = mDisp.TelSalesName
            Me.Text = Me.CaptionString

            WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "显示窗口", "成功")

            bFormLoading = False
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' With an edited layout, Yes saves it and Cancel keeps the form open. An unnamed format or a
    ''' failed save also keeps the form open, and No closes without saving. Criteria are saved after
    ''' Disp.FormatNo is updated so the saved format number is stored with them. After that the
    ''' format is undocked and the references are cleared.
    ''' </summary>
    Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim Result As MsgBoxResult

        If ReportFormat.WholeModified Then
            Result = ConfirmCancel("当前报表格式已经被修改，是否保存？")
            If Result = MsgBoxResult.Yes Then
                'make current format be default
                If IsEmptyStr(ReportFormat.FormatName) Then
                    Alert("当前报表格式没有名称，不能保存。请在报表格式管理中为当报表格式设定名称并保存。")
                    e.Cancel = True
                    Exit Sub
                End If

                If Not ReportFormat.Save() Then
                    e.Cancel = True
                    Exit Sub
                End If
                Me.Disp.FormatNo = ReportFormat.FormatNo
                ReportFormat.WholeModified = False
            ElseIf Result = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If

        End If

        Disp.SaveReportCriteria(CurDataParam.LoginUserNo, Me.Title)

        ReportFormat.UnDockToForm(Me)

        ReportFormat = Nothing
        Columns = Nothing
        Disp = Nothing

        WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "关闭窗口")
    End Sub

    ''' <summary>
    ''' Positions are offset by 1 because display column entries are numbered from 1, while grid
    ''' columns are numbered from 0.
    ''' </summary>
    Private Sub vslst_AfterDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vslst.AfterDragColumn
        'when after drag columns
        ReportFormat.Report.DispColumns.SetColEntry(e.Position + 1, e.Col + 1)
    End Sub

    ''' <summary>
    ''' Storing the frozen count in the layout lets it be saved with the format and restored when
    ''' the format is applied.
    ''' </summary>
    Private Sub vslst_AfterFreezeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeColumn
        'when freeze a column,record the cols
        ReportFormat.Report.FlexFormat.FrozenCols = vslst.Cols.Frozen

    End Sub

    ''' <summary>
    ''' FillList reapplies FrozenRows after every refill, so this value survives a reload.
    ''' </summary>
    Private Sub vslst_AfterFreezeRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeRow
        'when freeze a rows,record the rows
        ReportFormat.Report.FlexFormat.FrozenRows = vslst.Rows.Frozen
    End Sub

    ''' <summary>
    ''' Copies the new width into the matching display column by grid column name. Fixed columns and
    ''' columns not in the layout are ignored.
    ''' </summary>
    Private Sub vslst_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterResizeColumn
        Dim objColumn As ReportSetup.clsColumn
        If e.Col < vslst.Cols.Fixed Or e.Col >= vslst.Cols.Count Then Exit Sub
        objColumn = ReportFormat.Report.DispColumns.ItemByName(vslst.Cols(e.Col).Name)
        If objColumn Is Nothing Then Exit Sub
        objColumn.Width = vslst.Cols(e.Col).Width
    End Sub

    ''' <summary>
    ''' Focusing on hover sends mouse-wheel and keyboard input to the grid without a click.
    ''' </summary>
    Private Sub vslst_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.MouseEnter
        vslst.Focus()
    End Sub

    ''' <summary>
    ''' Filter and sort are applied inside the SQL, so any change means a full refill.
    ''' </summary>
    Private Sub ReportFormat_ApplyFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFilter
        FillList()
    End Sub

    Private Sub ReportFormat_ApplyFind(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
        DoFind()
    End Sub

    ''' <summary>
    ''' Loads the chosen format into a temporary object and copies it into the existing
    ''' ReportFormat, so the WithEvents subscription stays on the same instance. A format number
    ''' that fails to load leaves everything unchanged. Choosing the current format number does
    ''' nothing.
    ''' </summary>
    Private Sub ReportFormat_ApplyFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.ApplyFormat
        Dim tmp As ReportSetup.clsReportFormat
        'change report format
        'If no change,return
        If e.FormatNo = ReportFormat.FormatNo Then Exit Sub

        If ReportFormat.WholeModified Then
            'then ask user if the format has been modified to save it or not
            'If Yes,then save the current format, then lookup a new format and apply it
            'If NO,then continue to lookup the new format and apply it
            'If Cancel,then return
        End If

        'apply the new format
        tmp = New ReportSetup.clsReportFormat
        If Not tmp.FillValue(e.FormatNo) Then
            Exit Sub
        End If
        ReportFormat.CopyProperties(tmp)
        ReportFormat.WholeModified = False

        ReportFormat.RefreshFilter(Me)
        ReportFormat.RefreshFind(Me)
        ReportFormat.RefreshSort(Me)
        InitialInsertSymbols()
        ' Recording the number in Disp lets SaveReportCriteria reopen this format next time.
        ' SetupFlex, which after Load does not rebuild the report, then applies it to the grid.
        Me.Disp.FormatNo = tmp.FormatNo

        SetupFlex()
    End Sub

    Private Sub ReportFormat_ApplySort(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplySort
        FillList()
    End Sub

    ''' <summary>
    ''' The new format number is passed back to the sender through the event arguments and stored in
    ''' Disp. The modified flag is cleared only after a successful save.
    ''' </summary>
    Private Sub Report_SaveCurrentFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.SaveCurrentFormat
        ReportFormat.FormatName = e.FormatName
        If Not ReportFormat.Save() Then
            Exit Sub
        End If
        e.FormatNo = ReportFormat.FormatNo
        Me.Disp.FormatNo = ReportFormat.FormatNo
        ReportFormat.WholeModified = False

    End Sub

    ''' <summary>
    ''' Supplies the text for the page symbols. Symbols not listed leave e.Result as the sender set
    ''' it.
    ''' </summary>
    Private Sub Report_TranslateSymbol(ByVal sender As Object, ByVal e As ReportSetup.TranslateSymbolEventArgs) Handles ReportFormat.TranslateSymbol
        Select Case e.Symbol
            Case "#CN"
                e.Result = CStr(ReadSystemParam(Enum_SystemParam.CompanyName))
            Case "#T"
                e.Result = Me.Text
            Case "#R"
                e.Result = CurDataParam.LoginUserID
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the period combo for the current year and business. ucmbBusiType_SelectionChanged
    ''' triggers it through PerformClick.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim BusiPeriod As clsBusiPeriod
        BusiPeriod = New clsBusiPeriod
        BusiPeriod.Fillucmb(ucmbPeriod, mDisp.PeriodYear, mDisp.BusiNo, mDisp.PeriodNo)
    End Sub


    ''' <summary>
    ''' The two order-date pickers are enabled only while the window applies, matching how FillList
    ''' reads IsLimitOrderDate.
    ''' </summary>
    Private Sub chkIsLimitOrderDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsLimitOrderDate.CheckedChanged
        Dim bValid As Boolean

        bValid = Me.bFormLoading Or mDisp Is Nothing
        If bValid Then Exit Sub

        mDisp.IsLimitOrderDate = chkIsLimitOrderDate.Checked

        udtOrderBeginDate.Enabled = mDisp.IsLimitOrderDate
        udtOrderEndDate.Enabled = mDisp.IsLimitOrderDate

    End Sub

    ''' <summary>
    ''' sender.Name is resolved at run time, and the changed control is identified by comparing
    ''' names.
    ''' </summary>
    Private Sub txtPrepayCardNo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelSalesName.ValueChanged, uePeriodYear.ValueChanged
        Dim controlName As String
        Dim bValid As Boolean

        bValid = Me.bFormLoading Or mDisp Is Nothing
        If bValid Then Exit Sub

        controlName = CStr(sender.Name)

        If controlName = txtTelSalesName.Name Then
            mDisp.TelSalesName = CStr(txtTelSalesName.Text)
        ElseIf controlName = uePeriodYear.Name Then
            mDisp.PeriodYear = CInt(uePeriodYear.Value)
        End If

    End Sub

    ''' <summary>
    ''' No selection stores business 0. The period list and detail table name are then refreshed for
    ''' the new business.
    ''' </summary>
    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        Dim bValid As Boolean

        bValid = Me.bFormLoading Or mDisp Is Nothing
        If bValid Then Exit Sub

        With ucmbBusiType

            If .SelectedIndex < 0 Then
                mDisp.BusiNo = 0
            Else
                mDisp.BusiNo = CInt(.SelectedItem.DataValue)
            End If
            btnRefresh.PerformClick()

        End With
        mDetailTableName = clsBusiType.GetBillDetailTableName(mDisp.BusiNo)
    End Sub

    ''' <summary>
    ''' A period that fails to load is stored as 0, which FillList then rejects with a message.
    ''' </summary>
    Private Sub ucmbPeriod_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucmbPeriod.SelectionChanged
        Dim bValid As Boolean
        Dim BusiPeriod As clsBusiPeriod

        bValid = Me.bFormLoading Or mDisp Is Nothing
        If bValid Then Exit Sub

        With ucmbPeriod

            If .SelectedIndex < 0 Then
                mDisp.PeriodNo = 0
            Else
                mDisp.PeriodNo = CInt(.SelectedItem.DataValue)
            End If

        End With

        BusiPeriod = New clsBusiPeriod
        If Not BusiPeriod.FillValue(mDisp.PeriodNo) Then
            mDisp.PeriodNo = 0
        End If

    End Sub

    Private Sub ucmbSalesType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucmbSalesType.SelectionChanged
        Dim bValid As Boolean

        bValid = Me.bFormLoading Or mDisp Is Nothing
        If bValid Then Exit Sub

        ' Stores the role value of the selected item; FillList chooses its query branch from this
        ' value.
        mDisp.SalesType = CType(ucmbSalesType.SelectedItem.DataValue, ComFun.ModuleEnum.Enum_SalesType)

    End Sub

    ''' <summary>
    ''' Dates keep only their day part, so FillList's day loop and its 23:59:59 end bounds always
    ''' cover whole days.
    ''' </summary>
    Private Sub udtBeginDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udtBeginDate.ValueChanged, udtEndDate.ValueChanged, udtOrderBeginDate.ValueChanged, udtOrderEndDate.ValueChanged, txtTelSalesName.ValueChanged, uePeriodYear.ValueChanged
        Dim controlName As String
        Dim bValid As Boolean

        bValid = Me.bFormLoading Or mDisp Is Nothing
        If bValid Then Exit Sub

        controlName = CStr(sender.Name)

        If controlName = udtBeginDate.Name Then
            mDisp.BeginDate = udtBeginDate.DateTime.Date
        ElseIf controlName = udtEndDate.Name Then
            mDisp.EndDate = udtEndDate.DateTime.Date
        ElseIf controlName = udtOrderBeginDate.Name Then
            mDisp.OrderBeginDate = udtOrderBeginDate.DateTime.Date
        ElseIf controlName = udtOrderEndDate.Name Then
            mDisp.OrderEndDate = udtOrderEndDate.DateTime.Date
        ElseIf controlName = txtTelSalesName.Name Then
            mDisp.TelSalesName = CStr(txtTelSalesName.Text)
        ElseIf controlName = uePeriodYear.Name Then
            mDisp.PeriodYear = CInt(uePeriodYear.Value)
        End If
    End Sub

#End Region
End Class
