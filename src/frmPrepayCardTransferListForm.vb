Imports System.Data.SqlClient
Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports ComFun.ModuleMDIForm
Imports ReportSetup
Imports User.ModulePublic
Imports User.UserDiary.UserDiary
Imports Infragistics.Win.UltraWinToolbars

''' <summary>
''' 预费卡转卡记录维护: the list of card transfers that clsPrepayCardTransferEdit opens. It shows the
''' rows of SelectString in the columns of Columns (UserData = TransferNo) and asks the framework with
''' RecordDoAction to add, modify, view or delete a transfer in frmPrepayCardTransfer.
''' </summary>
Public Class frmPrepayCardTransferListForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

#Region " 控件 "
    Private components As System.ComponentModel.IContainer
    Friend WithEvents uMenu As UltraToolbarsManager
    Friend WithEvents vslst As C1.Win.C1FlexGrid.C1FlexGrid

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' The menu and the toolbar hold the common tools of the list forms under their keys: 文件
    ''' (Preview, ExportData, Close), 编辑 (AddNew, Modify, Delete, View), 视图 (Find, Refresh). Find
    ''' drops down ReportFormat's find pane.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.uMenu = New UltraToolbarsManager(Me.components)
        Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid
        Dim DockAreaTop As New UltraToolbarsDockArea
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()

        Me.uMenu.DockWithinContainer = Me
        Me.uMenu.ImageTransparentColor = System.Drawing.Color.Silver
        Me.uMenu.Tools.AddRange(New ToolBase() {NewTool(New PopupMenuTool("MainFile"), "文件(&F)"), NewTool(New PopupMenuTool("MainEdit"), "编辑(&E)"), _
            NewTool(New PopupMenuTool("MainView"), "视图(&V)"), NewTool(New ButtonTool("Preview"), "打印预览(&V)"), NewTool(New ButtonTool("ExportData"), "导出数据"), _
            NewTool(New ButtonTool("Close"), "关闭(&C)"), NewTool(New ButtonTool("AddNew"), "新增(&N)"), NewTool(New ButtonTool("Modify"), "修改(&M)"), _
            NewTool(New ButtonTool("Delete"), "删除(&D)"), NewTool(New ButtonTool("View"), "查看(&V)"), NewTool(New PopupControlContainerTool("Find"), "查找(&F)"), _
            NewTool(New ButtonTool("Refresh"), "刷新(&R)")})
        CType(Me.uMenu.Tools("MainFile"), PopupMenuTool).Tools.AddRange(New ToolBase() {New ButtonTool("Preview"), New ButtonTool("ExportData"), NewTool(New ButtonTool("Close"), , True)})
        CType(Me.uMenu.Tools("MainEdit"), PopupMenuTool).Tools.AddRange(New ToolBase() {New ButtonTool("AddNew"), New ButtonTool("Modify"), New ButtonTool("Delete"), NewTool(New ButtonTool("View"), , True)})
        CType(Me.uMenu.Tools("MainView"), PopupMenuTool).Tools.AddRange(New ToolBase() {New PopupControlContainerTool("Find"), NewTool(New ButtonTool("Refresh"), , True)})

        Dim MainMenu As New UltraToolbar("MainMenu")
        MainMenu.IsMainMenuBar = True
        MainMenu.Tools.AddRange(New ToolBase() {New PopupMenuTool("MainFile"), New PopupMenuTool("MainEdit"), New PopupMenuTool("MainView")})
        Dim Toolbar As New UltraToolbar("Toolbar")
        Toolbar.DockedRow = 1
        Toolbar.Tools.AddRange(New ToolBase() {New ButtonTool("Preview"), NewTool(New ButtonTool("AddNew"), , True), New ButtonTool("Modify"), New ButtonTool("Delete"), _
            NewTool(New ButtonTool("View"), , True), NewTool(New PopupControlContainerTool("Find"), , True), NewTool(New ButtonTool("Refresh"), , True), NewTool(New ButtonTool("Close"), , True)})
        Me.uMenu.Toolbars.AddRange(New UltraToolbar() {MainMenu, Toolbar})
        DockAreaTop.DockedPosition = DockedPosition.Top
        DockAreaTop.ToolbarsManager = Me.uMenu

        Me.vslst.AllowEditing = False
        Me.vslst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vslst.Rows.Count = 1
        Me.uMenu.SetContextMenuUltra(Me.vslst, "MainEdit")

        Me.ClientSize = New System.Drawing.Size(800, 420)
        Me.Controls.Add(Me.vslst)
        Me.Controls.Add(DockAreaTop)
        Me.Name = "frmPrepayCardTransferListForm"
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>A tool with its caption (a root tool), or starting a group (an instance).</summary>
    Private Shared Function NewTool(ByVal Tool As ToolBase, Optional ByVal Caption As String = "", Optional ByVal IsFirstInGroup As Boolean = False) As ToolBase
        If Caption <> "" Then Tool.SharedProps.Caption = Caption
        Tool.InstanceProps.IsFirstInGroup = IsFirstInGroup
        Return Tool
    End Function
#End Region

#Region " System Variable "
    ''' <summary>
    ''' Backing fields for the interface properties; the framework sets them before the form loads,
    ''' and Load, FillList and the diary calls read them, with Title also serving as the key for
    ''' rights checks and log entries.
    ''' </summary>
    Dim mCaptionString As String
    Dim mColumns As ReportSetup.clsColumns
    ''' <summary>
    ''' Holds the object passed to Disp, kept as clsPrepayCardTransferEdit by the cast in the Disp
    ''' setter.
    ''' </summary>
    Dim mDisp As clsPrepayCardTransferEdit
    Dim mIsSplitPage As Boolean
    Dim mLookup As Boolean
    Dim mLookupID As String
    Dim mLookupNo As Integer
    Dim mSelectString As String
    Dim mShowTypeList As Boolean
    Dim mFilterString As String
    Dim mSortString As String
    Dim mTitle As String
    Dim mTypeNoFieldName As String
    Dim mTypeSelectString As String

    ''' <summary>
    ''' -1 means there is no previous hit; DoFind writes the row it found here, or -1, after every
    ''' search.
    ''' </summary>
    Dim LastFindRow As Integer = -1  ' 上次找到的行
    ''' <summary>
    ''' Created in Load; because it is WithEvents, the TranslateSymbol and ApplyFind handlers attach
    ''' when it is assigned, and FillList, DoFind, Preview and Closing all depend on it existing.
    ''' </summary>
    Private WithEvents ReportFormat As clsReportFormat
