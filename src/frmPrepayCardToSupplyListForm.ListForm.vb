' Presents records as rows of the vslst grid and serves them to a host through the record-list
' interface. Each grid row carries its record number in UserData, so navigation, lookup and
' refresh find records through that value rather than through the row position. Toolbar and menu
' commands arrive as strings in DoAction, which hands off to printing, export, find, refresh,
' format reset or lookup completion. DoFind keeps the position of its last hit in LastFindRow and
' LastFindCol between calls, so repeated finds continue onward instead of restarting. In lookup
' use, the OK and Close actions set LookupNo and LookupID before the form closes, so the caller
' can read them afterwards.
Imports User.UserDiary
Imports ComFun
Imports System.Data.SqlClient
Imports ReportSetup

Partial Public Class frmPrepayCardToSupplyListForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

#Region "事件"
    Public Event GetFindRecNoList As ComFun.GetFindStringEventHandler Implements User.PSNote.IPSRecordListForm.GetFindRecNoList   '用来获得查找信息
    Public Event GetTypeFilterString As ComFun.GetFilterStringEventHandler Implements User.PSNote.IPSRecordListForm.GetTypeFilterString   '用来获得过滤条件
    Public Event RecordDoAction As ComFun.NoteActionEventHandler Implements User.PSNote.IPSRecordListForm.RecordDoAction  '用来执行记录动作
    Public Event RecordTypeDoAction As ComFun.NoteActionEventHandler Implements User.PSNote.IPSRecordListForm.RecordTypeDoAction   '用来执行分类动作
#End Region

#Region "变量"
#End Region

