' Lets a host drive a grid-based record list through a shared list-form interface. Each data row
' of vslst keeps its record number in UserData and its ID in column 0. GetNoFromMainList moves the
' selected row and reports the new row's record number. RefreshList writes a record's values into
' the selected row or a newly appended row. DoAction turns menu command strings into printing,
' copying, exporting, layout changes, RecordDoAction events or closing with a lookup result. The
' remaining members store caller settings in private fields for the host to read back.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports ComFun.ModuleCommonFunction
Imports User.UserDiary


Partial Public Class frmPrepayCardDCSForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

#Region "私有变量"

#End Region

#Region "事件"
    Public Event GetFindRecNoList As ComFun.GetFindStringEventHandler Implements User.PSNote.IPSRecordListForm.GetFindRecNoList       '获取检索的记录列表
    Public Event GetTypeFilterString As ComFun.GetFilterStringEventHandler Implements User.PSNote.IPSRecordListForm.GetTypeFilterString     '调用类型过滤语句
    ''' <summary>
    ''' Raised by DoAction with an action and a record number: 0 for AddNew, otherwise the UserData
    ''' of the selected row.
    ''' </summary>
    Public Event RecordDoAction As ComFun.NoteActionEventHandler Implements User.PSNote.IPSRecordListForm.RecordDoAction                    '主窗体动作处理
    Public Event RecordTypeDoAction As ComFun.NoteActionEventHandler Implements User.PSNote.IPSRecordListForm.RecordTypeDoAction      '类型子窗体动作处理
#End Region

