Imports ComFun
Imports User
Imports User.PSNote

Public Class frmPrepayCardIllegalConsumeForm
    Inherits System.Windows.Forms.Form
    Implements IPSRecordListForm

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

#Region " Fields "
    Event GetFindRecNoList As GetFindStringEventHandler Implements IPSRecordListForm.GetFindRecNoList
    Event GetTypeFilterString As GetFilterStringEventHandler Implements IPSRecordListForm.GetTypeFilterString
    ''' <summary>
    ''' RecordDoAction is raised by DoAction for AddNew, Modify, Delete and View. For AddNew it
    ''' carries record number 0. For the others it carries the number stored in the selected grid
    ''' row's UserData, so a listener must map that number back to its own record.
    ''' </summary>
    Event RecordDoAction As NoteActionEventHandler Implements IPSRecordListForm.RecordDoAction
    Event RecordTypeDoAction As NoteActionEventHandler Implements IPSRecordListForm.RecordTypeDoAction

    Private mCaptionString As String

    ''' <summary>
    ''' Column definitions shared with ReportFormat.InitialColumns. RefreshList reads them by
    ''' 1-based entry, so grid column i is filled from entry i + 1.
    ''' </summary>
    Private mColumns As ReportSetup.clsColumns
    ''' <summary>
    ''' Criteria for the list: business number, illegal-consumption type, sales name, card ID, tel
    ''' code, date range and saved format number. Load copies it into the input controls, the change
    ''' handlers write edits back into it, and FillList builds its query from it.
    ''' </summary>
    Private mDisp As clsPrepayCardIllegalConsume
    Private mIsSplitPage As Boolean
    Private mLookup As Boolean
    ''' <summary>
    ''' LookupID and LookupNo hold the result of the lookup. "OK" sets them to the selected row's
    ''' column-0 text and record number. "Close", Escape, and "OK" with no valid row reset them to
    ''' empty and 0.
    ''' </summary>
    Private mLookupID As String
    Private mLookupNo As Integer
    Private mSelectString As String
    Private mShowTypeList As Boolean
    Private mFilterString As String
    Private mSortString As String
    Private mTitle As String
    Private mTypeNoFieldName As String
    Private mTypeSelectString As String
    ''' <summary>
    ''' Owns the grid layout, filter, sort, find settings and printing. It is created in
    ''' InitialReport and set to Nothing in Closing. Its ApplyFilter and ApplySort events reload the
    ''' data, and ApplyFind repeats the search.
    ''' </summary>
    Private WithEvents ReportFormat As ReportSetup.clsReportFormat

    Private Enum Enum_StatusCol
        OrderID
        OrderDate
        OrderStatus
        CustomerID
        CustomerName
        TelSalesName
        DocSalesName
        SalesName
        TelCodes
    End Enum

#End Region

