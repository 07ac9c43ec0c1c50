' Implements the list-window side of a record-list form interface for prepay card supply records,
' using the C1FlexGrid vslst as the list. Each data row's UserData holds the record number, and
' column 0 holds the record's ID text. Navigation, lookup and the Modify, View and Delete actions
' read the selected row's UserData, which RefreshList writes when it adds a row. String commands
' reach DoAction, which raises RecordDoAction, runs a search, prints, exports, logs to the user
' diary, or closes the form. DoFind keeps its position in LastFindRow and LastFindCol between
' calls, so repeated finds continue from the last hit.
Imports ComFun
Imports ReportSetup
Imports User
Imports C1.Win.C1FlexGrid
Partial Public Class frmPrepayCardSupplyListForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    ''' <summary>
    ''' Of these interface events, DoAction raises RecordDoAction, passing an Enum_Action value and
    ''' the selected row's record number, or 0 for AddNew.
    ''' </summary>
    Public Event GetFindRecNoList As ComFun.GetFindStringEventHandler Implements User.PSNote.IPSRecordListForm.GetFindRecNoList
    Public Event GetTypeFilterString As ComFun.GetFilterStringEventHandler Implements User.PSNote.IPSRecordListForm.GetTypeFilterString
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

    Public Property Disp() As User.PSNote.IPSReportCriteria Implements User.PSNote.IPSRecordListForm.Disp
        Get
            Return mDisp
        End Get
        Set(ByVal Value As User.PSNote.IPSReportCriteria)
            ' CType requires the assigned criteria object to be a clsPrepayCardSupplyEdit; any
            ' other type throws InvalidCastException here.
            mDisp = CType(Value, clsPrepayCardSupplyEdit)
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

    Public Sub DisposeForm() Implements User.PSNote.IPSRecordListForm.DisposeForm
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the grid selection for a record navigator and returns the new row's record number
    ''' through lNo. It sets lNo to 0 when the move is impossible or the button is unknown. Errors
    ''' are shown through AlertError rather than passed to the caller.
    ''' </summary>
    Public Sub GetNoFromMainList(ByVal MoveButton As ComFun.Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements User.PSNote.IPSRecordListForm.GetNoFromMainList
        Try
            With vslst
                Select Case MoveButton
                    Case Enum_MoveButton.First
                        ' When the first data row is already selected, 0 tells the caller there is
                        ' nowhere to move.
                        If .Row = .Rows.Fixed Then
                            lNo = 0
                        Else
                            .Row = .Rows.Fixed
                            lNo = .Rows(.Row).UserData
                        End If
                    Case Enum_MoveButton.Previous
                        If .Row > .Rows.Fixed Then
                            .Row -= 1
                            lNo = .Rows(.Row).UserData
                        Else
                            lNo = 0
                        End If
                    Case Enum_MoveButton.Next
                        ' With 1 fixed row and 5 rows in total, Next from row 3 selects row 4.
                        ' From row 4 (Count - 1) it leaves the row alone and returns 0.
                        If .Row < .Rows.Count - 1 Then
                            .Row += 1
                            lNo = .Rows(.Row).UserData
                        Else
                            lNo = 0
                        End If
                    Case Enum_MoveButton.Last
                        If .Row = .Rows.Count - 1 Then
                            lNo = 0                '已经是最后一行了
                        Else
                            .Row = .Rows.Count - 1
                            lNo = .Rows(.Row).UserData
                        End If
                    Case Enum_MoveButton.Specified
                        ' Scans from grid row 1 and compares column 0 with strID, ignoring case.
                        ' If nothing matches, the selection stays put and lNo keeps the value the
                        ' caller passed in.
                        For i As Integer = 1 To .Rows.Count - 1
                            If StrComp(.Item(i, 0), strID, CompareMethod.Text) = 0 Then
                                .Row = i
                                lNo = .Rows(.Row).UserData
                                Exit For
                            End If
                        Next
                    Case Else
                        lNo = 0
                End Select
                ' Scrolls the selected row to the top only when it is off screen, so a row that is
                ' already visible does not jump.
                If Not .Rows(.Row).Visible Then
                    .TopRow = .Row
                End If
            End With
        Catch ex As Exception
            AlertError(ex)
        End Try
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

    Public Property MdiParentForm() As System.Windows.Forms.Form Implements User.PSNote.IPSRecordListForm.MdiParentForm
        Get
            Return Me.MdiParent
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            Me.MdiParent = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes record c into the grid after it is saved. A selected row whose UserData equals
    ''' c.RecNo is overwritten in place; otherwise a row is appended and tagged with c.RecNo.
    ''' </summary>
    Public Sub RefreshList(ByVal c As User.PSNote.IPSNote, ByVal Columns As ReportSetup.clsColumns) Implements User.PSNote.IPSRecordListForm.RefreshList
        With vslst
            '修改列表内容
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then
                ' An out-of-range selection is pointed at the last fixed row, whose UserData will
                ' not match a record number, so the record is appended as a new row.
                .Row = .Rows.Fixed - 1
            End If
            ' With 1 fixed row, 3 rows, and row 2 selected with UserData 7, a record with RecNo 9
            ' makes the count 4, selects row 3 and stores 9 in its UserData.
            If Not c.RecNo.Equals(.Rows(.Row).UserData) Then        '行变化，新增一行
                .Rows.Count += 1
                .Row = .Rows.Count - 1
                .Rows(.Row).UserData = c.RecNo
                If Not .Rows(.Row).Visible Then
                    .TopRow = .Row
                End If
            End If
            For i As Integer = 0 To Columns.Count - 1
                ' ItemByEntry is 1-based while grid columns start at 0, so grid column i shows the
                ' property named by entry i + 1.
                .Item(.Row, i) = c.Properties(CType(Columns.ItemByEntry(i + 1), clsColumn).ColName).PropertyValue
            Next
        End With
    End Sub

    Public Property SelectString() As String Implements User.PSNote.IPSRecordListForm.SelectString
        Get
            Return mSelectString
        End Get
        Set(ByVal Value As String)
            mSelectString = Value
        End Set
    End Property

    Public Sub ShowAsMDIChild() Implements User.PSNote.IPSRecordListForm.ShowAsMDIChild
        Me.Show()
    End Sub

    Public Sub ShowDlg() Implements User.PSNote.IPSRecordListForm.ShowDlg
        Me.ShowDialog()
    End Sub

    Public Property ShowTypeList() As Boolean Implements User.PSNote.IPSRecordListForm.ShowTypeList
        Get
            Return mShowTypeList
        End Get
        Set(ByVal Value As Boolean)
            mShowTypeList = Value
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
            ' Returns Nothing, so callers that ask this form for a type tree get no control.
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid Implements User.PSNote.IPSRecordListForm.ListControl
        Get
            Return vslst
        End Get
    End Property

    ''' <summary>
    ''' Used for page setup, column sizing, format reset and search settings. DoFind exits when it
    ''' is Nothing.
    ''' </summary>
    Private WithEvents ReportFormat As clsReportFormat

    ''' <summary>
    ''' Handles a command string from the form's UI. Unknown strings fall through the Select and do
    ''' nothing.
    ''' </summary>
    Private Sub DoAction(ByVal strAction As String)
        Select Case strAction
            Case "Print"
                UserDiary.UserDiary.WriteDiary(UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "打印", "")
                DoPrint()
            Case "Preview"
                ' Preview is logged with the same diary text as Print.
                UserDiary.UserDiary.WriteDiary(UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "打印", "")
                DoPrintPreview()
            Case "AddNew"
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(Enum_Action.AddNew, 0))
            Case "Modify"
                ' Modify, View and Delete do nothing unless a data row, not a fixed header row, is
                ' selected.
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then
                    Exit Sub
                End If
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(Enum_Action.Modify, vslst.Rows(vslst.Row).UserData))
            Case "Delete"
                ' The user is asked to confirm before the row check runs, so the prompt also
                ' appears when no data row is selected.
                If Not Confirm("是否删除指定的记录？", False) Then Exit Sub
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then
                    Exit Sub
                End If
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(Enum_Action.Delete, vslst.Rows(vslst.Row).UserData))
            Case "CopyVS"
                UserDiary.UserDiary.WriteDiary(UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "复制", "")
                CopyVSToClipBoard(vslst)
            Case "SelectAll"
                ' The selection starts at cell (0, 0), so fixed rows and columns are included.
                vslst.Select(0, 0, vslst.Rows.Count - 1, vslst.Cols.Count - 1)
            Case "ExportData"
                If ExportVSToFile(vslst) Then
                    UserDiary.UserDiary.WriteDiary(UserDiary.UserDiary.Enum_SystemList.PrepayCard, Title, "把列表数据另存为文件", "成功")
                End If
            Case "PageSetup"
                ' The page settings are reapplied to the grid only when the setup dialog reports
                ' success.
                If ReportFormat.DoPageSetup Then
                    ReportFormat.SetupFlex(vslst)
                End If
            Case "View"
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then
                    Exit Sub
                End If
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(Enum_Action.View, vslst.Rows(vslst.Row).UserData))
            Case "Find"
                DoFind()
            Case "Refresh"
                FillList()
            Case "OK"
                ' In lookup mode, the chosen row's record number and column-0 ID are copied to
                ' LookupNo and LookupID before closing. With no valid row, both are cleared so the
                ' caller sees no selection.
                If vslst.Row >= vslst.Rows.Fixed And vslst.Row <= vslst.Rows.Count - 1 Then
                    LookupNo = vslst.Rows(vslst.Row).UserData
                    LookupID = vslst.Item(vslst.Row, 0)
                Else
                    LookupID = ""
                    LookupNo = 0
                End If
                Close()
            Case "AutoSizeColWidth"
                ReportFormat.AutoSizeColWidth(vslst)      '自动调整所有列宽
            Case "ResetFormat"
                ' The order matters: the format is replaced and columns are rebuilt first, then
                ' the data rows are dropped down to the fixed rows, then the grid layout is
                ' rebuilt, and only then is the grid refilled.
                ReportFormat.Report.PageSetup.FlexFormat = New clsFlexFormat
                ReportFormat.InitialColumns(Columns, False, False)
                vslst.Rows.Count = vslst.Rows.Fixed
                SetupFlex()
                FillList()
            Case "Close"
                ' Closing without OK clears the lookup result.
                LookupNo = 0
                LookupID = ""
                Close()
        End Select
    End Sub

    ''' <summary>
    ''' Searches the grid column by column for the text in ReportFormat.FindString. LastFindRow and
    ''' LastFindCol persist between calls, so each call continues below the previous hit.
    ''' </summary>
    Private Sub DoFind()
        If ReportFormat Is Nothing Then Exit Sub
        Dim strFind As clsFindString = ReportFormat.FindString
        If strFind Is Nothing Then Exit Sub
        If IsEmptyStr(strFind.FindString) Then
            SetStatusText("查找内容为空，不能进行查找。")
            Exit Sub
        End If
        With vslst
            If .Rows.Count = .Rows.Fixed Then
                SetStatusText("列表内容为空，不能进行查找。")
                Exit Sub
            End If
            Dim lCurRow, lFindRow, lFindCol, lFindFrom As Integer
            lCurRow = -1
            lFindFrom = ReportFormat.FindString.FindFrom
            ' FromFirst always restarts at the first data row of the first scrollable column and
            ' ignores any earlier hit.
            If lFindFrom = ReportSetup.Enum_FindFrom.FromFirst Then       '从第一行第一列进行查找
                lFindRow = .Rows.Fixed
                LastFindCol = .Cols.Fixed
            Else    '从第几行的下一列开始查找
                ' After a hit in the bottom-right cell, the search wraps back to the first data
                ' row and column.
                If LastFindRow >= .Rows.Count - 1 And LastFindCol >= .Cols.Count - 1 Then
                    lFindRow = .Rows.Fixed
                    LastFindCol = .Cols.Fixed
                Else
                    ' A value of -1 means there was no earlier hit, or the last search failed, so
                    ' the search starts from the top.
                    If LastFindCol = -1 Or LastFindRow = -1 Then
                        lFindRow = .Rows.Fixed
                        LastFindCol = .Cols.Fixed
                    Else
                        ' If the last hit was in the bottom row, the search moves to the next
                        ' column from its first data row. Otherwise it continues one row below the
                        ' last hit in the same column.
                        If LastFindCol < .Cols.Count - 1 And LastFindRow >= .Rows.Count - 1 Then
                            LastFindCol += 1
                            lFindRow = .Rows.Fixed
                        ElseIf LastFindRow < .Rows.Count - 1 And LastFindCol <= .Cols.Count - 1 Then
                            lFindRow = LastFindRow + 1
                        End If
                    End If
                End If
            End If
            ' Only the starting column is searched from lFindRow. Later columns are searched from
            ' the first data row. FindRow is called with wrap False, so no column wraps around to
            ' its earlier rows.
            For lFindCol = LastFindCol To .Cols.Count - 1
                If lFindCol = LastFindCol Then
                    lCurRow = .FindRow(strFind.FindString, lFindRow, lFindCol, strFind.IsCaseSensitive, strFind.IsFullMatch, False)
                Else
                    lCurRow = .FindRow(strFind.FindString, .Rows.Fixed, lFindCol, strFind.IsCaseSensitive, strFind.IsFullMatch, False)
                End If
                If lCurRow <> -1 Then
                    .Row = lCurRow
                    .Col = lFindCol
                    LastFindRow = lCurRow
                    LastFindCol = lFindCol
                    ' The reported row counts data rows from 1, while the column is the grid index
                    ' plus 1. With 1 fixed row, a hit at row 3 and column 2 reports row 3, column
                    ' 3.
                    SetStatusText("内容已经找到，在第" & CStr(lCurRow - .Rows.Fixed + 1) & "行第" & CStr(lFindCol + 1) & "列。")
                    If Not .Rows(lCurRow).Visible Then
                        .TopRow = .Row
                    End If
                    If Not .Cols(lFindCol).Visible Then
                        .LeftCol = .Col
                    End If
                    Exit Sub
                End If
            Next
            ' A miss resets the position, so the next search starts from the top.
            LastFindRow = -1
            LastFindCol = -1
            SetStatusText("没有找到内容。")
        End With
    End Sub

    Private Sub DoPrint()
        ' Prints through PrintOrPreview with 0 as the first argument, where the preview path
        ' passes -1.
        PrintOrPreview(0, True)
    End Sub

    Private Sub DoPrintPreview()
        PrintOrPreview(-1, True)
    End Sub
End Class