#Region "属性"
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
    ''' Accepts the interface type but keeps only a clsPrepayCardDCSReport; CType throws
    ''' InvalidCastException for any other implementation.
    ''' </summary>
    Public Property Disp() As User.PSNote.IPSReportCriteria Implements User.PSNote.IPSRecordListForm.Disp
        Get
            Disp = mDisp
        End Get
        Set(ByVal Value As User.PSNote.IPSReportCriteria)
            mDisp = CType(Value, clsPrepayCardDCSReport)
        End Set
    End Property
    ''' <summary>
    ''' DoAction's PageSetup, AutoSizeColWidth and ResetFormat branches dereference this, so it must
    ''' be assigned before those commands run.
    ''' </summary>
    Private WithEvents ReportFormat As ReportSetup.clsReportFormat  '报表或者列表的界面格式
    Public Property IsSplitPage() As Boolean Implements User.PSNote.IPSRecordListForm.IsSplitPage
        Get
            IsSplitPage = mIsSplitPage
        End Get
        Set(ByVal Value As Boolean)
            mIsSplitPage = Value
        End Set
    End Property

    Public Sub DisposeForm() Implements User.PSNote.IPSRecordListForm.DisposeForm
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the grid selection and returns the record number of the row reached through lNo, with
    ''' 0 meaning the move was not possible. With one fixed row and Count = 5, Next from row 4
    ''' returns 0 and leaves the row unchanged, while Last from row 2 jumps to row 4 and returns its
    ''' UserData.
    ''' </summary>
    Public Sub GetNoFromMainList(ByVal MoveButton As ComFun.Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String) Implements User.PSNote.IPSRecordListForm.GetNoFromMainList
        Try
            Dim lngIndex As Integer
            With Me.vslst
                Select Case MoveButton
                    Case ComFun.Enum_MoveButton.First
                        If .row = .Rows.Fixed Then
                            lNo = 0
                        Else
                            .row = .Rows.Fixed
                            lNo = CType(.Rows.Item(.row).UserData, Integer)
                        End If
                    Case ComFun.Enum_MoveButton.Previous
                        If .row > .Rows.Fixed Then
                            .row = .row - 1
                            lNo = CType(.Rows.Item(.row).UserData, Integer)
                        Else
                            lNo = 0
                        End If
                    Case ComFun.Enum_MoveButton.Next
                        If .row < .Rows.Count - 1 Then
                            .row = .row + 1
                            lNo = CType(.Rows.Item(.row).UserData, Integer)
                        Else
                            lNo = 0
                        End If
                    Case ComFun.Enum_MoveButton.Last
                        If .row = .Rows.Count - 1 Then
                            lNo = 0
                        Else
                            .row = .Rows.Count - 1
                            lNo = CType(.Rows.Item(.row).UserData, Integer)
                        End If
                    ' Searches data rows from index 1, comparing column 0 to strID without regard
                    ' to case, and stops at the first match. If nothing matches, lNo keeps the
                    ' value the caller passed in.
                    Case ComFun.Enum_MoveButton.Specified
                        For lngIndex = 1 To .Rows.Count - 1
                            If StrComp(.Item(lngIndex, 0), strID, CompareMethod.Text) = 0 Then
                                .row = lngIndex
                                lNo = CType(.Rows.Item(.row).UserData, Integer)
                                Exit For
                            End If
                        Next
                    Case Else
                        lNo = 0
                End Select
                ' Scrolls so the selected row becomes the top row whenever it is off screen.
                If Not .Rows.Item(.row).Visible Then .TopRow = .row
            End With
        Catch exp As Exception
            ' Errors are reported to the user rather than rethrown, so lNo keeps whatever value it
            ' held when the exception occurred.
            AlertError(exp)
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

    Public Property MdiParentForm() As System.Windows.Forms.Form Implements User.PSNote.IPSRecordListForm.MdiParentForm
        Get
            MdiParentForm = CType(Me.MdiParent, System.Windows.Forms.Form)
        End Get
        Set(ByVal Value As System.Windows.Forms.Form)
            Me.MdiParent = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes record c into the list and keeps the row to record-number mapping in UserData. If the
    ''' selected row already carries c.RecNo, its cells are overwritten in place; otherwise a new
    ''' row is appended, selected and scrolled into view.
    ''' </summary>
    Public Sub RefreshList(ByVal c As User.PSNote.IPSNote, ByVal Columns As ReportSetup.clsColumns) Implements User.PSNote.IPSRecordListForm.RefreshList
        Dim lngIndex As Integer
        With Me.vslst
            ' An out-of-range selection is moved to the last fixed row, so the UserData comparison
            ' below is made against a header row instead of failing on the index.
            If .row < .Rows.Fixed Or .row > .Rows.Count - 1 Then .row = .Rows.Fixed - 1
            ' Equals compares against the boxed UserData. An empty UserData, or one holding a
            ' different record number, leads to a new row being appended.
            If Not c.RecNo.Equals(.Rows.Item(.row).UserData) Then
                .Rows.Count = .Rows.Count + 1
                .row = .Rows.Count - 1
                .Rows.Item(.row).UserData = c.RecNo
                If Not .Rows.Item(.row).Visible Then .TopRow = .row
            End If
            ' Grid column i is filled from column entry i + 1 because ItemByEntry is indexed from
            ' 1. Each value is looked up in c.Properties by that column's ColName, so every column
            ' name must exist among the record's properties.
            For lngIndex = 0 To Columns.Count - 1
                .Item(.row, lngIndex) = c.Properties.Item(CType(Columns.ItemByEntry(lngIndex + 1), ReportSetup.clsColumn).ColName).PropertyValue
            Next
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

    Public Sub ShowAsMDIChild() Implements User.PSNote.IPSRecordListForm.ShowAsMDIChild
        Me.Show()
    End Sub

    Public Sub ShowDlg() Implements User.PSNote.IPSRecordListForm.ShowDlg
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
    ''' Always returns Nothing, because this list form provides no type tree.
    ''' </summary>
    Public ReadOnly Property TypeControl() As Infragistics.Win.UltraWinTree.UltraTree Implements User.PSNote.IPSRecordListForm.TypeControl
        Get
            TypeControl = Nothing
        End Get
    End Property

    Public ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid Implements User.PSNote.IPSRecordListForm.ListControl
        Get
            ListControl = vslst
        End Get
    End Property
#End Region