#End Region

#Region " IPSRecordListForm "
    Public Event GetFindRecNoList As ComFun.GetFindStringEventHandler Implements User.PSNote.IPSRecordListForm.GetFindRecNoList
    Public Event GetTypeFilterString As ComFun.GetFilterStringEventHandler Implements User.PSNote.IPSRecordListForm.GetTypeFilterString
    ''' <summary>
    ''' Raised only by DoAction, carrying the action and the cursor row's TransferNo (0 for AddNew),
    ''' so the framework can open the edit form.
    ''' </summary>
    Public Event RecordDoAction As ComFun.NoteActionEventHandler Implements User.PSNote.IPSRecordListForm.RecordDoAction
    Public Event RecordTypeDoAction As ComFun.NoteActionEventHandler Implements User.PSNote.IPSRecordListForm.RecordTypeDoAction

    Public Property CaptionString() As String Implements User.PSNote.IPSRecordListForm.CaptionString
        Get
            Return mCaptionString
        End Get
        Set(ByVal Value As String)
            mCaptionString = Value
        End Set
    End Property

    Public Property Columns() As ReportSetup.clsColumns Implements User.PSNote.IPSRecordListForm.Columns
        Get
            Return mColumns
        End Get
        Set(ByVal Value As ReportSetup.clsColumns)
            mColumns = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter converts with CType, so any value that is not a clsPrepayCardTransferEdit throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property Disp() As User.PSNote.IPSReportCriteria Implements User.PSNote.IPSRecordListForm.Disp
        Get
            Return mDisp
        End Get
        Set(ByVal Value As User.PSNote.IPSReportCriteria)
            mDisp = CType(Value, clsPrepayCardTransferEdit)
        End Set
    End Property

    Public Property FilterString() As String Implements User.PSNote.IPSRecordListForm.FilterString
        Get
            Return mFilterString
        End Get
        Set(ByVal Value As String)
            mFilterString = Value
        End Set
    End Property

    Public Property IsSplitPage() As Boolean Implements User.PSNote.IPSRecordListForm.IsSplitPage
        Get
            Return mIsSplitPage
        End Get
        Set(ByVal Value As Boolean)
            mIsSplitPage = Value
        End Set
    End Property

    Public Property Lookup() As Boolean Implements User.PSNote.IPSRecordListForm.Lookup
        Get
            Return mLookup
        End Get
        Set(ByVal Value As Boolean)
            mLookup = Value
        End Set
    End Property

    Public Property LookupID() As String Implements User.PSNote.IPSRecordListForm.LookupID
        Get
            Return mLookupID
        End Get
        Set(ByVal Value As String)
            mLookupID = Value
        End Set
    End Property

    Public Property LookupNo() As Integer Implements User.PSNote.IPSRecordListForm.LookupNo
        Get
            Return mLookupNo
        End Get
        Set(ByVal Value As Integer)
            mLookupNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps straight to the form's MdiParent, so ShowAsMDIChild shows the form inside whatever
    ''' parent has been set here.
    ''' </summary>
    Public Property MdiParentForm() As System.Windows.Forms.Form Implements User.PSNote.IPSRecordListForm.MdiParentForm
        Get
            Return Me.MdiParent
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            Me.MdiParent = Value
        End Set
    End Property

    ''' <summary>
    ''' Read again by FillList on every load and refresh, so a new value takes effect at the next
    ''' Refresh.
    ''' </summary>
    Public Property SelectString() As String Implements User.PSNote.IPSRecordListForm.SelectString
        Get
            Return mSelectString
        End Get
        Set(ByVal Value As String)
            mSelectString = Value
        End Set
    End Property

    Public Property ShowTypeList() As Boolean Implements User.PSNote.IPSRecordListForm.ShowTypeList
        Get
            Return mShowTypeList
        End Get
        Set(ByVal Value As Boolean)
            mShowTypeList = Value
        End Set
    End Property

    Public Property SortString() As String Implements User.PSNote.IPSRecordListForm.SortString
        Get
            Return mSortString
        End Get
        Set(ByVal Value As String)
            mSortString = Value
        End Set
    End Property

    Public Property Title() As String Implements User.PSNote.IPSRecordListForm.Title
        Get
            Return mTitle
        End Get
        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    Public Property TypeNoFieldName() As String Implements User.PSNote.IPSRecordListForm.TypeNoFieldName
        Get
            Return mTypeNoFieldName
        End Get
        Set(ByVal Value As String)
            mTypeNoFieldName = Value
        End Set
    End Property

    Public Property TypeSelectString() As String Implements User.PSNote.IPSRecordListForm.TypeSelectString
        Get
            Return mTypeSelectString
        End Get
        Set(ByVal Value As String)
            mTypeSelectString = Value
        End Set
    End Property

    Public ReadOnly Property TypeControl() As Infragistics.Win.UltraWinTree.UltraTree Implements User.PSNote.IPSRecordListForm.TypeControl
        Get
            ' 没有类别树
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid Implements User.PSNote.IPSRecordListForm.ListControl
        Get
            Return vslst
        End Get
    End Property

    Public Sub DisposeForm() Implements User.PSNote.IPSRecordListForm.DisposeForm
        Me.Dispose()
    End Sub

    Public Sub ShowAsMDIChild() Implements User.PSNote.IPSRecordListForm.ShowAsMDIChild
        Me.Show()
    End Sub

    Public Sub ShowDlg() Implements User.PSNote.IPSRecordListForm.ShowDlg
        ' Shows the form modally; the call returns only when the form closes.
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' Moves the cursor row as the dialog asks and returns that row's TransferNo in lNo; 0 when the
    ''' move would leave the list. Specified looks for the TransferID strID (case ignored).
    ''' </summary>
    Public Sub GetNoFromMainList(ByVal MoveButton As ComFun.Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements User.PSNote.IPSRecordListForm.GetNoFromMainList
        ' Zeroed first so that every early exit reports that no row was reached.
        lNo = 0
        With vslst
            ' With only header rows there is no row to move to.
            If .Rows.Count = .Rows.Fixed Then Exit Sub
            Dim r As Integer = .Row
            Select Case MoveButton
                Case Enum_MoveButton.First
                    r = .Rows.Fixed
                Case Enum_MoveButton.Previous
                    r -= 1
                Case Enum_MoveButton.Next
                    r += 1
                Case Enum_MoveButton.Last
                    r = .Rows.Count - 1
                Case Enum_MoveButton.Specified
                    ' This search ignores case and requires a full match; when nothing matches,
                    ' FindRow returns -1, which the range check below rejects.
                    r = .FindRow(strID, .Rows.Fixed, .Cols.IndexOf("TransferID"), False, True)
            End Select
            ' 已经在第一行/最后一行，或没有找到
            If r < .Rows.Fixed Or r > .Rows.Count - 1 Or r = .Row And MoveButton <> Enum_MoveButton.Specified Then Exit Sub
            ' And binds tighter than Or, so the move is dropped only when r is out of range or
            ' when a non-Specified move stays on the same row. Example: with Fixed=1, Count=5 and
            ' the cursor on row 4, Next gives r=5, which is greater than 4, so lNo stays 0. A
            ' Specified search that lands on the current row still returns its number.
            .Row = r
            ' UserData holds the TransferNo stored by FillList or RefreshList.
            lNo = .Rows(r).UserData
        End With
    End Sub

    ''' <summary>
    ''' Shows a saved transfer in the cursor row when that row is the transfer's, else in a new row
    ''' at the end; each column takes the transfer's property of the column's name.
    ''' </summary>
    Public Sub RefreshList(ByVal c As User.PSNote.IPSNote, ByVal Columns As ReportSetup.clsColumns) Implements User.PSNote.IPSRecordListForm.RefreshList
        With vslst
            ' OrElse keeps Rows(-1) from being read when there is no cursor row. A saved new
            ' record, or a cursor sitting on a different record, gets a new row appended at the
            ' end, and that row becomes the cursor.
            If .Row < .Rows.Fixed OrElse Not c.RecNo.Equals(.Rows(.Row).UserData) Then        '新增一行
                .Rows.Count += 1
                .Row = .Rows.Count - 1
                .Rows(.Row).UserData = c.RecNo
            End If
            ' Every data column is named after a property of the note, so the row mirrors the
            ' saved values without a reload.
            For i As Integer = .Cols.Fixed To .Cols.Count - 1
                .Item(.Row, i) = c.Properties(.Cols(i).Name).PropertyValue
            Next
        End With
    End Sub
#End Region

#Region " 命令 "
    ''' <summary>
    ''' Single dispatcher keyed by tool key; both ToolClick and the grid double-click route here.
    ''' </summary>
    Private Sub DoAction(ByVal strAction As String)
        Select Case strAction
            Case "Preview"
                ' The print attempt is logged before the empty check, so it is logged even when
                ' nothing is printed.
                WriteDiary(Enum_SystemList.PrepayCard, Title, "打印", "")
                If vslst.Rows.Count = vslst.Rows.Fixed Then
                    Alert("没有需要打印的内容。")
                Else
                    ReportFormat.DoPrint(vslst, True, True)
                End If
            Case "AddNew"
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.AddNew, 0))
            Case "Modify", "View"
                ' Without a cursor data row there is no TransferNo to send, so nothing is raised.
                If vslst.Row < vslst.Rows.Fixed Then Exit Sub
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(IIf(strAction = "View", Enum_Action.View, Enum_Action.Modify), vslst.Rows(vslst.Row).UserData))
            Case "Delete"
                If vslst.Row < vslst.Rows.Fixed Then Exit Sub
                ' The confirm dialog defaults to No; only a Yes raises the delete.
                If Not Confirm("是否删除指定的记录？", False) Then Exit Sub
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.Delete, vslst.Rows(vslst.Row).UserData))
            Case "ExportData"
                ' The export is logged only when ExportVSToFile reports success.
                If ExportVSToFile(vslst) Then
                    WriteDiary(Enum_SystemList.PrepayCard, Title, "把列表数据另存为文件", "成功")
                End If
            Case "Find"
                DoFind()
            Case "Refresh"
                ' Refresh queries the database again, applying the current filter and sort of
                ' ReportFormat.
                FillList()
            Case "Close"
                Close()
        End Select
    End Sub

    ''' <summary>
    ''' Looks for the find pane's text from the first data row, or below the last hit; the nearest row
    ''' with a hit in any column becomes the cursor cell.
    ''' </summary>
    Private Sub DoFind()
        Dim strFind As clsFindString = ReportFormat.FindString
        If IsEmptyStr(strFind.FindString) Then
            SetStatusText("查找内容为空，不能进行查找。")
            Exit Sub
        End If
        With vslst
            Dim lFrom As Integer = .Rows.Fixed
            ' FromCurrent resumes one row below the last hit. Example: a hit on row 3 makes the
            ' next search start at row 4. In every other case the search starts at the first data
            ' row.
            If strFind.FindFrom = Enum_FindFrom.FromCurrent And LastFindRow >= .Rows.Fixed Then lFrom = LastFindRow + 1
            Dim lFindRow As Integer = -1, lFindCol As Integer
            For lCol As Integer = .Cols.Fixed To .Cols.Count - 1
                ' Each column is searched on its own with wrapping off, so nothing above lFrom is
                ' found.
                Dim lRow As Integer = .FindRow(strFind.FindString, lFrom, lCol, strFind.IsCaseSensitive, strFind.IsFullMatch, False)
                ' The strict < keeps the smallest row; on a tie the leftmost column wins, because
                ' columns are scanned from left to right.
                If lRow <> -1 And (lFindRow = -1 Or lRow < lFindRow) Then
                    lFindRow = lRow
                    lFindCol = lCol
                End If
            Next
            ' A miss stores -1, so the next FromCurrent search starts again from the top.
            LastFindRow = lFindRow
            If lFindRow = -1 Then
                SetStatusText("没有找到内容。")
            Else
                .Row = lFindRow
                .Col = lFindCol
                ' The row is reported relative to the data rows. Example: Fixed=1 and lFindRow=5
                ' give 第5行. The column number lFindCol+1 counts fixed columns too.
                SetStatusText("内容已经找到，在第" & CStr(lFindRow - .Rows.Fixed + 1) & "行第" & CStr(lFindCol + 1) & "列。")
            End If
        End With
    End Sub

    ''' <summary>Each right enables its tools in the menu and the toolbar; the Print right enables the preview.</summary>
    Private Sub EnableActionTools()
        ' Rights are checked once, at Load, against Title; a disabled Modify also blocks the
        ' double-click path.
        uMenu.Tools("AddNew").SharedProps.Enabled = CurUser.HasRight(User.Enum_UserRight.Add, Title)
        uMenu.Tools("Modify").SharedProps.Enabled = CurUser.HasRight(User.Enum_UserRight.Modify, Title)
        uMenu.Tools("Delete").SharedProps.Enabled = CurUser.HasRight(User.Enum_UserRight.Delete, Title)
        uMenu.Tools("View").SharedProps.Enabled = CurUser.HasRight(User.Enum_UserRight.View, Title)
        uMenu.Tools("ExportData").SharedProps.Enabled = CurUser.HasRight(User.Enum_UserRight.ExportData, Title)
        uMenu.Tools("Preview").SharedProps.Enabled = CurUser.HasRight(User.Enum_UserRight.Print, Title)
    End Sub
#End Region

#Region " 填充列表 "
    ''' <summary>
    ''' Fills vslst from SelectString (it ends in a Where clause) and the filter and sort of the
    ''' report format, one row per transfer with its TransferNo as UserData.
    ''' </summary>
    Private Function FillList() As Boolean
        SetStatusText("准备数据...")
        ' SelectString must already end in a Where clause, because the filter is joined with And.
        Dim SQL As String = SelectString
        If Not IsEmptyStr(ReportFormat.FilterString()) Then
            SQL = SQL & " And (" & ReportFormat.FilterString() & ")"
        End If
        If Not IsEmptyStr(ReportFormat.SortString()) Then
            SQL = SQL & " Order By " & ReportFormat.SortString()
        End If

        ' The query runs before the Try block, so if it fails, the exception goes to the caller
        ' rather than to AlertError here.
        Dim ds As DataSet = GetDataSet(New SqlCommand(SQL))
        ' Redraw is off while rows are added, and the Finally block turns it back on even after an
        ' error.
        vslst.Redraw = False
        ' Clears the data rows but keeps the header rows.
        vslst.Rows.Count = vslst.Rows.Fixed
        Try
            For Each vRow As DataRow In ds.Tables(0).Rows
                Dim r As Integer = vslst.Rows.Count
                vslst.Rows.Count += 1
                vslst.Rows(r).UserData = vRow("TransferNo")
                For i As Integer = vslst.Cols.Fixed To vslst.Cols.Count - 1
                    ' Every grid column name must also be a field in the result set, or reading
                    ' the row throws and the fill stops partway.
                    vslst.Item(r, i) = vRow(vslst.Cols(i).Name)
                Next
            Next
            ' Example: 12 rows give CaptionString followed by (共12条记录); an empty list shows the
            ' caption alone.
            Me.Text = CaptionString & IIf(vslst.Rows.Count = vslst.Rows.Fixed, "", "(共" & CStr(vslst.Rows.Count - vslst.Rows.Fixed) & "条记录)")
            ' This is reached only after every row is copied; after an exception the result stays
            ' False and the diary logs 失败 with the rows filled so far.
            FillList = True
        Catch ex As Exception
            AlertError(ex)
        Finally
            vslst.Redraw = True
            SetStatusText("就绪")
        End Try
        WriteDiary(Enum_SystemList.PrepayCard, Title, "刷新列表", IIf(FillList, "成功", "失败") & "。记录条数为：" & (vslst.Rows.Count - vslst.Rows.Fixed))
    End Function
#End Region

#Region " 窗体 "
    Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles uMenu.ToolClick
        ' Tool keys match the Case labels in DoAction; a key with no Case does nothing.
        DoAction(e.Tool.Key)
    End Sub

    ''' <summary>
    ''' Order matters: ReportFormat must be built and its columns set up on vslst before FillList
    ''' reads its filter, its sort and the column names.
    ''' </summary>
    Private Sub dlgMainList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ReportFormat = New clsReportFormat()
            ReportFormat.Title = Title
            ReportFormat.InitialColumns(Columns, False, False)
            ReportFormat.Report.PageSetup.InitialInsertSymbols()
            ReportFormat.DockToForm(Me)
            ReportFormat.SetupFlex(vslst)
            EnableActionTools()
            Me.Text = CaptionString
            FillList()
            WriteDiary(Enum_SystemList.PrepayCard, Title, "显示窗口", "成功")
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ReportFormat is undocked before closing, matching the DockToForm call in Load.
    ''' </summary>
    Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ReportFormat.UnDockToForm(Me)
        WriteDiary(Enum_SystemList.PrepayCard, Title, "关闭窗口", "")
    End Sub

    ''' <summary>
    ''' CanActivate follows the enabled state that EnableActionTools set, so a double-click is
    ''' refused without the Modify right.
    ''' </summary>
    Private Sub vslst_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.DoubleClick
        ' 与工具条的“修改”同样受权限控制
        If CType(uMenu.Tools("Modify"), ButtonTool).CanActivate Then DoAction("Modify")
    End Sub

    ''' <summary>
    ''' Supplies the values for print symbols: #CN gives the company name parameter, #T the form
    ''' caption with its record count, and #R the login user ID. Any other symbol is left to
    ''' ReportFormat.
    ''' </summary>
    Private Sub Report_TranslateSymbol(ByVal sender As System.Object, ByVal e As ReportSetup.TranslateSymbolEventArgs) Handles ReportFormat.TranslateSymbol
        Select Case e.Symbol
            Case "#CN"
                e.Result = ReadSystemParam(Enum_SystemParam.CompanyName)
            Case "#T"
                e.Result = Me.Text
            Case "#R"
                e.Result = CurDataParam.LoginUserID
        End Select
    End Sub

    ''' <summary>
    ''' Pressing Find in ReportFormat's pane runs the same search as the Find tool.
    ''' </summary>
    Private Sub ReportFormat_ApplyFind(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
        DoFind()
    End Sub
#End Region

End Class
