' Shows records in a FlexGrid and implements the shared record-list form contract so a host can
' drive it. Callers set caption, columns, filter and sort strings through plain properties, push
' single records into the grid with RefreshList, and step through rows with GetNoFromMainList,
' which hands back the record number stored in each row's UserData. Toolbar commands arrive as
' strings in DoAction, which prints, exports, searches, reformats or closes. In lookup use, OK and
' Close leave the chosen record number and first-column text in LookupNo and LookupID for the
' caller to read once the dialog returns.
Imports User.UserDiary.UserDiary
Imports ComFun.clsFun
Imports ComFun.ModuleMDIForm
Imports User.User
Imports ComFun.ModuleCommonFunction
Imports ReportSetup.clsReportFormat
Imports User.PSNote

Partial Public Class frmPrepayCardToSupplyListForm2
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm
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
            mDisp = Value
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

    ''' <summary>
    ''' Disposes the form itself, so the instance cannot be shown again after this call.
    ''' </summary>
    Public Sub DisposeForm() Implements User.PSNote.IPSRecordListForm.DisposeForm
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the current row of vsStatus according to the button and returns that row's UserData as
    ''' the record number through lNo. A result of 0 means there was no move because the row was
    ''' already at that end. With one fixed row and 5 rows in total, Next from row 4 returns 0,
    ''' while Next from row 2 moves to row 3 and returns its UserData.
    ''' </summary>
    Public Sub GetNoFromMainList(ByVal MoveButton As ComFun.Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements User.PSNote.IPSRecordListForm.GetNoFromMainList
        Try
            With vsStatus
                Select Case MoveButton
                    Case ComFun.Enum_MoveButton.First
                        If .Row = .Rows.Fixed Then
                            lNo = 0
                        Else
                            .Row = .Rows.Fixed
                            lNo = .Rows(.Row).UserData
                        End If
                    Case ComFun.Enum_MoveButton.Previous
                        If .Row > .Rows.Fixed Then
                            .Row -= 1
                            lNo = .Rows(.Row).UserData
                        Else
                            lNo = 0
                        End If
                    Case ComFun.Enum_MoveButton.Next
                        If .Row < .Rows.Count - 1 Then
                            .Row += 1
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
                    ' Finds the first row from row 1 whose column 0 text equals strID, ignoring
                    ' case. If nothing matches, the row stays where it was and lNo keeps the value
                    ' the caller passed in.
                    Case ComFun.Enum_MoveButton.Specified
                        Dim i As Integer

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
                ' Scrolls the grid so the current row becomes the top row when that row reports
                ' itself as not visible.
                If .Rows(.Row).Visible = False Then .TopRow = .Row
            End With
        Catch ex As Exception
            ComFun.ModuleCommonFunction.AlertError(ex)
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

    ''' <summary>
    ''' Maps straight onto Form.MdiParent, so setting it makes this form an MDI child of the given
    ''' form.
    ''' </summary>
    Public Property MdiParentForm() As System.Windows.Forms.Form Implements User.PSNote.IPSRecordListForm.MdiParentForm
        Get
            Return MdiParent
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            MdiParent = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes one record into vslst. It updates the current row when that row already carries
    ''' c.RecNo in UserData, and otherwise appends a new row tagged with RecNo. Cells are filled
    ''' column by column from the record's property named by each column's ColName.
    ''' </summary>
    Public Sub RefreshList(ByVal c As User.PSNote.IPSNote, ByVal Columns As ReportSetup.clsColumns) Implements User.PSNote.IPSRecordListForm.RefreshList
        Dim i As Integer
        With vslst
            ' An out-of-range current row is moved to the last fixed row, so the UserData
            ' comparison below runs against a header row instead of failing on a bad index.
            If .Row < .Rows.Fixed Or .Row > (.Rows.Count - 1) Then .Row = .Rows.Fixed - 1
            If c.RecNo.Equals(.Rows(.Row).UserData) = False Then

                .Rows.Count += 1
                .Row = .Rows.Count - 1
                .Rows(.Row).UserData = c.RecNo
                If .Rows(.Row).Visible = False Then .TopRow = .Row
            End If
            For i = 0 To Columns.Count - 1
                ' ItemByEntry is 1-based while grid columns are 0-based, hence i + 1. For example,
                ' grid column 0 takes the property named by entry 1.
                .Item(.Row, i) = c.Properties(CType(Columns.ItemByEntry(i + 1), ReportSetup.clsColumn).ColName).PropertyValue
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


    Private WithEvents ReportFormat As ReportSetup.clsReportFormat

    ''' <summary>
    ''' Dispatches toolbar commands by name. Unknown names, and the empty Modify, Delete and View
    ''' cases, do nothing.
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
                ' The add form is shown modally with a MoveToRecord handler attached, and it is
                ' released right after ShowDlg returns.
                Dim frmSupply As New frmPrepayCardSupply
                frmSupply.IsFromToSupplyList = True
                AddHandler frmSupply.MoveToRecord, AddressOf frmSupply_MoveToRecord
                frmSupply.Action = ComFun.Enum_Action.AddNew
                frmSupply.ShowDlg()
                frmSupply.DisposeDlg()
            Case "Modify"
            Case "Delete"
            Case "CopyVS"
                WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "复制")
                CopyVSToClipBoard(vslst)
            Case "SelectAll"
                ' The selection starts at row 0 and column 0, so fixed header rows and columns are
                ' included in the selection as well.
                vslst.Select(0, 0, vslst.Rows.Count - 1, vslst.Cols.Count - 1)
            Case "ExportData"
                If ExportVSToFile(vslst) Then WriteDiary(Enum_SystemList.PrepayCard, Me.Title, "把列表数据另存为文件", "成功")
            Case "PageSetup"
                ' The grid is reformatted only when the page setup dialog reports a change.
                If ReportFormat.DoPageSetup Then
                    ReportFormat.SetupFlex(vslst)
                End If
            Case "View"
            Case "Find"
                DoFind()
            Case "Refresh"
                FillList()
            Case "OK"
                ' Only a data row counts as a selection: a row below Rows.Fixed or past the last
                ' row clears both lookup values instead.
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
                ' Replaces the stored grid format with a fresh one and rebuilds the columns. Data
                ' rows are cleared before SetupFlex so that FillList refills an empty, newly
                ' formatted grid.
                ReportFormat.Report.PageSetup.FlexFormat = New ReportSetup.clsFlexFormat
                ReportFormat.InitialColumns(Columns)
                vslst.Rows.Count = vslst.Rows.Fixed
                SetupFlex()
                FillList()
            Case "Close"
                ' Close clears the lookup result so a caller can tell a cancel apart from OK.
                LookupNo = 0
                LookupID = ""
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Searches vslst for the text from the find dialog, continuing from the last hit kept in
    ''' LastFindRow and LastFindCol unless the dialog asks to start from the first row. Within the
    ''' starting column it searches downward from FromRow, and each later column is searched from
    ''' the first data row. FindRow is called with wrap off and returns -1 on no match.
    ''' </summary>
    Private Sub DoFind()
        Dim Fr As ReportSetup.clsFindString
        Dim iRow As Integer
        Dim FromRow As Integer
        Dim Col As Integer
        If ReportFormat Is Nothing Then Exit Sub
        Fr = ReportFormat.FindString()
        If Fr Is Nothing Then Exit Sub
        If IsEmptyStr(Fr.FindString) Then
            SetStatusText("查找内容为空，不能进行查找。")
            Exit Sub
        End If
        With vslst
            If .Rows.Count = .Rows.Fixed Then
                SetStatusText("列表内容为空，不能进行查找。")
                Exit Sub
            End If

            iRow = -1
            If ReportFormat.FindString.FindFrom = ReportSetup.Enum_FindFrom.FromFirst Then
                FromRow = .Rows.Fixed
                LastFindCol = .Cols.Fixed
            Else
                ' When the last hit was in the bottom-right cell, the search wraps back to the
                ' first data row and first data column.
                If LastFindRow >= .Rows.Count - 1 And LastFindCol >= .Cols.Count - 1 Then
                    FromRow = .Rows.Fixed
                    LastFindCol = .Cols.Fixed
                Else
                    If LastFindCol = -1 Or LastFindRow = -1 Then
                        FromRow = .Rows.Fixed
                        LastFindCol = .Cols.Fixed
                    ElseIf LastFindCol < .Cols.Count - 1 And LastFindRow >= .Rows.Count - 1 Then
                        LastFindCol += 1
                        FromRow = .Rows.Fixed
                    ElseIf LastFindRow < (.Rows.Count - 1) And LastFindCol <= .Cols.Count - 1 Then
                        FromRow = LastFindRow + 1
                    End If
                End If
            End If
            For Col = LastFindCol To .Cols.Count - 1
                If Col = LastFindCol Then
                    iRow = .FindRow(Fr.FindString, FromRow, Col, Fr.IsCaseSensitive, Fr.IsFullMatch, False)
                Else
                    iRow = .FindRow(Fr.FindString, .Rows.Fixed, Col, Fr.IsCaseSensitive, Fr.IsFullMatch, False)
                End If
                If iRow <> -1 Then
                    .Row = iRow
                    .Col = Col

                    LastFindRow = iRow
                    LastFindCol = Col

                    ' Reported positions count data rows from 1 and columns from 1. With one fixed
                    ' row, a hit at grid row 5, column 2 reads as row 5, column 3.
                    SetStatusText("内容已经找到，在第" & CStr(iRow - .Rows.Fixed + 1) & "行第" & CStr(Col + 1) & "列。")

                    If .Rows(iRow).Visible = False Then
                        .TopRow = .Row
                    End If
                    If .Cols(Col).Visible = False Then
                        .LeftCol = .Col
                    End If
                    Exit Sub
                End If
            Next
            ' On no match both positions are reset to -1, so the next search starts again from the
            ' top.
            LastFindRow = -1
            LastFindCol = -1

            SetStatusText("没有找到内容。")
        End With
    End Sub

    Public ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid Implements User.PSNote.IPSRecordListForm.ListControl
        Get
            Return vslst
        End Get
    End Property


    ''' <summary>
    ''' This form has no type tree, so callers always receive Nothing here.
    ''' </summary>
    Public ReadOnly Property TypeControl() As Infragistics.Win.UltraWinTree.UltraTree Implements User.PSNote.IPSRecordListForm.TypeControl
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Printing and preview both go through PrintOrPreview and differ only in the first argument.
    ''' </summary>
    Private Sub DoPrint()
        PrintOrPreview(0, True)
    End Sub

    Private Sub DoPrintPreview()
        PrintOrPreview(-1, True)
    End Sub

End Class