#Region "菜单动作"
    ''' <summary>
    ''' Runs the menu or toolbar command named by strAction; unknown names do nothing. Print and
    ''' Preview both log an "打印" diary entry before printing.
    ''' </summary>
    Private Sub DoAction(ByVal strAction As String)
        Select Case strAction
            Case "Print"
                Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "打印", "")
                Call DoPrint()
            Case "Preview"
                Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "打印", "")
                Call DoPrintPreview()
            Case "AddNew"
                ' A new record has no number yet, so 0 is passed.
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(ComFun.Enum_Action.AddNew, 0))
            Case "Modify"
                ' Modify, Delete and View all stop silently unless a data row is selected, so the
                ' event never carries a header row's UserData.
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Return
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(ComFun.Enum_Action.Modify, CInt(vslst.Rows.Item(vslst.Row).UserData)))
            Case "Delete"
                ' Confirmation is asked before the row is checked, so the prompt appears even when
                ' no data row is selected.
                If Not ComFun.ModuleCommonFunction.Confirm("是否删除指定的记录？", False) Then Return
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Return
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(ComFun.Enum_Action.Delete, CInt(vslst.Rows.Item(vslst.Row).UserData)))
            Case "CopyVS"
                Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "复制", "")
                ' Copy and SelectAll act on whichever of the three grids has focus and do nothing
                ' when focus is elsewhere. ActiveControl is read without a null check.
                If Me.ActiveControl.Name = vslst.Name Then
                    Call CopyVSToClipBoard(vslst)
                ElseIf Me.ActiveControl.Name = Me.vsOrder.Name Then
                    Call CopyVSToClipBoard(Me.vsOrder)
                ElseIf Me.ActiveControl.Name = Me.vsTelCode.Name Then
                    Call CopyVSToClipBoard(Me.vsTelCode)
                End If
            Case "SelectAll"
                If Me.ActiveControl.Name = vslst.Name Then
                    vslst.Select(0, 0, vslst.Rows.Count - 1, vslst.Cols.Count - 1)
                ElseIf Me.ActiveControl.Name = Me.vsOrder.Name Then
                    Me.vsOrder.Select(0, 0, Me.vsOrder.Rows.Count - 1, Me.vsOrder.Cols.Count - 1)
                ElseIf Me.ActiveControl.Name = Me.vsTelCode.Name Then
                    Me.vsTelCode.Select(0, 0, Me.vsTelCode.Rows.Count - 1, Me.vsTelCode.Cols.Count - 1)
                End If
            Case "ExportData"
                ' A diary entry is written only when the export reports success.
                If ComFun.ModuleCommonFunction.ExportVSToFile(vslst) Then
                    Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "把列表数据另存为文件", "成功")
                End If
            Case "PageSetup"
                ' The grid layout is reapplied only when the page setup dialog returns True.
                If ReportFormat.DoPageSetup Then ReportFormat.SetupFlex(vslst)
            Case "View"
                If vslst.Row < vslst.Rows.Fixed Or vslst.Row > vslst.Rows.Count - 1 Then Return
                RaiseEvent RecordDoAction(Me, New ComFun.NoteActionEventArgs(ComFun.Enum_Action.View, CInt(vslst.Rows.Item(vslst.Row).UserData)))
            Case "Find"
                Call DoFind()
            Case "Refresh"
                Call FillList()
            Case "OK"
                ' Used in lookup mode to hand the selection to the caller: LookupNo comes from
                ' UserData and LookupID from column 0 of the selected row. Both are cleared when
                ' no data row is selected, and the form then closes.
                If vslst.Row >= vslst.Rows.Fixed And vslst.Row <= vslst.Rows.Count - 1 Then
                    Me.LookupNo = CType(vslst.Rows.Item(vslst.row).UserData, Integer)
                    Me.LookupID = vslst.Item(vslst.row, 0)
                Else
                    Me.LookupID = ""
                    Me.LookupNo = 0
                End If
                Me.Close()
            Case "AutoSizeColWidth"
                ReportFormat.AutoSizeColWidth(vslst)
            Case "ResetFormat"
                ' Discards the saved grid format and rebuilds the columns from Columns.
                ReportFormat.Report.PageSetup.FlexFormat = New ReportSetup.clsFlexFormat
                ReportFormat.InitialColumns(Me.Columns, False, False)
                ' Setting the row count to the fixed count drops every data row while keeping the
                ' header rows, so SetupFlex and FillList rebuild the grid from a clean state.
                Me.vslst.Rows.Count = Me.vslst.Rows.Fixed
                Me.SetupFlex()
                Me.FillList()
            Case "Close"
                ' Closing through this command clears the lookup result, so the caller sees that
                ' no record was chosen.
                Me.LookupNo = 0
                Me.LookupID = ""
                Me.Close()
        End Select
    End Sub
#End Region

End Class