#Region " Properties "

    Property CaptionString() As String Implements User.PSNote.IPSRecordListForm.CaptionString
        Get
            Return mCaptionString
        End Get
        Set(ByVal Value As String)
            mCaptionString = Value
        End Set
    End Property

    Property Columns() As ReportSetup.clsColumns Implements User.PSNote.IPSRecordListForm.Columns
        Get
            Return mColumns
        End Get
        Set(ByVal Value As ReportSetup.clsColumns)
            mColumns = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter narrows the interface value to clsPrepayCardIllegalConsume, so only that type or
    ''' a subclass can be stored. Load, FillList and the change handlers all depend on the fields of
    ''' that type.
    ''' </summary>
    Property Disp() As User.PSNote.IPSReportCriteria Implements User.PSNote.IPSRecordListForm.Disp
        Get
            Return mDisp
        End Get
        Set(ByVal Value As User.PSNote.IPSReportCriteria)
            mDisp = Value
        End Set
    End Property

    Property IsSplitPage() As Boolean Implements User.PSNote.IPSRecordListForm.IsSplitPage
        Get
            Return mIsSplitPage
        End Get
        Set(ByVal Value As Boolean)
            mIsSplitPage = Value
        End Set
    End Property

    Public Sub DisposeForm() Implements IPSRecordListForm.DisposeForm
        Dispose()
    End Sub

    ''' <summary>
    ''' Moves the grid selection for a navigation button and returns the record number from the new
    ''' row's UserData through lNo. A result of 0 means the move was impossible: already on the
    ''' first or last data row, or an unknown button. For Specified with no matching row, lNo keeps
    ''' the caller's value and the selection stays put.
    ''' </summary>
    Sub GetNoFromMainList(ByVal MoveButton As ComFun.Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements User.PSNote.IPSRecordListForm.GetNoFromMainList
        Try
            With vslst
                Select Case MoveButton
                    Case Enum_MoveButton.First
                        ' With one fixed row, the first data row is index 1. If it is already
                        ' selected, the caller receives 0 and the selection is left unchanged.
                        If .Row = .Rows.Fixed Then
                            lNo = 0
                            Exit Select
                        Else
                            .Row = .Rows.Fixed
                        End If

                        lNo = CType(.Rows(.Row).UserData, Integer)
                    Case Enum_MoveButton.Previous
                        ' With Fixed = 1 and Row = 1, there is no row above, so the result is 0.
                        ' With Row = 3 the selection moves to row 2 and returns that row's record
                        ' number.
                        If .Row > .Rows.Fixed Then
                            .Row -= 1
                        Else
                            lNo = 0
                            Exit Select
                        End If

                        lNo = CType(.Rows(.Row).UserData, Integer)
                    Case Enum_MoveButton.Next
                        ' The last data row is Rows.Count - 1. For example, with 5 rows (1 header
                        ' + 4 data) and Row = 4, Next returns 0.
                        If .Row < .Rows.Count - 1 Then
                            .Row += 1
                        Else
                            lNo = 0
                            Exit Select
                        End If

                        lNo = CType(.Rows(.Row).UserData, Integer)
                    Case Enum_MoveButton.Last
                        If .Row = .Rows.Count - 1 Then
                            lNo = 0
                            Exit Select
                        Else
                            .Row = .Rows.Count - 1
                        End If

                        lNo = CType(.Rows(.Row).UserData, Integer)
                    Case Enum_MoveButton.Specified
                        Dim intRowNo As Integer

                        ' The scan starts at row 1, which matches the single fixed header row that
                        ' InitialReport configures. Column 0 holds the ID that "OK" also returns
                        ' as LookupID.
                        For intRowNo = 1 To .Rows.Count - 1
                            ' The Text compare method makes the match case-insensitive. "ab12" and
                            ' "AB12" are treated as the same ID.
                            If StrComp(.Item(intRowNo, 0), strID, CompareMethod.Text) = 0 Then
                                .Row = intRowNo
                                lNo = CType(.Rows(.Row).UserData, Integer)
                                Exit For
                            End If
                        Next intRowNo
                    Case Else
                        lNo = 0
                End Select

                ' When the selected row's Visible flag is off, it is made the grid's top row.
                If Not .Rows(.Row).Visible Then
                    .TopRow = .Row
                End If
            End With
        Catch ex As Exception
            ' Errors are reported to the user and not rethrown, so the caller then sees whatever
            ' value lNo held at the point of failure.
            ModuleCommonFunction.AlertError(ex)
        End Try
    End Sub

    Property Lookup() As Boolean Implements User.PSNote.IPSRecordListForm.Lookup
        Get
            Return mLookup
        End Get
        Set(ByVal Value As Boolean)
            mLookup = Value
        End Set
    End Property

    Property LookupID() As String Implements User.PSNote.IPSRecordListForm.LookupID
        Get
            Return mLookupID
        End Get
        Set(ByVal Value As String)
            mLookupID = Value
        End Set
    End Property

    Property LookupNo() As Integer Implements User.PSNote.IPSRecordListForm.LookupNo
        Get
            Return mLookupNo
        End Get
        Set(ByVal Value As Integer)
            mLookupNo = Value
        End Set
    End Property

    Property MdiParentForm() As System.Windows.Forms.Form Implements User.PSNote.IPSRecordListForm.MdiParentForm
        Get
            Return Me.MdiParent
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            Me.MdiParent = Value
        End Set
    End Property


    ''' <summary>
    ''' Called after a record is added or changed. If the selected row already holds c's record
    ''' number, that row is overwritten in place; otherwise a new row is appended for it. Every grid
    ''' column is then filled from the property of c named by the matching column entry.
    ''' </summary>
    Sub RefreshList(ByVal c As IPSNote, ByVal Columns As ReportSetup.clsColumns) Implements User.PSNote.IPSRecordListForm.RefreshList
        Dim intColNo As Integer

        With vslst

            ' A Row outside the data range, for example -1 when nothing is selected, is moved to
            ' the last fixed row. This keeps .Rows(.Row) a valid index for the comparison below,
            ' which then normally leads to appending a new row.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then .Row = .Rows.Fixed - 1

            ' Equals is applied to the boxed UserData, so the stored value must have the same type
            ' and value as RecNo to count as the same record.
            If Not c.RecNo.Equals(.Rows(.Row).UserData) Then
                .Rows.Count += 1
                .Row = .Rows.Count - 1
                .Rows(.Row).UserData = c.RecNo
                If Not .Rows(.Row).Visible Then .TopRow = .Row
            End If

            '填充电话单
            For intColNo = 0 To .Cols.Count - 1
                ' Grid columns are 0-based and the column entries are 1-based. With 3 columns,
                ' grid columns 0, 1 and 2 take the properties named by entries 1, 2 and 3. The
                ' grid therefore needs no more columns than there are entries.
                .Item(.Row, intColNo) = CType(c.Properties(Columns.ItemByEntry(intColNo + 1).ColName).PropertyValue, Object)
            Next intColNo
        End With
    End Sub

    Property SelectString() As String Implements User.PSNote.IPSRecordListForm.SelectString
        Get
            Return mSelectString
        End Get
        Set(ByVal Value As String)
            mSelectString = Value
        End Set
    End Property

    Public Sub ShowAsMDIChild() Implements IPSRecordListForm.ShowAsMDIChild
        Show()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the form closes, so LookupNo and LookupID set by "OK" or "Close" can
    ''' be read as soon as this returns.
    ''' </summary>
    Public Sub ShowDlg() Implements IPSRecordListForm.ShowDlg
        ShowDialog()
    End Sub


    Property ShowTypeList() As Boolean Implements User.PSNote.IPSRecordListForm.ShowTypeList
        Get
            Return mShowTypeList
        End Get
        Set(ByVal Value As Boolean)
            mShowTypeList = Value
        End Set
    End Property

    Property FilterString() As String Implements User.PSNote.IPSRecordListForm.FilterString
        Get
            Return mFilterString
        End Get
        Set(ByVal Value As String)
            mFilterString = Value
        End Set
    End Property

    Property SortString() As String Implements User.PSNote.IPSRecordListForm.SortString
        Get
            Return mSortString
        End Get
        Set(ByVal Value As String)
            mSortString = Value
        End Set
    End Property
    
    Property Title() As String Implements User.PSNote.IPSRecordListForm.Title
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    Property TypeNoFieldName() As String Implements User.PSNote.IPSRecordListForm.TypeNoFieldName
        Get
            Return mTypeNoFieldName
        End Get
        Set(ByVal Value As String)
            mTypeNoFieldName = Value
        End Set
    End Property

    Property TypeSelectString() As String Implements User.PSNote.IPSRecordListForm.TypeSelectString
        Get
            Return mTypeSelectString
        End Get
        Set(ByVal Value As String)
            mTypeSelectString = Value
        End Set
    End Property

    ''' <summary>
    ''' The form has no type tree, so callers asking the interface for one always receive Nothing.
    ''' </summary>
    ReadOnly Property TypeControl() As Infragistics.Win.UltraWinTree.UltraTree Implements User.PSNote.IPSRecordListForm.TypeControl
        Get
            Return Nothing
        End Get
    End Property

    ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid Implements User.PSNote.IPSRecordListForm.ListControl
        Get
            Return vslst
        End Get
    End Property
#End Region

#Region "Subroutines"
    ''' <summary>
    ''' True only while Load runs. The value-changed handlers test it so that filling the controls
    ''' from mDisp does not write back into mDisp. SetupFlex tests it to do its one-time report
    ''' initialization.
    ''' </summary>
    Private bFormLoading As Boolean
    Private bMouseDown As Boolean
    Private bColumnSelected As Boolean
    ''' <summary>
    ''' Billing-detail table used in the FROM clause of every FillList query. Load and a business
    ''' change replace it with GetBillDetailTableName for the current business number.
    ''' </summary>
    Private mDetailTableName As String = "crBillDetailNew"

    ''' <summary>
    ''' Central dispatcher, keyed by toolbar tool keys and also called by the Refresh button and the
    ''' Escape key. Any key not listed here is ignored.
    ''' </summary>
    Private Sub DoAction(ByVal strAction As String)
        Select Case strAction
            Case "Print"
                DoPrint()
            Case "Preview"
                DoPrintPreview()
            Case "AddNew"
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.AddNew, 0))
            Case "Modify"
                ' Modify, View and "OK" need a selected data row (Fixed through Count - 1).
                ' Otherwise Modify and View do nothing, and "OK" clears the lookup result.
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub

                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.Modify, CType(vslst.Rows(vslst.Row).UserData, Integer)))
            Case "Delete"
                ' The delete confirmation comes before the row check. The event is raised only
                ' when the user agrees and a data row is selected.
                If Not Confirm("是否删除指定的记录？", False) Then Exit Sub
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.Delete, CType(vslst.Rows(vslst.Row).UserData, Integer)))
            Case "CopyVS"
                CopyVSToClipBoard(vslst)
            Case "SelectAll"
                ' The selection starts at row 0, so the header row is included along with every
                ' data row and column.
                vslst.Select(0, 0, vslst.Rows.Count - 1, vslst.Cols.Count - 1)
            Case "ExportData"
                ExportVSToFile(vslst)
            Case "PageSetup"
                ' The layout is reapplied to the grid only when the page-setup dialog returns
                ' True.
                If ReportFormat.DoPageSetup() Then
                    ReportFormat.SetupFlex(vslst)
                End If
            Case "View"
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.View, CType(vslst.Rows(vslst.Row).UserData, Integer)))
            Case "Find"
                DoFind()
            Case "Refresh"
                FillList()
            ' Closing the form goes through the Closing handler, so a modified report format can
            ' still cancel the close after the lookup values are set.
            Case "OK"
                If vslst.Row >= vslst.Rows.Fixed And vslst.Row <= vslst.Rows.Count - 1 Then
                    Me.LookupNo = CType(vslst.Rows(vslst.Row).UserData, Integer)
                    Me.LookupID = CType(vslst.Item(vslst.Row, 0), String)
                Else
                    Me.LookupID = String.Empty
                    Me.LookupNo = 0
                End If
                Me.Close()
            Case "AutoSizeColWidth"
                ReportFormat.AutoSizeColWidth(vslst)
            ' Replaces the flex format with a new default and re-initializes the columns without a
            ' saved format. It then clears the grid down to its header row before rebuilding the
            ' layout and reloading the data, so no rows from the old layout remain.
            Case "ResetFormat"
                ReportFormat.Report.PageSetup.FlexFormat = New ReportSetup.clsFlexFormat
                ReportFormat.InitialColumns(Columns, False, False)

                'Clear VS
                vslst.Rows.Count = vslst.Rows.Fixed
                SetupFlex()
                FillList()
            Case "Close"
                Me.LookupNo = 0
                Me.LookupID = String.Empty
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Searches the grid column by column and remembers the last hit in mLastFindRow and
    ''' mLastFindCol. In continue mode the next search resumes after that hit. In the start column
    ''' the search runs downward from the start row; every later column is searched from the first
    ''' data row.
    ''' </summary>
    Private Sub DoFind()
        Dim objFind As ReportSetup.clsFindString

        ' Nothing is searched when there is no report format, when no find settings are returned,
        ' or when the search text or the grid is empty. Status text reports the last two cases.
        If ReportFormat Is Nothing Then Exit Sub
        objFind = ReportFormat.FindString()
        If objFind Is Nothing Then Exit Sub

        If IsEmptyStr(objFind.FindString) Then
            SetStatusText("查找内容为空，不能进行查找。")
            Exit Sub
        End If

        With vslst
            If .Rows.Count = .Rows.Fixed Then
                SetStatusText("列表内容为空，不能进行查找。")
                Exit Sub
            End If

            Dim lng_row As Long
            Dim lng_col As Integer
            Dim lng_FindRow As Long

            lng_FindRow = -1
            ' From-first mode always starts at the first data row of the first non-fixed column,
            ' whatever the previous hit was.
            If ReportFormat.FindString().FindFrom = ReportSetup.Enum_FindFrom.FromFirst Then
                lng_row = .Rows.Fixed
                mLastFindCol = .Cols.Fixed
            Else
                ' The last hit was in the bottom-right cell, so the search wraps to the top-left
                ' data cell.
                If mLastFindRow >= .Rows.Count - 1 And _
                    mLastFindCol >= .Cols.Count - 1 Then
                    'Last FindRows And LastFindCols is The Last Find Content's Cell Position
                    lng_row = .Rows.Fixed
                    mLastFindCol = .Cols.Fixed
                ElseIf mLastFindCol = -1 Or _
                    mLastFindRow = -1 Then
                    'LastFindCol or LastFindRow is Initial Value
                    lng_row = .Rows.Fixed
                    mLastFindCol = .Cols.Fixed
                ElseIf mLastFindCol < .Cols.Count - 1 And _
                    mLastFindRow >= .Rows.Count - 1 Then
                    mLastFindCol += 1
                    lng_row = .Rows.Fixed
                ElseIf mLastFindRow < .Rows.Count - 1 And _
                    mLastFindCol <= .Cols.Count - 1 Then
                    lng_row = mLastFindRow + 1
                End If
            End If

            For lng_col = mLastFindCol To .Cols.Count - 1
                If lng_col = mLastFindCol Then
                    ' The arguments are the text, start row, column, case sensitivity and
                    ' full-cell match. The final False is the grid's wrap flag, so each column
                    ' search stops at the last row instead of looping back.
                    lng_FindRow = .FindRow(objFind.FindString, _
                                                lng_row, _
                                                lng_col, _
                                                objFind.IsCaseSensitive, _
                                                objFind.IsFullMatch, _
                                                False)
                Else
                    lng_FindRow = .FindRow(objFind.FindString, _
                                            .Rows.Fixed, _
                                            lng_col, _
                                            objFind.IsCaseSensitive, _
                                            objFind.IsFullMatch, _
                                            False)
                End If
                If lng_FindRow <> -1 Then
                    .Row = lng_FindRow
                    .Col = lng_col
                    mLastFindRow = lng_FindRow
                    mLastFindCol = lng_col
                    ' Row and column are shown 1-based, counting data rows only. With one fixed
                    ' row, a hit at grid row 5 and column index 2 is reported as row 5, column 3.
                    SetStatusText("内容已经找到，在第" & _
                                            CStr(lng_FindRow - .Rows.Fixed + 1) & _
                                            "行第" & _
                                            CStr(lng_col + 1) & _
                                            "列。")
                    If Not .Rows(lng_FindRow).Visible Then
                        .TopRow = .Row
                    End If
                    If Not .Cols(lng_col).Visible Then
                        .LeftCol = .Col
                    End If
                    Exit Sub
                End If
            Next

            ' After a full miss, both positions are reset to -1, so the next continue search
            ' starts from the top.
            mLastFindRow = -1
            mLastFindCol = -1

            SetStatusText("没有找到内容。")
        End With
    End Sub

    Private Sub DoPrint()
        ' A value of 0 means print; DoPrintPreview passes -1, and PrintOrPreview treats any
        ' nonzero value as preview. Both pass True for bChoose.
        PrintOrPreview(0, True)
    End Sub

    Private Sub DoPrintPreview()
        PrintOrPreview(-1, True)
    End Sub

    ''' <summary>
    ''' Enables toolbar buttons and menu items according to the current user's rights on this form's
    ''' Title. Add, Modify, Delete and View each control both a toolbar button and an Edit-menu
    ''' item.
    ''' </summary>
    Private Sub EnableActionTools()
        Dim bEnable As Boolean
        Dim oMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool

        '编辑权限
        bEnable = CurUser.HasRight(Enum_UserRight.Add, Me.Title, -1, False)
        oMenu = CType(Me.uMenu.Toolbars("MainMenu").Tools("MainEdit"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
        Me.uMenu.Toolbars("Toolbar").Tools("AddNew").SharedProps.Enabled = bEnable
        oMenu.Tools("AddNew").SharedProps.Enabled = bEnable

        '修改权限
        bEnable = CurUser.HasRight(Enum_UserRight.Modify, Me.Title, -1, False)
        Me.uMenu.Toolbars("Toolbar").Tools("Modify").SharedProps.Enabled = bEnable
        oMenu.Tools("Modify").SharedProps.Enabled = bEnable

        '删除权限
        bEnable = CurUser.HasRight(Enum_UserRight.Delete, Me.Title, -1, False)
        Me.uMenu.Toolbars("Toolbar").Tools("Delete").SharedProps.Enabled = bEnable
        oMenu.Tools("Delete").SharedProps.Enabled = bEnable


        '查看权限
        bEnable = CurUser.HasRight(Enum_UserRight.View, Me.Title, -1, False)
        Me.uMenu.Toolbars("Toolbar").Tools("View").SharedProps.Enabled = bEnable
        oMenu.Tools("View").SharedProps.Enabled = bEnable

        '复制权限
        bEnable = CurUser.HasRight(Enum_UserRight.Copy, Me.Title, -1, False)
        ' The Copy right governs both CopyVS and the File menu's ExportData, because bEnable is
        ' not recomputed between them.
        oMenu.Tools("CopyVS").SharedProps.Enabled = bEnable

        '文件菜单
        oMenu = CType(Me.uMenu.Toolbars("MainMenu").Tools("MainFile"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)
        '导出权限
        oMenu.Tools("ExportData").SharedProps.Enabled = bEnable

        '打印权限
        bEnable = CurUser.HasRight(Enum_UserRight.Print, Me.Title, -1, False)
        ' The Print right enables both print and print preview, on the toolbar and in the File
        ' menu.
        Me.uMenu.Toolbars("Toolbar").Tools("Print").SharedProps.Enabled = bEnable
        oMenu.Tools("Print").SharedProps.Enabled = bEnable
        '打印预览权限
        Me.uMenu.Toolbars("Toolbar").Tools("Preview").SharedProps.Enabled = bEnable
        oMenu.Tools("Preview").SharedProps.Enabled = bEnable
    End Sub

    ''' <summary>
    ''' An empty grid (only header rows) triggers an alert and nothing is printed. Otherwise the
    ''' value passed as bPreview is turned into a Boolean by comparing it with 0.
    ''' </summary>
    Private Sub PrintOrPreview(ByVal bPreview As Long, ByVal bChoose As Boolean)

        If vslst.Rows.Count = vslst.Rows.Fixed Then
            Alert("没有需要打印的内容。")
            Exit Sub
        End If

        ReportFormat.DoPrint(vslst, bPreview <> 0, bChoose)
    End Sub

    ''' <summary>
    ''' Builds one SQL query for the selected illegal type, then appends an employee restriction,
    ''' the user filter and the sort. It loads the result and copies each row into the grid by
    ''' column name. It returns True when filling finishes; after a caught error it returns the
    ''' default False.
    ''' </summary>
    Private Function FillList() As Boolean
        Dim strSql As String
        Dim rsData As DataSet
        Dim rsColumns As DataColumnCollection
        Dim rsrow As DataRow
        Dim lng_RowNo, lng_ColNo As Integer

        strSql = ""

        SetStatusText("准备数据...")
        ' The grid is cleared to its header row before the query, so even a failed load shows no
        ' stale rows.
        vslst.Rows.Count = vslst.Rows.Fixed
        Select Case mDisp.IllegalType
            ' Lists billing-detail calls on this business's cards whose TelCode appears in no
            ' order's tel-code list for the business. Results are grouped per salesperson, card
            ' and TelCode, with the earliest BeginTime.
            Case Enum_IllegalType.CallerIsNotRegisted
                strSql = "Select pbEmployee.EmpName As SalesName, crPrepayCard.CardID, TelCode , Min(BeginTime) As BeginTime "
                strSql &= "From " & mDetailTableName & " As BillDetail Left Join crPrepayCard On crPrepaycard.CardNo = BillDetail.CardNo "
                strSql &= "Left Join pbEmployee On pbEmployee.EmpNo = crPrepayCard.SalesNo "
                strSql &= "Where crPrepayCard.BusiNo = " & mDisp.BusiNo & _
                          " And TelCode Not In (Select Distinct TelCode From crOrderTelCode " & _
                                                    "Inner Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo " & _
                                                    "Where crOrder.BusiNo = " & mDisp.BusiNo & ") "

                '赋值给查询语句
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.SalesName) Then
                    ' Each optional text filter is added only when its criteria field is not
                    ' empty. The text is turned into an IN list by ConvertStringToSqlInStringList.
                    strSql &= " And pbEmployee.EmpName In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.SalesName) & ") "
                End If
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.TelCode) Then
                    strSql &= " And BillDetail.TelCode In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.TelCode) & ") "
                End If
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.CardID) Then
                    strSql &= " And crPrepayCard.CardID In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.CardID) & ") "
                End If
                ' The range filters on EndTime from the start of BeginDate to 23:59:59 on EndDate.
                ' A one-day range D to D therefore covers the whole of day D.
                If mDisp.IsLimitDate Then
                    strSql &= " And BillDetail.EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & _
                              "'  And '" & Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") & "' "
                End If

                strSql &= "Group By pbEmployee.EmpName, crPrepayCard.CardID, TelCode "
                ' The outer SELECT adds an empty OrderID so that this result has the same OrderID
                ' column as the cancelled-order case. Its "Where 1 = 1" lets later conditions
                ' always start with " And".
                strSql = "Select A.*, OrderID = '' From (" & strSql & ") As A Where 1 = 1 "
            ' Lists calls whose TelCode belongs to some order of this business but whose card and
            ' TelCode pair has no crOrderTelCode row.
            Case Enum_IllegalType.CallerBingTheWrongCard
                strSql = "Select pbEmployee.EmpName As SalesName, crPrepayCard.CardID, "
                strSql &= "BillDetail.TelCode , Min(BillDetail.BeginTime) As BeginTime "
                strSql &= "From " & mDetailTableName & " As BillDetail Left Join crPrepayCard On crPrepayCard.CardNo = BillDetail.CardNo "
                strSql &= "Left Join crOrderTelCode On crOrderTelCode.CardNo = BillDetail.CardNo 	And crOrderTelCode.TelCode = BillDetail.TelCode "
                strSql &= "Left Join pbEmployee On pbEmployee.EmpNo = crPrepayCard.SalesNo "
                strSql &= "Where BillDetail.TelCode In (Select Distinct TelCode  From crOrderTelCode " & _
                                                        "Inner Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo  " & _
                                                        "Where crOrder.BusiNo = " & mDisp.BusiNo & ")"

                ' The left join on both CardNo and TelCode yields a null OrderNo exactly when no
                ' order links that card to that number. This test keeps only those rows.
                strSql &= " And crOrderTelCode.OrderNo Is Null "
                strSql &= " And crPrepayCard.BusiNo = " & mDisp.BusiNo & " "

                '赋值给查询语句
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.SalesName) Then
                    strSql &= " And pbEmployee.EmpName In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.SalesName) & ") "
                End If
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.TelCode) Then
                    strSql &= " And BillDetail.TelCode In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.TelCode) & ") "
                End If
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.CardID) Then
                    strSql &= " And crPrepayCard.CardID In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.CardID) & ") "
                End If
                If mDisp.IsLimitDate Then
                    strSql &= " And BillDetail.EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & _
                              "'  And '" & Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") & "' "
                End If

                strSql &= " Group By pbEmployee.EmpName, crPrepayCard.CardID, BillDetail.TelCode "
                strSql = "Select A.*, OrderID = '' From (" & strSql & ") As A Where 1 = 1 "
            ' Lists calls whose card and TelCode pair is linked to an order of this business whose
            ' OrderStatus is neither 2 nor 4. The real OrderID is part of the grouping.
            Case Enum_IllegalType.OrderHasBeenCanceled
                strSql = "Select crOrder.OrderID,pbEmployee.EmpName As SalesName, crPrepaycard.CardID, "
                strSql &= "BillDetail.TelCode, Min(BillDetail.BeginTime) As BeginTime "
                strSql &= "From " & mDetailTableName & " As BillDetail Inner Join crOrderTelCode On crOrderTelCode.CardNo = BillDetail.CardNo 	And crOrderTelCode.TelCode = BillDetail.TelCode " & _
                                    "Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo " & _
                                    "Left Join crPrepayCard On crPrepayCard.CardNo = BillDetail.CardNo " & _
                                    "Left Join pbEmployee On pbEmployee.EmpNo = crPrepayCard.SalesNo "
                strSql &= "Where crPrepayCard.BusiNo = " & mDisp.BusiNo & " "
                strSql &= " And crOrder.OrderStatus Not In(2,4) "
                strSql &= " And crOrder.BusiNo = " & mDisp.BusiNo & " "

                '赋值给查询语句
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.SalesName) Then
                    strSql &= " And pbEmployee.EmpName In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.SalesName) & ") "
                End If
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.TelCode) Then
                    strSql &= " And BillDetail.TelCode In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.TelCode) & ") "
                End If
                If Not ModuleCommonFunction.IsEmptyStr(mDisp.CardID) Then
                    strSql &= " And crPrepayCard.CardID In(" & ModuleCommonFunction.ConvertStringToSqlInStringList(mDisp.CardID) & ") "
                End If
                If mDisp.IsLimitDate Then
                    strSql &= " And BillDetail.EndTime Between '" & Format(mDisp.BeginDate, "yyyy-MM-dd") & _
                              "'  And '" & Format(mDisp.EndDate, "yyyy-MM-dd 23:59:59") & "' "
                End If

                strSql &= " Group By crOrder.OrderID, pbEmployee.EmpName, crPrepayCard.CardID, BillDetail.TelCode "
                ' OrderID already comes from the inner query here, so the wrapper adds only "Where
                ' 1 = 1".
                strSql = "Select A.* From (" & strSql & ") As A Where 1 = 1 "
        End Select
        ' For users whose rights are tied to an employee with a non-empty EmpID, rows are limited
        ' to related salespeople. This applies only if the role mask contains the sales,
        ' document-sales or tel-sales bit.
        If CurUser.UserRight.IsRelativeToEmp And Not IsEmptyStr(CurUser.UserRight.EmpID) Then
            ' Each test masks PartType with one flag. A PartType holding both PartTypeSales and
            ' other bits still passes the first test.
            If ((CurUser.UserRight.PartType And Enum_UserRightPartType.PartTypeSales) = Enum_UserRightPartType.PartTypeSales) Or _
                ((CurUser.UserRight.PartType And Enum_UserRightPartType.PartTypeDocSales) = Enum_UserRightPartType.PartTypeDocSales) Or _
                ((CurUser.UserRight.PartType And Enum_UserRightPartType.PartTypeTelSales) = Enum_UserRightPartType.PartTypeTelSales) Then
                ' SalesName is the alias produced by the inner query, so it can be filtered in the
                ' outer WHERE of every case.
                strSql &= " And SalesName In " & CurUser.UserRight.GetRelativeEmpsRecNameList & " "
            End If
        End If

        If Not ModuleCommonFunction.IsEmptyStr(ReportFormat.FilterString) Then
            ' The user filter is wrapped in parentheses so that any OR inside it cannot widen the
            ' business and employee conditions.
            strSql &= " And (" & ReportFormat.FilterString & ")"
        End If
        If Not ModuleCommonFunction.IsEmptyStr(ReportFormat.SortString) Then
            ' The sort goes last because ORDER BY must follow every WHERE condition.
            strSql &= " Order By " & ReportFormat.SortString
        End If

        rsData = ModuleCommonFunction.GetDataSet(strSql)

        SetStatusText("填写数据...")
        Try
            With vslst
                ' Redraw is off during the bulk insert. The Finally block turns it back on, even
                ' after an error.
                .Redraw = False


                ModuleMDIForm.BeginProgress(rsData.Tables(0).Rows.Count)
                rsColumns = rsData.Tables(0).Columns
                For lng_RowNo = 0 To rsData.Tables(0).Rows.Count - 1
                    .Rows.Count += 1
                    Dim intRow As Integer = .Rows.Count - 1

                    rsrow = rsData.Tables(0).Rows(lng_RowNo)
                    For lng_ColNo = 0 To rsData.Tables(0).Columns.Count - 1
                        ' Values are placed by column name, so each column name in the dataset
                        ' must match a grid column name. Each value first passes through vDBNull
                        ' with the column's data type.
                        .SetData(intRow, rsColumns(lng_ColNo).ColumnName, vDBNull(rsrow(lng_ColNo), rsColumns(lng_ColNo).DataType))
                    Next
                    ' Progress is updated when the row index mod 10 equals 1 and on the last row,
                    ' so at indexes 1, 11, 21 and so on. The value reported is the number of data
                    ' rows added so far.
                    If lng_RowNo Mod 10 = 1 Or lng_RowNo = rsData.Tables(0).Rows.Count - 1 Then
                        ModuleMDIForm.UpdateProgress(.Rows.Count - .Rows.Fixed)
                    End If
                Next

                ModuleMDIForm.EndProgress()

                ' When rows were loaded, the caption gets a total count: 25 data rows append
                ' "(共25条记录)". An empty result leaves the bare caption.
                Me.Text = CaptionString & IIf(.Rows.Count = .Rows.Fixed, "", "(共" & (.Rows.Count - .Rows.Fixed) & "条记录)")

                FillList = True
                .Redraw = True
            End With
        Catch ex As Exception
            AlertError(ex)
        Finally
            ' Dispose has its own Try so that a failure while releasing the dataset cannot prevent
            ' the cleanup steps below it.
            Try
                rsData.Dispose()
            Catch ex As Exception
            End Try
            ' Frozen rows are reapplied from the saved flex format after every fill. The status
            ' returns to ready whether or not filling succeeded.
            vslst.Rows.Frozen = ReportFormat.Report.FlexFormat.FrozenRows
            vslst.Redraw = True
            SetStatusText("就绪")
            ModuleMDIForm.EndProgress()
        End Try
    End Function

    ''' <summary>
    ''' Creates a new report format for this Title and Columns with one fixed header row and no
    ''' fixed columns. Spill merging spans from column 0 to the display-column count, across header
    ''' rows 0 to 1.
    ''' </summary>
    Private Sub InitialReport()

        ReportFormat = New ReportSetup.clsReportFormat
        ReportFormat.Title = Title
        ReportFormat.InitialColumns(Columns, False, False)

        With ReportFormat.Report.FlexFormat
            .FixedRows = 1
            .FixedCols = 0
            .MergeCells = C1.Win.C1FlexGrid.AllowMergingEnum.Spill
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
    ''' On the first call during Load, this builds the report, loads the user's saved criteria for
    ''' this Title and applies their saved format when it loads. Every call then docks the format to
    ''' the form and applies it to the grid. Disp, Columns and Title must be set before the form
    ''' loads.
    ''' </summary>
    Private Function SetupFlex() As Boolean
        Try
            If bFormLoading Then
                InitialReport()

                '将用户上次的设置填入到查询对象中
                If Disp.GetReportCriteria(CurDataParam.LoginUserNo, Title) Then
                    '根据查询对象，将查询对象中的报表格式(FormatNo)设置填入到显示对象中
                    If ReportFormat.FillValue(Disp.FormatNo) Then
                        ReportFormat.InitialColumns(Columns, True, False)
                    End If
                End If

                '初始化特殊符号 以及 形成报表格式文件名
                InitialInsertSymbols()
                ' Marks the freshly loaded format as unmodified, so closing the form does not ask
                ' to save a format the user never changed.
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

    Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick
        ' Tool keys are used directly as DoAction strings, so a tool's key must match one of the
        ' cases there.
        DoAction(e.Tool.Key)
    End Sub

    Private Sub dlgMainList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through "Close", which clears the lookup result before closing.
        If e.KeyCode = Keys.Escape Then DoAction("Close")
    End Sub

    ''' <summary>
    ''' The order matters. The loading flag is set first so the change handlers ignore control
    ''' setup, and the grid layout comes before the controls are filled from mDisp. Data is not
    ''' loaded here: the grid stays empty until Refresh, a filter or a sort calls FillList.
    ''' </summary>
    Private Sub dlgMainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.bFormLoading = True

            SetuptvType()

            SetupFlex()

            EnableActionTools()

            Dim oBusiType As New Maintain.clsBusiType
            '获取可以录入和建立新订单的业务
            If CurUser.HasRight(Enum_UserRight.Modify, "M_PrepayCardImportData200", -1, False) Then
                oBusiType.Fillucmb(ucmbBusiType, -1, True, -1, True, True)
            Else
                oBusiType.Fillucmb(ucmbBusiType, -1, True, Enum_UserRight.Access_Select, True, True)
            End If

            ' Selects the combo item for the saved business number, then picks that business's
            ' billing-detail table for FillList.
            ModuleCommonFunction.SetUComboListIndex(ucmbBusiType, mDisp.BusiNo)
            mDetailTableName = Maintain.clsBusiType.GetBillDetailTableName(mDisp.BusiNo)

            Me.txtSalesName.Text = mDisp.SalesName
            Me.txtPrepayCardNo.Text = mDisp.CardID
            Me.txtTelCode.Text = mDisp.TelCode
            Me.chkIsLimitDate.Checked = mDisp.IsLimitDate
            Me.udtBeginDate.DateTime = mDisp.BeginDate
            Me.udtEndDate.DateTime = mDisp.EndDate
            Me.udtBeginDate.Enabled = mDisp.IsLimitDate
            Me.udtEndDate.Enabled = mDisp.IsLimitDate

            ' Giving the three option items enum values lets optIllegalType.Value be copied
            ' straight into mDisp.IllegalType. The option control needs at least three items.
            Me.optIllegalType.Items(0).DataValue = Enum_IllegalType.CallerIsNotRegisted
            Me.optIllegalType.Items(1).DataValue = Enum_IllegalType.CallerBingTheWrongCard
            Me.optIllegalType.Items(2).DataValue = Enum_IllegalType.OrderHasBeenCanceled
            Me.optIllegalType.Value = Me.mDisp.IllegalType

            Me.Text = CaptionString
            Me.bFormLoading = False
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' When the format was modified, the user chooses Yes, No or Cancel. Yes closes only if the
    ''' format has a name and saves successfully; Cancel keeps the form open; No closes without
    ''' saving. Criteria are saved before the references are cleared.
    ''' </summary>
    Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim MsgButton As MsgBoxResult

        If Me.ReportFormat.WholeModified Then
            MsgButton = ModuleCommonFunction.ConfirmCancel("当前报表格式已经被修改，是否保存？", True)
            If MsgButton = MsgBoxResult.Yes Then
                If ModuleCommonFunction.IsEmptyStr(ReportFormat.FormatName) Then
                    Alert("当前报表格式没有名称，不能保存。请在报表格式管理中为当报表格式设定名称并保存。")
                    e.Cancel = True
                    Exit Sub
                End If

                If Not ReportFormat.Save Then
                    e.Cancel = True
                    Exit Sub
                End If
                ' The saved format's number is recorded in Disp, so the next session loads it
                ' through GetReportCriteria.
                Disp.FormatNo = ReportFormat.FormatNo
                ReportFormat.WholeModified = False
            ElseIf MsgButton = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        Disp.SaveReportCriteria(CurDataParam.LoginUserNo, Title)

        Me.ReportFormat.UnDockToForm(Me)

        ' Clearing Disp and Columns means the form cannot load again until both are assigned
        ' again.
        ReportFormat = Nothing
        Columns = Nothing
        Disp = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Both fields start at 0. After a failed search DoFind sets them to -1, which it treats as
    ''' "start from the top".
    ''' </summary>
    Private mLastFindCol As Integer
    Private mLastFindRow As Integer

#Region "VS List Events"

    Private Sub vslst_AfterDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vslst.AfterDragColumn
        ' The grid's 0-based positions are stored as 1-based entries. Dragging grid column 0 to
        ' position 2 calls SetColEntry(3, 1).
        ReportFormat.Report.DispColumns.SetColEntry(e.Position + 1, e.Col + 1)
    End Sub

    Private Sub vslst_AfterFreezeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeColumn
        ' Freezing columns or rows in the grid is copied into the flex format, so saving the
        ' format keeps it. FillList reapplies the frozen rows.
        ReportFormat.Report.FlexFormat.FrozenCols = vslst.Cols.Frozen
    End Sub

    Private Sub vslst_AfterFreezeRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeRow
        ReportFormat.Report.FlexFormat.FrozenRows = vslst.Rows.Frozen
    End Sub

    Private Sub vslst_AfterResizeColumn(ByVal Sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterResizeColumn
        Dim Column As ReportSetup.clsColumn

        ' Fixed or out-of-range columns, and grid columns with no display column of the same name,
        ' are ignored. Any other resize is saved as that column's width.
        If e.Col < vslst.Cols.Fixed Or e.Col >= vslst.Cols.Count Then Exit Sub
        Column = ReportFormat.Report.DispColumns.ItemByName(vslst.Cols(e.Col).Name)
        If Column Is Nothing Then Exit Sub

        Column.Width = vslst.Cols(e.Col).Width
    End Sub


    Private Sub vslst_MouseEnter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles vslst.MouseEnter

        ' Gives the grid keyboard focus whenever the pointer enters it.
        vslst.Focus()

    End Sub

#End Region

#Region "ReportFormat 事件"
    Private Sub ReportFormat_ApplyFilter(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFilter
        ' Filter and sort are part of the SQL, so applying either reloads the data from the
        ' database.
        FillList()
    End Sub

    Private Sub ReportFormat_ApplyFind(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
        DoFind()
    End Sub

    ''' <summary>
    ''' Switching to a different saved format loads it into a temporary object first. If loading
    ''' fails, the current format stays untouched. On success its properties are copied over and the
    ''' filter, find and sort settings are refreshed. The number is recorded in Disp and the grid
    ''' layout is rebuilt, but the data is not reloaded.
    ''' </summary>
    Private Sub ReportFormat_ApplyFormat(ByVal Sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.ApplyFormat
        Dim objTmpRf As ReportSetup.clsReportFormat

        If e.FormatNo = ReportFormat.FormatNo Then Exit Sub
        If ReportFormat.WholeModified Then


        End If

        objTmpRf = New ReportSetup.clsReportFormat
        If Not objTmpRf.FillValue(e.FormatNo) Then Exit Sub

        ReportFormat.CopyProperties(objTmpRf)
        ReportFormat.WholeModified = False
        ReportFormat.RefreshFilter(Me)
        ReportFormat.RefreshFind(Me)
        ReportFormat.RefreshSort(Me)

        InitialInsertSymbols()
        Disp.FormatNo = objTmpRf.FormatNo
        SetupFlex()
    End Sub

    Private Sub ReportFormat_ApplySort(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplySort
        FillList()
    End Sub

    Private Sub Report_SaveCurrentFormat(ByVal Sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.SaveCurrentFormat
        ' The name comes from the event. On a successful save, the new FormatNo is returned
        ' through e and recorded in Disp, and the format is marked unmodified.
        ReportFormat.FormatName = e.FormatName
        If Not ReportFormat.Save Then Exit Sub
        e.FormatNo = ReportFormat.FormatNo
        Disp.FormatNo = ReportFormat.FormatNo
        ReportFormat.WholeModified = False
    End Sub

    Private Sub Report_TranslateSymbol(ByVal Sender As Object, ByVal e As ReportSetup.TranslateSymbolEventArgs) Handles ReportFormat.TranslateSymbol
        ' Fills print placeholders: "#CN" becomes the company-name system parameter, "#T" the
        ' window caption with any record count, and "#R" the login user ID. Other symbols leave
        ' e.Result as it was.
        Select Case e.Symbol
            Case "#CN"
                e.Result = CStr(ReadSystemParam(Enum_SystemParam.CompanyName))
            Case "#T"
                e.Result = Me.Text
            Case "#R"
                e.Result = CurDataParam.LoginUserID
        End Select
    End Sub

#End Region

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        DoAction("Refresh")
    End Sub

    Private Sub chkIsLimitDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsLimitDate.CheckedChanged
        ' Keeps mDisp.IsLimitDate and the two date pickers' enabled state in step. This is skipped
        ' while loading, because Load sets both from mDisp itself.
        If Me.bFormLoading Or mDisp Is Nothing Then Exit Sub
        mDisp.IsLimitDate = Me.chkIsLimitDate.Checked
        Me.udtBeginDate.Enabled = mDisp.IsLimitDate
        Me.udtEndDate.Enabled = mDisp.IsLimitDate
    End Sub

    ''' <summary>
    ''' One handler for several controls: it picks the criteria field to update by comparing the
    ''' sender's name with each control's name. Changes only update mDisp; the list reloads on
    ''' Refresh.
    ''' </summary>
    Private Sub txtPrepayCardNo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrepayCardNo.ValueChanged, optIllegalType.ValueChanged, txtTelCode.ValueChanged, txtSalesName.ValueChanged, udtBeginDate.ValueChanged, udtEndDate.ValueChanged
        Dim strName As String

        If Me.bFormLoading Or mDisp Is Nothing Then Exit Sub
        strName = CType(sender.Name, String)

        If strName = Me.txtPrepayCardNo.Name Then
            mDisp.CardID = Me.txtPrepayCardNo.Text
        ElseIf strName = Me.txtTelCode.Name Then
            mDisp.TelCode = Me.txtTelCode.Text
        ElseIf strName = Me.txtSalesName.Name Then
            mDisp.SalesName = Me.txtSalesName.Text
        ElseIf strName = Me.udtBeginDate.Name Then
            ' Only the date part is stored. FillList adds the time bounds itself as the day's
            ' start and 23:59:59.
            mDisp.BeginDate = Me.udtBeginDate.DateTime.Date
        ElseIf strName = Me.udtEndDate.Name Then
            mDisp.EndDate = Me.udtEndDate.DateTime.Date
        ElseIf strName = Me.optIllegalType.Name Then
            mDisp.IllegalType = Me.optIllegalType.Value
        End If

    End Sub

    ''' <summary>
    ''' No selection sets business number 0. The detail table is recomputed at once, so the next
    ''' FillList queries the new business's table.
    ''' </summary>
    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        If Me.bFormLoading Or mDisp Is Nothing Then Exit Sub
        With ucmbBusiType
            If .SelectedIndex < 0 Then
                mDisp.BusiNo = 0
            Else
                mDisp.BusiNo = CInt(.SelectedItem.DataValue)
            End If
        End With

        mDetailTableName = Maintain.clsBusiType.GetBillDetailTableName(mDisp.BusiNo)
    End Sub

    ''' <summary>
    ''' For the end date this handler runs on Validated, when the picker loses focus. The begin date
    ''' also updates on every value change.
    ''' </summary>
    Private Sub udtDispDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udtBeginDate.ValueChanged, udtEndDate.Validated
        Dim stp As String
        If Me.bFormLoading Or mDisp Is Nothing Then Exit Sub
        stp = CType(sender.Name, String)

        If stp = Me.udtBeginDate.Name Then
            mDisp.BeginDate = Me.udtBeginDate.DateTime.Date
        ElseIf stp = Me.udtEndDate.Name Then
            mDisp.EndDate = Me.udtEndDate.DateTime.Date
        End If
    End Sub
End Class
