' Implements the IPSRecordListForm contract for a form that lists records in the vslst grid. Each
' data row keeps its record number in the row's UserData, and navigation, row refresh and the
' row-based actions all read the record number from there. Most properties only store and return
' values that callers set, while ListControl, MdiParentForm and the show methods hand out or drive
' the form itself. DoAction runs a named action: some raise RecordDoAction with a record number,
' others print, copy, export or reformat the grid. The OK and Close actions set LookupNo and
' LookupID before closing, so a caller that used ShowDlg can read them once it returns.
Imports ComFun
Imports User.UserDiary.UserDiary
Imports ReportSetup
Imports ComFun.ModuleCommonFunction
Imports User.PSNote

Partial Public Class frmDailySumForOrderForm
    Inherits System.Windows.Forms.Form
    Implements IPSRecordListForm

    Public Property CaptionString() As String Implements User.PSNote.IPSRecordListForm.CaptionString
        Get
            CaptionString = mCaptionString
        End Get

        Set(ByVal Value As String)
            mCaptionString = Value
        End Set
    End Property

    Public Property Columns() As ReportSetup.clsColumns Implements User.PSNote.IPSRecordListForm.Columns
        Get
            Columns = mColumns
        End Get

        Set(ByVal Value As ReportSetup.clsColumns)
            mColumns = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds a criteria object for the caller; nothing in this file reads it.
    ''' </summary>
    Public Property Disp() As IPSReportCriteria Implements User.PSNote.IPSRecordListForm.Disp
        Get
            Disp = mDisp
        End Get

        Set(ByVal Value As IPSReportCriteria)
            mDisp = Value
        End Set
    End Property
    Public Property IsSplitPage() As Boolean Implements User.PSNote.IPSRecordListForm.IsSplitPage
        Get
            IsSplitPage = mIsSplitPage
        End Get

        Set(value As Boolean)
            mIsSplitPage = value
        End Set
    End Property

    ''' <summary>
    ''' Frees the form and its controls through Form.Dispose.
    ''' </summary>
    Public Sub DisposeForm() Implements User.PSNote.IPSRecordListForm.DisposeForm
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the grid selection as MoveButton asks and returns the new row's record number in lNo.
    ''' A result of 0 means the selection did not move because it was already at that end, or the
    ''' button is not one of the handled cases. For example, with one fixed row and five rows in
    ''' all, Next on row 4 leaves the row alone and sets lNo to 0. From row 3 it moves to row 4 and
    ''' returns that row's UserData.
    ''' </summary>
    Public Sub GetNoFromMainList(ByVal MoveButton As ComFun.Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements User.PSNote.IPSRecordListForm.GetNoFromMainList
        Dim J As Integer

        Try
            With vslst
                Select Case MoveButton
                    Case Enum_MoveButton.First
                        ' When the selection is already on the first data row, First reports 0
                        ' rather than returning the same record again.
                        If .Row = .Rows.Fixed Then
                            lNo = 0
                        Else
                            .Row = .Rows.Fixed
                            lNo = CInt(.Rows(.Row).UserData)
                        End If
                    Case Enum_MoveButton.Previous
                        If .Row > .Rows.Fixed Then
                            .Row -= 1
                            lNo = CInt(.Rows(.Row).UserData)
                        Else
                            lNo = 0
                        End If
                    Case Enum_MoveButton.Next
                        ' Rows.Count - 1 is the last data row, so Next stops there.
                        If .Row < .Rows.Count - 1 Then
                            .Row += 1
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
                    Case Enum_MoveButton.Specified
                        ' Specified scans column 0 from row 1, with no regard to case. If no row
                        ' matches, both the selection and lNo stay as they were.
                        For J = 1 To .Rows.Count - 1
                            If StrComp(CStr(.Item(J, 0)), strID, CompareMethod.Text) = 0 Then
                                .Row = J
                                lNo = CInt(.Rows(.Row).UserData)
                                Exit For
                            End If
                        Next
                    Case Else
                        lNo = 0
                End Select

                ' Scrolls the grid so that the newly selected row becomes the top row if it is off
                ' screen, keeping the shown record in view.
                If Not .Rows(.Row).Visible Then .TopRow = .Row
            End With
        Catch ex As Exception
            ' On any exception the error is shown with AlertError and not rethrown, so lNo can
            ' keep the value it had on entry.
            AlertError(ex)
        End Try
    End Sub

    Public Property Lookup() As Boolean Implements User.PSNote.IPSRecordListForm.Lookup
        Get
            Lookup = mLookup
        End Get

        Set(ByVal Value As Boolean)
            mLookup = Value
        End Set
    End Property

    Public Property LookupID() As String Implements User.PSNote.IPSRecordListForm.LookupID
        Get
            LookupID = mLookupID
        End Get

        Set(ByVal Value As String)
            mLookupID = Value
        End Set
    End Property

    Public Property LookupNo() As Integer Implements User.PSNote.IPSRecordListForm.LookupNo
        Get
            LookupNo = mLookupNo
        End Get

        Set(ByVal Value As Integer)
            mLookupNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps straight onto Form.MdiParent, so setting it makes the form an MDI child of that form.
    ''' </summary>
    Public Property MdiParentForm() As Form Implements User.PSNote.IPSRecordListForm.MdiParentForm
        Get
            MdiParentForm = Me.MdiParent
        End Get

        Set(ByVal Value As Form)
            Me.MdiParent = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes one record's values into the grid. If the selected row already carries c.RecNo, its
    ''' cells are overwritten in place. Otherwise a row is appended, selected and tagged with
    ''' c.RecNo. For example, with one fixed row, three rows in all and row 2 holding 17, record 17
    ''' rewrites row 2. Record 20 raises the count to 4 and fills row 3.
    ''' </summary>
    Public Sub RefreshList(ByVal c As User.PSNote.IPSNote, ByVal Columns As ReportSetup.clsColumns) Implements User.PSNote.IPSRecordListForm.RefreshList
        Dim J As Integer

        With vslst
            ' An out-of-range selection is moved to the last fixed row, so the check below
            ' compares against a header row and a new data row is added.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then .Row = .Rows.Fixed - 1
            ' Equals compares the Integer with the stored UserData object, so a match needs
            ' UserData to hold an Integer of the same value.
            If Not (CInt(c.RecNo).Equals(.Rows(.Row).UserData)) Then
                .Rows.Count += 1
                .Row = .Rows.Count - 1
                .Rows(.Row).UserData = c.RecNo

                If Not .Rows(.Row).Visible Then .TopRow = .Row
            End If
            ' Column entries are 1-based (J + 1), while grid columns are 0-based (J). So entry
            ' 1 fills grid column 0, the column that Specified and OK read the ID from.
            For J = 0 To Columns.Count - 1
                .Item(.Row, J) = c.Properties(Columns.ItemByEntry(J + 1).ColName).PropertyValue
            Next J
        End With
    End Sub

    Public Property SelectString() As String Implements User.PSNote.IPSRecordListForm.SelectString
        Get
            SelectString = mSelectString
        End Get

        Set(ByVal Value As String)
            mSelectString = Value
        End Set
    End Property

    ''' <summary>
    ''' Shows the form modelessly, so control returns to the caller at once.
    ''' </summary>
    Public Sub ShowAsMDIChild() Implements User.PSNote.IPSRecordListForm.ShowAsMDIChild
        Me.Show()
    End Sub

    Public Sub ShowDlg() Implements User.PSNote.IPSRecordListForm.ShowDlg
        ' Shows the form modally, which blocks until the form closes; Lookup results are read
        ' after this returns.
        Me.ShowDialog()
    End Sub
    Public Property ShowTypeList() As Boolean Implements User.PSNote.IPSRecordListForm.ShowTypeList
        Get
            ShowTypeList = mShowTypeList
        End Get
        Set(ByVal Value As Boolean)
            mShowTypeList = Value
        End Set
    End Property

    Public Property FilterString() As String Implements User.PSNote.IPSRecordListForm.FilterString
        Get
            FilterString = mFilterString
        End Get

        Set(ByVal Value As String)
            mFilterString = Value
        End Set
    End Property

    Public Property SortString() As String Implements User.PSNote.IPSRecordListForm.SortString
        Get
            SortString = mSortString
        End Get
        Set(ByVal Value As String)
            mSortString = Value
        End Set
    End Property

    Public Property Title() As String Implements User.PSNote.IPSRecordListForm.Title
        Get
            Title = mTitle
        End Get

        Set(ByVal Value As String)
            mTitle = Value
        End Set
    End Property

    Public Property TypeNoFieldName() As String Implements User.PSNote.IPSRecordListForm.TypeNoFieldName
        Get
            TypeNoFieldName = mTypeNoFieldName
        End Get

        Set(ByVal Value As String)
            mTypeNoFieldName = Value
        End Set
    End Property

    Public Property TypeSelectString() As String Implements User.PSNote.IPSRecordListForm.TypeSelectString
        Get
            TypeSelectString = mTypeSelectString
        End Get
        Set(ByVal Value As String)
            mTypeSelectString = Value
        End Set
    End Property
    ''' <summary>
    ''' No tree control is offered, so callers get Nothing here.
    ''' </summary>
    Public ReadOnly Property TypeControl() As Infragistics.Win.UltraWinTree.UltraTree Implements IPSRecordListForm.TypeControl
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid Implements IPSRecordListForm.ListControl
        Get
            Return Me.vslst
        End Get
    End Property

    ''' <summary>
    ''' Runs the toolbar or menu action named by strAction; unknown names do nothing. The diary text
    ''' and the confirm prompt are passed through as they stand.
    ''' </summary>
    Private Sub DoAction(ByVal strAction As String)
        Select Case strAction
            Case "Print"
                WriteDiary(Enum_SystemList.PrepayCard, Title, "打印", "")
                DoPrint()
            Case "Preview"
                WriteDiary(Enum_SystemList.PrepayCard, Title, "打印", "")
                DoPrintPreview()
            Case "AddNew"
                ' A new record has no number yet, so 0 is sent.
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.AddNew, 0))
            Case "Modify"
                ' Modify, View and Delete need a data row to be selected; on a header row or an
                ' out-of-range row they exit without raising the event.
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.Modify, CInt(vslst.Rows(vslst.Row).UserData)))
            Case "Delete"
                ' The confirmation comes before the selection check, so the user may be asked even
                ' when no data row is selected.
                If Not Confirm("是否删除指定的记录？", False) Then Exit Sub
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.Delete, CInt(vslst.Rows(vslst.Row).UserData)))
            Case "CopyVS"
                WriteDiary(Enum_SystemList.PrepayCard, Title, "复制", "")
                ' Copy and Select All act on whichever of vslst or vsTelCode has focus; with any
                ' other control active they do nothing.
                If Me.ActiveControl.Name = vslst.Name Then
                    CopyVSToClipBoard(vslst)
                ElseIf Me.ActiveControl.Name = vsTelCode.Name Then
                    CopyVSToClipBoard(vsTelCode)
                End If
            Case "SelectAll"
                If Me.ActiveControl.Name = vslst.Name Then
                    ' The selection starts at row 0 and column 0, so fixed header rows are
                    ' included.
                    vslst.Select(0, 0, vslst.Rows.Count - 1, vslst.Cols.Count - 1)
                ElseIf Me.ActiveControl.Name = vsTelCode.Name Then
                    vsTelCode.Select(0, 0, vsTelCode.Rows.Count - 1, vsTelCode.Cols.Count - 1)
                End If
            Case "ExportData"
                ' The diary entry is written only when the export reports success.
                If ExportVSToFile(vslst) Then WriteDiary(Enum_SystemList.PrepayCard, Title, "把列表数据另存为文件", "成功")
            Case "PageSetup"
                ' The new page settings are applied to the grid only if the page-setup step
                ' returns True.
                If ReportFormat.DoPageSetup() Then ReportFormat.SetupFlex(vslst)
            Case "View"
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Exit Sub
                RaiseEvent RecordDoAction(Me, New NoteActionEventArgs(Enum_Action.View, CInt(vslst.Rows(vslst.Row).UserData)))
            Case "Find"
                DoFind()
            Case "Refresh"
                FillList()
            Case "OK"
                ' Takes the record number from UserData and the ID from grid column 0 of the
                ' selected data row; with no valid row both are cleared before the form closes.
                If vslst.Row >= vslst.Rows.Fixed And vslst.Row <= vslst.Rows.Count - 1 Then
                    LookupNo = CInt(vslst.Rows(vslst.Row).UserData)
                    LookupID = CStr(vslst.Item(vslst.Row, 0))
                Else
                    LookupID = ""
                    LookupNo = 0
                End If
                Me.Close()
            Case "AutoSizeColWidth"
                ReportFormat.AutoSizeColWidth(vslst)
            Case "ResetFormat"
                ' Resets the grid in order: a fresh flex format, rebuilt columns, then all data
                ' rows dropped, so SetupFlex lays out an empty grid before FillList fills it
                ' again.
                ReportFormat.Report.PageSetup.FlexFormat = New ReportSetup.clsFlexFormat
                ReportFormat.InitialColumns(Columns, False, False)
                vslst.Rows.Count = vslst.Rows.Fixed
                SetupFlex()
                FillList()
            Case "Close"
                ' Closing clears both lookup values so that a caller cannot mistake the cancel for
                ' a selection.
                LookupNo = 0
                LookupID = ""
                Me.Close()
        End Select
    End Sub

End Class