#Region "接口属性"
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
    Public Property Disp() As User.PSNote.IPSReportCriteria Implements User.PSNote.IPSRecordListForm.Disp
        Get
            Return mDisp
        End Get
        Set(ByVal Value As User.PSNote.IPSReportCriteria)
            mDisp = Value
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
#End Region

    ''' <summary>
    ''' Moves the selection in vslst and returns the selected row's UserData through lNo. lNo is
    ''' 0 when the selection is already at the requested end or the button is not handled.
    ''' </summary>
    Public Sub GetNoFromMainList(ByVal MoveButton As ComFun.Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements User.PSNote.IPSRecordListForm.GetNoFromMainList
        ' Because lNo is ByRef, a branch that never assigns it leaves the caller's value
        ' unchanged. This happens in the Specified case when no row matches.
        Try
            Dim i As Integer
            With vslst
                Select Case MoveButton
                    Case ComFun.Enum_MoveButton.First
                        ' Example: with one fixed header row, Rows.Fixed is 1, so a selection
                        ' already on row 1 is at the first record and the method returns 0 without
                        ' moving.
                        If .Row = .Rows.Fixed Then
                            lNo = 0
                        Else
                            .Row = .Rows.Fixed
                            lNo = .Rows(.Row).UserData
                        End If
                    Case ComFun.Enum_MoveButton.Previous
                        If .Row > .Rows.Fixed Then
                            .Row = .Row - 1
                            lNo = .Rows(.Row).UserData
                        Else
                            lNo = 0
                        End If
                    Case ComFun.Enum_MoveButton.Next
                        If .Row < .Rows.Count - 1 Then
                            .Row = .Row + 1
                            lNo = .Rows(.Row).UserData
                        Else
                            lNo = 0
                        End If
                    Case ComFun.Enum_MoveButton.Last
                        If .Row = .Rows.Count - 1 Then
                            lNo = 0
                        Else
                            .Row = .Rows.Count - 1
                            lNo = .Rows(.Row).UserData
                        End If
                    Case ComFun.Enum_MoveButton.Specified
                        ' The scan starts at row 1 rather than Rows.Fixed and compares column 0
                        ' case-insensitively. A miss leaves both the selection and lNo untouched.
                        For i = 1 To .Rows.Count - 1
                            If StrComp(.Item(i, 0), strID, vbTextCompare) = 0 Then
                                .Row = i
                                lNo = .Rows(.Row).UserData
                                Exit For
                            End If
                        Next
                    Case Else
                        lNo = 0
                End Select
                ' After any move, a selected row that is not on screen is scrolled to the top of
                ' the grid.
                If Not .Rows(.Row).Visible Then .TopRow = .Row
            End With
        Catch ex As Exception
            ComFun.AlertError(ex)
        End Try
    End Sub
    Public Sub RefreshList(ByVal c As User.PSNote.IPSNote, ByVal Columns As ReportSetup.clsColumns) Implements User.PSNote.IPSRecordListForm.RefreshList
        Dim i As Integer
        With vslst
            ' An out-of-range selection is parked on the last header row. The UserData check below
            ' then normally fails, and the record is appended as a new row.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then .Row = .Rows.Fixed - 1
            ' If the selected row already holds this record number, its cells are rewritten in
            ' place. Any other record number adds a row at the end and selects it.
            If Not c.RecNo.Equals(.Rows(.Row).UserData) Then
                .Rows.Count = .Rows.Count + 1
                .Row = .Rows.Count - 1
                .Rows(.Row).UserData = c.RecNo
                If Not .Rows(.Row).Visible Then .TopRow = .Row
            End If
            ' Grid column i is filled from the property named by the (i+1)th column entry, because
            ' ItemByEntry is 1-based. Example: with three columns, grid columns 0, 1 and 2 take
            ' entries 1, 2 and 3.
            For i = 0 To Columns.Count - 1
                .Item(.Row, i) = c.Properties(CType(Columns.ItemByEntry(i + 1), ReportSetup.clsColumn).ColName).PropertyValue
            Next
        End With
    End Sub
    Public Sub ShowAsMDIChild() Implements User.PSNote.IPSRecordListForm.ShowAsMDIChild
        Show()
    End Sub
    Public Sub DisposeForm() Implements User.PSNote.IPSRecordListForm.DisposeForm
        Me.Dispose()
    End Sub
    Public Sub ShowDlg() Implements User.PSNote.IPSRecordListForm.ShowDlg
        ShowDialog()
    End Sub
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
    ''' Reads and writes the form's own MdiParent directly, with no separate backing field.
    ''' </summary>
    Public Property MdiParentForm() As System.Windows.Forms.Form Implements User.PSNote.IPSRecordListForm.MdiParentForm
        Get
            Return Me.MdiParent
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            Me.MdiParent = Value
        End Set
    End Property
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
    ''' <summary>
    ''' Always returns Nothing, so callers get no type tree from this list form.
    ''' </summary>
    Public ReadOnly Property TypeControl() As Infragistics.Win.UltraWinTree.UltraTree Implements User.PSNote.IPSRecordListForm.TypeControl
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid Implements User.PSNote.IPSRecordListForm.ListControl
        Get
            Return vslst
        End Get
    End Property

#Region "格式和工行栏设置"
    ''' <summary>
    ''' Supplies the find settings, page setup, column sizing and column layout used by the actions
    ''' below. DoFind does nothing while it is Nothing; the other actions use it without checking.
    ''' </summary>
    Private WithEvents ReportFormat As clsReportFormat
    ''' <summary>
    ''' 所有的动作就从这里开始，要显示一个新的动作，在Enum_FormAction增加后，从这儿开始
    ''' </summary>
    ''' <param name="strAction"></param>
    ''' <remarks></remarks>
    Private Sub DoAction(ByVal strAction As String)
        Select Case strAction
            Case "Print"
                ' Print and Preview write the same diary action text. Only the call that follows
                ' differs.
                UserDiary.WriteDiary(UserDiary.Enum_SystemList.PrepayCard, Title, "打印", "")
                DoPrint()
            Case "Preview"
                UserDiary.WriteDiary(UserDiary.Enum_SystemList.PrepayCard, Title, "打印", "")
                DoPrintPreview()
            Case "AddNew"
                ' The supply form is shown modally and disposed only after the dialog returns. Its
                ' MoveToRecord event is routed to frmSupply_MoveToRecord while it is open.
                Dim frmSupply As New frmPrepayCardSupply
                frmSupply.IsFromToSupplyList = True
                AddHandler frmSupply.MoveToRecord, AddressOf frmSupply_MoveToRecord
                frmSupply.Action = ComFun.Enum_Action.AddNew
                frmSupply.ShowDlg()
                frmSupply.DisposeDlg()
            Case "Modify"
            Case "Delete"
            Case "CopyVS"
                UserDiary.WriteDiary(UserDiary.Enum_SystemList.PrepayCard, Title, "复制", "")
                CopyVSToClipBoard(vslst)
            Case "SelectAll"
                ' The selection spans from cell (0,0), so it takes in the fixed header rows and
                ' columns as well as the data.
                Me.vslst.Select(0, 0, Me.vslst.Rows.Count - 1, Me.vslst.Cols.Count - 1)
            Case "ExportData"
                ' A diary entry is written only when the export reports success. A cancelled or
                ' failed export leaves no record.
                If ExportVSToFile(Me.vslst) Then
                    UserDiary.WriteDiary(UserDiary.Enum_SystemList.PrepayCard, Title, "把列表数据另存为文件", "成功")
                End If
            Case "PageSetup"
                ' The grid is reformatted only when the page-setup dialog returns True.
                If ReportFormat.DoPageSetup Then
                    ReportFormat.SetupFlex(Me.vslst)
                End If
            Case "View"
            Case "Find"
                DoFind()
            Case "Refresh"
                FillList()
            Case "OK"
                ' A valid data row makes its UserData and its column-0 text the lookup result. Any
                ' other selection clears both, so the caller cannot read a header row as a choice.
                If vslst.Row >= vslst.Rows.Fixed And vslst.Row <= vslst.Rows.Count - 1 Then
                    LookupNo = vslst.Rows(vslst.Row).UserData
                    LookupID = vslst.Item(vslst.Row, 0)
                Else
                    LookupID = ""
                    LookupNo = 0
                End If
                Me.Close()
            Case "AutoSizeColWidth"
                ReportFormat.AutoSizeColWidth(vslst)
            Case "ResetFormat"
                ' The saved grid format is replaced with a fresh default, and the column layout is
                ' rebuilt. All data rows are dropped, then SetupFlex runs before FillList so the
                ' rows are refilled into the new layout.
                ReportFormat.Report.PageSetup.FlexFormat = New ReportSetup.clsFlexFormat
                ReportFormat.InitialColumns(Columns, False, False)
                vslst.Rows.Count = vslst.Rows.Fixed
                Me.SetupFlex()
                FillList()
            Case "Close"
                ' Both lookup values are cleared before closing, so a caller in lookup mode sees
                ' that nothing was chosen.
                LookupNo = 0
                LookupID = ""
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' 进行查找
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoFind()
        Dim sFindString As ReportSetup.clsFindString
        ' LastFind is the row where the search begins in the first column searched. It is separate
        ' from the LastFindRow field, which stores the last hit.
        Dim LastFind As Integer
        Dim FindRow As Integer
        Dim FindCol As Integer

        If ReportFormat Is Nothing Then Exit Sub
        sFindString = ReportFormat.FindString
        If sFindString Is Nothing Then Exit Sub
        If IsEmptyStr(sFindString.FindString) Then
            ModuleMDIForm.SetStatusText("查找内容为空，不能进行查找。")
            Exit Sub
        Else
            With vslst
                If .Rows.Count = .Rows.Fixed Then
                    ModuleMDIForm.SetStatusText("列表内容为空，不能进行查找。")
                Else
                    FindRow = -1
                    ' The branches pick the starting cell. FromFirst, a last hit on the
                    ' bottom-right cell, or a reset of -1 restarts at the first data cell. A hit
                    ' on the last row moves to the top of the next column. Any other hit continues
                    ' one row lower in the same column. Example: with Rows.Fixed 1, 11 rows and 3
                    ' columns, a hit at row 10, column 0 resumes at row 1, column 1.
                    If ReportFormat.FindString.FindFrom = ReportSetup.Enum_FindFrom.FromFirst Then
                        LastFind = .Rows.Fixed
                        LastFindCol = .Cols.Fixed
                    ElseIf LastFindRow >= .Rows.Count - 1 And LastFindCol >= .Cols.Count - 1 Then
                        LastFind = .Rows.Fixed
                        LastFindCol = .Cols.Fixed
                    ElseIf LastFindCol = -1 Or LastFindRow = -1 Then
                        LastFind = .Rows.Fixed
                        LastFindCol = .Cols.Fixed
                    ElseIf LastFindCol < .Cols.Count - 1 And LastFindRow >= .Rows.Count - 1 Then
                        LastFindCol = LastFindCol + 1
                        LastFind = .Rows.Fixed
                    ElseIf LastFindRow < .Rows.Count - 1 And LastFindCol <= .Cols.Count - 1 Then
                        LastFind = LastFindRow + 1
                    End If

                    ' The search runs column by column. Only the starting column begins at
                    ' LastFind; every later column starts from the first data row. The final False
                    ' turns off wrapping within a column.
                    For FindCol = LastFindCol To .Cols.Count - 1
                        If FindCol = LastFindCol Then  '如果查找到最后的找到的位置的列，则从最后的找到的位置开始
                            FindRow = .FindRow(sFindString.FindString, LastFind, _
                            FindCol, sFindString.IsCaseSensitive, sFindString.IsFullMatch, False)
                        Else
                            FindRow = .FindRow(sFindString.FindString, .Rows.Fixed, _
                            FindCol, sFindString.IsCaseSensitive, sFindString.IsFullMatch, False)
                        End If
                        If FindRow <> -1 Then   '找到该内容
                            .Row = FindRow      '设置行
                            .Col = FindCol      '设置列
                            LastFindRow = FindRow
                            LastFindCol = FindCol
                            ' The status text gives 1-based positions counted from the first data
                            ' row. Example: FindRow 3 with one fixed row and FindCol 0 is reported
                            ' as row 3, column 1.
                            ModuleMDIForm.SetStatusText("内容已经找到，在第" & _
                            FindRow - .Rows.Fixed + 1 & "行第" & FindCol + 1 & "列。")
                            ' A hidden row or column is scrolled into view so the newly selected
                            ' cell can be seen.
                            If Not .Rows(FindRow).Visible Then
                                .TopRow = .Row
                            End If
                            If Not .Cols(FindCol).Visible Then
                                .LeftCol = .Col
                            End If
                            Exit Sub
                        End If
                    Next
                    ' After a miss the saved position is reset to -1, so the next find restarts
                    ' from the first data cell.
                    LastFindRow = -1
                    LastFindCol = -1
                    ModuleMDIForm.SetStatusText("没有找到内容。")
                End If
            End With
        End If
    End Sub

#End Region

#Region "处理菜单和工具栏动作"
    ''' <summary>
    ''' 打印
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoPrint()
        ' Print and preview share PrintOrPreview and differ only in the first argument passed.
        PrintOrPreview(0, True)
    End Sub
    ''' <summary>
    ''' 打印预览
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoPrintPreview()
        PrintOrPreview(-1, True)
    End Sub
#End Region

End Class
