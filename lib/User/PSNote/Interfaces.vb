Imports ComFun

Namespace PSNote

    ''' <summary>A single business record ("note").</summary>
    Public Interface IPSNote
        Property RecNo() As Integer
        Function GetRecIDFromNo(ByVal RecNo As Integer) As String
        ''' <summary>The stored values by name, as a list row shows them.</summary>
        ReadOnly Property Properties() As clsPSObjectCollection
    End Interface

    ''' <summary>The kind of a note, for lists with a type tree.</summary>
    Public Interface IPSSimpleNote
    End Interface

    ''' <summary>The criteria of a list or report that are kept per user and window.</summary>
    Public Interface IPSReportCriteria
        ''' <summary>The saved report format (ReportSetup.clsReportFormat) the window uses.</summary>
        Property FormatNo() As Integer
        ''' <summary>Loads the criteria saved for the user and window Title; True when there are any.</summary>
        Function GetReportCriteria(ByVal UserNo As Integer, ByVal Title As String) As Boolean
        ''' <summary>Saves the criteria for the user and window Title.</summary>
        Function SaveReportCriteria(ByVal UserNo As Integer, ByVal Title As String) As Boolean
    End Interface

    ''' <summary>The edit dialog of a note.</summary>
    Public Interface IPSNoteDlg
        ''' <summary>The dialog asks its list to move to another record.</summary>
        Event MoveToRecord As MoveToRecordEventHandler
        ''' <summary>The dialog has saved its note.</summary>
        Event RefreshClass As RefreshClassEventHandler
        Property Action() As Enum_Action
        ''' <summary>Saves the note if it changed (asking first when bAsk); False when the user cancels or saving fails.</summary>
        Function Save(ByVal bAsk As Boolean) As Boolean
        Function ShowDlg() As System.Windows.Forms.DialogResult
        Sub DisposeDlg()
    End Interface

    ''' <summary>
    ''' A list window of notes, or a report window. The framework (clsPSNoteEdit.ShowList) gives it its
    ''' criteria object (Disp), columns, Title, caption and select string, then shows it; the window asks
    ''' for record actions with RecordDoAction.
    ''' </summary>
    Public Interface IPSRecordListForm
        Event GetFindRecNoList As GetFindStringEventHandler
        Event GetTypeFilterString As GetFilterStringEventHandler
        Event RecordDoAction As NoteActionEventHandler
        Event RecordTypeDoAction As NoteActionEventHandler

        Property CaptionString() As String
        Property Columns() As ReportSetup.clsColumns
        Property Disp() As IPSReportCriteria
        Property FilterString() As String
        Property IsSplitPage() As Boolean
        ''' <summary>Shown to pick a record: OK returns it in LookupNo and LookupID.</summary>
        Property Lookup() As Boolean
        Property LookupID() As String
        Property LookupNo() As Integer
        Property MdiParentForm() As System.Windows.Forms.Form
        Property SelectString() As String
        Property ShowTypeList() As Boolean
        Property SortString() As String
        ''' <summary>The function key of the window, e.g. "M_PrepayCardSupply" (rights, diary, saved criteria).</summary>
        Property Title() As String
        Property TypeNoFieldName() As String
        Property TypeSelectString() As String
        ReadOnly Property ListControl() As C1.Win.C1FlexGrid.C1FlexGrid
        ReadOnly Property TypeControl() As Infragistics.Win.UltraWinTree.UltraTree

        Sub DisposeForm()
        ''' <summary>Moves the list as asked and returns the record number of the row reached in lNo (0: none).</summary>
        Sub GetNoFromMainList(ByVal MoveButton As Enum_MoveButton, ByRef lNo As Integer, ByVal strID As String)
        ''' <summary>Shows a saved note in its row, adding the row when the note is new to the list.</summary>
        Sub RefreshList(ByVal c As IPSNote, ByVal Columns As ReportSetup.clsColumns)
        Sub ShowAsMDIChild()
        Sub ShowDlg()
    End Interface

End Namespace
