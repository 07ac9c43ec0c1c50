Imports System.Data.SqlClient
Imports ComFun
Imports ComFun.ModuleCommonFunction

Namespace PSNote

    ''' <summary>
    ''' Base of a job's entry class: it names the job's list window, edit dialog and note, sets up the
    ''' list's columns, Title and caption (InitialColumns), and is the criteria object the window keeps
    ''' as Disp (its property bag, saved per user and Title). ShowList opens the window and answers its
    ''' record actions with the edit dialog.
    ''' </summary>
    Public MustInherit Class clsPSNoteEdit
        Inherits clsPSObject
        Implements IPSReportCriteria

        Protected mColumns As ReportSetup.clsColumns
        Private mTitle As String = ""
        Private mListFormCaption As String = ""
        Private mFormatNo As Integer

        Public Sub New()
            MyBase.New()
            mColumns = New ReportSetup.clsColumns
        End Sub

        Public MustOverride Function GetNewNote() As IPSNote
        Public MustOverride Function GetNewNoteEditDlg() As IPSNoteDlg
        Public MustOverride Function GetNewNoteType() As IPSSimpleNote
        Public MustOverride Function GetNewRecordListForm() As IPSRecordListForm
        Public MustOverride Function GetSelectString() As String
        Public MustOverride Function GetTypeNoFieldName() As String
        ''' <summary>Builds mColumns and sets Title and ListFormCaption.</summary>
        Public MustOverride Sub InitialColumns()

        ''' <summary>The function key of the job, e.g. "M_PrepayCardSupply".</summary>
        Public Property Title() As String
            Get
                Return mTitle
            End Get
            Set(ByVal Value As String)
                mTitle = Value
            End Set
        End Property

        Public Property ListFormCaption() As String
            Get
                Return mListFormCaption
            End Get
            Set(ByVal Value As String)
                mListFormCaption = Value
            End Set
        End Property

        Public Property FormatNo() As Integer Implements IPSReportCriteria.FormatNo
            Get
                Return mFormatNo
            End Get
            Set(ByVal Value As Integer)
                mFormatNo = Value
            End Set
        End Property

        ''' <summary>Deletes record RecNo from the table of the job's note; True when done.</summary>
        Public Overridable Function Delete(ByVal RecNo As Integer) As Boolean
            Dim note As clsPSNote = TryCast(GetNewNote(), clsPSNote)
            If note Is Nothing Then Return False
            Dim cmd As New SqlCommand("Delete From " & note.TableName & " Where " & note.RecNoFieldName & " = @RecNo")
            cmd.Parameters.AddWithValue("@RecNo", RecNo)
            Return ExecuteCommand(cmd, True)
        End Function

        ''' <summary>Opens the job's list window in the main window.</summary>
        Public Sub ShowList()
            Dim lf As IPSRecordListForm = NewListForm()
            If lf Is Nothing Then Exit Sub
            lf.MdiParentForm = ModuleMDIForm.MDIForm
            lf.ShowAsMDIChild()
        End Sub

        ''' <summary>
        ''' Shows the list window as a dialog. With Lookup the user picks a record there: it starts on
        ''' RecNo (or RecID) and returns the one picked, or 0 and "" when the user closes it.
        ''' </summary>
        Public Sub ShowList(ByRef RecNo As Integer, ByRef RecID As String, ByVal ShowTypeList As Boolean, ByVal IsSplitPage As Boolean, ByVal Lookup As Boolean)
            Dim lf As IPSRecordListForm = NewListForm()
            If lf Is Nothing Then Exit Sub
            lf.ShowTypeList = ShowTypeList
            lf.IsSplitPage = IsSplitPage
            lf.Lookup = Lookup
            lf.LookupNo = RecNo
            lf.LookupID = RecID
            lf.ShowDlg()
            If Lookup Then
                RecNo = lf.LookupNo
                RecID = lf.LookupID
            End If
            lf.DisposeForm()
        End Sub

        Private Function NewListForm() As IPSRecordListForm
            InitialColumns()
            Dim lf As IPSRecordListForm = GetNewRecordListForm()
            If lf Is Nothing Then Return Nothing
            lf.Disp = Me
            lf.Columns = mColumns
            lf.Title = Title
            lf.CaptionString = ListFormCaption
            lf.SelectString = GetSelectString()
            lf.TypeNoFieldName = GetTypeNoFieldName()
            AddHandler lf.RecordDoAction, Sub(sender As Object, e As NoteActionEventArgs) DoRecordAction(lf, e)
            Return lf
        End Function

        ''' <summary>
        ''' A list asks for a record action: AddNew, Modify and View open the edit dialog (which moves
        ''' through the list and shows saved notes in it), Delete deletes the record and its row.
        ''' </summary>
        Private Sub DoRecordAction(ByVal lf As IPSRecordListForm, ByVal e As NoteActionEventArgs)
            Select Case e.Action
                Case Enum_Action.AddNew, Enum_Action.Modify, Enum_Action.View
                    Dim dlg As IPSNoteDlg = GetNewNoteEditDlg()
                    If dlg Is Nothing Then Exit Sub
                    AddHandler dlg.MoveToRecord, Sub(sender As Object, m As MoveToRecordEventArgs) lf.GetNoFromMainList(m.MoveButton, m.RecNo, m.RecID)
                    AddHandler dlg.RefreshClass, Sub(sender As Object, r As RefreshClassEventArgs) lf.RefreshList(r.Note, lf.Columns)
                    dlg.Action = e.Action
                    If e.Action <> Enum_Action.AddNew Then CObj(dlg).Display(e.RecNo)
                    dlg.ShowDlg()
                    dlg.DisposeDlg()
                Case Enum_Action.Delete
                    If Not Delete(e.RecNo) Then Exit Sub
                    Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = lf.ListControl
                    If vs Is Nothing Then Exit Sub
                    For r As Integer = vs.Rows.Fixed To vs.Rows.Count - 1
                        If e.RecNo.Equals(CInt(vDBNull(vs.Rows(r).UserData, 0))) Then
                            vs.RemoveItem(r)
                            Exit For
                        End If
                    Next
            End Select
        End Sub

        ''' <summary>
        ''' Loads the criteria the user saved for the window Title (FormatNo and the property values);
        ''' False when there are none.
        ''' </summary>
        Public Function GetReportCriteria(ByVal UserNo As Integer, ByVal Title As String) As Boolean Implements IPSReportCriteria.GetReportCriteria
            Dim cmd As New SqlCommand("Select Criteria From pbReportCriteria Where UserNo = @UserNo And Title = @Title")
            cmd.Parameters.AddWithValue("@UserNo", UserNo)
            cmd.Parameters.AddWithValue("@Title", Title)
            Dim ds As DataSet = GetDataSet(cmd)
            If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return False

            For Each sLine As String In CStr(vDBNull(ds.Tables(0).Rows(0)(0), "")).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim i As Integer = sLine.IndexOf(vbTab)
                If i < 0 Then Continue For
                Dim sKey As String = sLine.Substring(0, i)
                Dim sValue As String = sLine.Substring(i + 1)
                If sKey = "FormatNo" Then
                    mFormatNo = CInt(Val(sValue))
                Else
                    SetPropertyText(sKey, sValue)
                End If
            Next
            Return True
        End Function

        ''' <summary>Saves FormatNo and the property values for the user and window Title.</summary>
        Public Function SaveReportCriteria(ByVal UserNo As Integer, ByVal Title As String) As Boolean Implements IPSReportCriteria.SaveReportCriteria
            Dim s As New System.Text.StringBuilder
            s.Append("FormatNo").Append(vbTab).Append(mFormatNo).Append(vbCrLf)
            For Each kv As KeyValuePair(Of String, String) In PropertyTexts()
                s.Append(kv.Key).Append(vbTab).Append(kv.Value.Replace(vbCr, " ").Replace(vbLf, " ")).Append(vbCrLf)
            Next

            Dim cmd As New SqlCommand("Delete From pbReportCriteria Where UserNo = @UserNo And Title = @Title")
            cmd.Parameters.AddWithValue("@UserNo", UserNo)
            cmd.Parameters.AddWithValue("@Title", Title)
            If Not ExecuteCommand(cmd) Then Return False

            cmd = New SqlCommand("Insert Into pbReportCriteria (UserNo, Title, Criteria) Values (@UserNo, @Title, @Criteria)")
            cmd.Parameters.AddWithValue("@UserNo", UserNo)
            cmd.Parameters.AddWithValue("@Title", Title)
            cmd.Parameters.AddWithValue("@Criteria", s.ToString())
            Return ExecuteCommand(cmd)
        End Function

    End Class

End Namespace
