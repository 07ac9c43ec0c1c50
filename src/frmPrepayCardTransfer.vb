' Edits one prepay card transfer record (old card, new card, ending amounts, business type,
' handler and a combine-or-replace choice) inside a dialog hosted by a parent through IPSNoteDlg.
' Setting Action resets the form to a fresh record with a new "PT" ID, and Display loads a saved
' record by number. While the user edits, the change handlers copy control values into the shared
' Transfer object; bFillingValue mutes them whenever the code itself fills controls. Save writes
' through Transfer and raises RefreshClass, and navigation first calls Save(True), then raises
' MoveToRecord so the parent supplies the next record number. The transfer button runs
' spcr_TransferPrepayCard on the saved record only when it has no unsaved changes.
Imports System.Data.SqlClient
Imports User
Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports Order
Imports Maintain
Imports Infragistics.Win.UltraWinToolbars

Public Class frmPrepayCardTransfer
    Implements User.PSNote.IPSNoteDlg

#Region " Enum "
    Private Enum Enum_Col
        colDate
        colSupply
        colConsume
        colEnd
    End Enum
#End Region

#Region "成员变量声明"
    ''' <summary>
    ''' True while code fills controls, so the ValueChanged, CheckedChanged and SelectionChanged
    ''' handlers return at once instead of writing values back into Transfer.
    ''' </summary>
    Private bFillingValue As Boolean
    ''' <summary>
    ''' The record being edited. It is replaced on every Action set, on each Display and after an
    ''' add-save, and set to Nothing on close, which is why the change handlers test for Nothing.
    ''' </summary>
    Private Transfer As clsPrepayCardTransfer
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " 事件交互通道与属性交互通道:IPsAddin接口的成员"

    '事件交互通道:将会在通知父窗体时使用
    Public Event MoveToRecord As MoveToRecordEventHandler Implements User.PSNote.IPSNoteDlg.MoveToRecord

    Public Event RefreshClass As RefreshClassEventHandler Implements User.PSNote.IPSNoteDlg.RefreshClass

    '属性交互通道:将会在窗体需要的时候实例化,允许父窗体通过此属性设置联系单的执行 action
    Private mAction As Enum_Action
    Public Property Action() As Enum_Action Implements User.PSNote.IPSNoteDlg.Action
        Get
            Return mAction
        End Get
        Set(ByVal Value As Enum_Action)
            mAction = Value
            Dim bDetailEditable As Boolean

            ' Navigation and the RecID box are disabled only for AddNew. Every other action
            ' enables them.
            bDetailEditable = (mAction <> Enum_Action.AddNew)

            With uMenu
                Dim omnuMainView As PopupMenuTool

                ' The MainView popup menu repeats the toolbar's navigation buttons, so each button
                ' is toggled in both places to keep them in step.
                omnuMainView = CType(.Toolbars("MainMenu").Tools("MainView"), PopupMenuTool)
                .Toolbars("Toolbar").Tools("First").SharedProps.Enabled = bDetailEditable
                omnuMainView.Tools("First").SharedProps.Enabled = bDetailEditable

                .Toolbars("Toolbar").Tools("Previous").SharedProps.Enabled = bDetailEditable
                omnuMainView.Tools("Previous").SharedProps.Enabled = bDetailEditable
                .Toolbars("Toolbar").Tools("Next").SharedProps.Enabled = bDetailEditable
                omnuMainView.Tools("Next").SharedProps.Enabled = bDetailEditable
                .Toolbars("Toolbar").Tools("Last").SharedProps.Enabled = bDetailEditable
                omnuMainView.Tools("Last").SharedProps.Enabled = bDetailEditable

                '************************************************************************************************
                '新建的时候屏蔽掉记录代码
                .Toolbars("Toolbar").Tools("RecID").SharedProps.Enabled = bDetailEditable
                '************************************************************************************************
            End With

            ' Setting Action always starts a fresh record with a new "PT" ID, even in Modify
            ' mode, until Display loads a saved one.
            Transfer = New clsPrepayCardTransfer
            Transfer.TransferID = clsPrepayCardTransfer.GetNewTransferID("PT")
            txtTransferID.Text = Transfer.TransferID
            udtTransferDate.Value = Transfer.TransferDate.Date
            chkNewCombineOld.Checked = Transfer.IsCombineToNew
            chkNewInsteadOld.Checked = Not Transfer.IsCombineToNew
            lblTransferStatus.Text = IIf(Transfer.IsSuccess, "成功", "未成功")
            Transfer.PreparerNo = CurUser.UserNo
            Transfer.PreparerID = CurUser.UserID
            lblPreparer.Text = CurUser.UserID
            FillucmbBusiType()
            ' Cleared after the defaults are assigned, so a freshly reset form counts as unchanged
            ' and Save returns True without prompting until the user edits something.
            Transfer.WholeModified = False
            If mAction = Enum_Action.AddNew Then
                ' The diary entry for a new record is written here. Display logs only for the
                ' other actions.
                UserDiary.UserDiary.WriteDiary(UserDiary.UserDiary.Enum_SystemList.PrepayCard, "M_PrepayCardTransfer", "新增", "成功")
            End If
        End Set
    End Property

    Public Sub Display(ByVal RecNo As Integer)
        ' Set before any control is touched so the handlers ignore the fill. It is cleared on both
        ' exit paths, because leaving it True would silently drop all later user edits.
        bFillingValue = True

        Transfer = New clsPrepayCardTransfer()
        With Transfer
            ' If the record cannot be loaded, the method returns with the controls still showing
            ' their previous contents.
            If Not .FillValue(RecNo) Then    '填充值有错误
                bFillingValue = False
                Exit Sub
            End If

            ' Writes the ID into the toolbar's RecID box through the private property below.
            CurrentDisplayedID = .TransferID
            txtTransferID.Text = .TransferID
            udtTransferDate.Value = .TransferDate.Date
            ' The list is refilled before SetUComboListIndex looks up BusiNo, so the selection is
            ' matched against the current business types.
            FillucmbBusiType()
            SetUComboListIndex(ucmbBusiType, .BusiNo)
            txtPrepayCardNo.Text = .PrepayCardNo
            ueEndAmount.Value = .EndAmount
            txtNewPrepayCardNo.Text = .NewPrepayCardNo
            ueNewEndAmount.Value = .NewEndAmount
            txtHandler.Text = .HandlerID
            lblHandler.Text = .HandlerName
            chkNewCombineOld.Checked = .IsCombineToNew
            chkNewInsteadOld.Checked = Not .IsCombineToNew
            txtRemark.Text = .Remark
            txtHandler.Text = .HandlerID
            lblHandler.Text = .HandlerName
            ' A transfer that has already succeeded cannot be run again. On success the status
            ' label also shows the SupplyID returned with the record.
            btnTransfer.Enabled = Not Transfer.IsSuccess
            lblTransferStatus.Text = IIf(Transfer.IsSuccess, "成功 -" & .SupplyID, "未成功")
            lblPreparer.Text = .PreparerID
        End With
        If mAction <> Enum_Action.AddNew Then
            UserDiary.UserDiary.WriteDiary(UserDiary.UserDiary.Enum_SystemList.PrepayCard, "M_PrepayCardTransfer", UserDiary.UserDiary.ConvertActionEnumToActionDefines(Action), "数据显示成功 单据ID：" & Transfer.TransferID)
        End If
        bFillingValue = False
    End Sub

    Public Sub DisposeDlg() Implements User.PSNote.IPSNoteDlg.DisposeDlg
        Dispose()
    End Sub

    Public Function Save(ByVal bAsk As Boolean) As Boolean Implements User.PSNote.IPSNoteDlg.Save
        ' The order of checks decides the return value. A succeeded record in Modify mode, or any
        ' action other than AddNew/Modify, returns True with nothing saved. True means the caller
        ' may go on, and False means it must stop.
        If Action = Enum_Action.Modify And Transfer.IsSuccess Then
            Return True
        End If

        If Action <> Enum_Action.AddNew And Action <> Enum_Action.Modify Then
            Return True
        End If

        ' Moving focus off the current control fires that control's Leave handler (for example
        ' txtHandler_Leave), so a pending edit reaches Transfer before WholeModified is tested.
        txtTransferID.Focus()
        If Transfer.WholeModified Then
            If bAsk Then
                Dim mResult As MsgBoxResult
                mResult = ConfirmCancel("是否保存修改？", True)
                ' With prompting, No skips saving but still lets the caller continue, Cancel
                ' returns False so closing or navigation is aborted, and Yes falls through to the
                ' save.
                If mResult = MsgBoxResult.No Then '取消保存
                    Return True
                ElseIf mResult = MsgBoxResult.Cancel Then
                    Return False
                End If
            End If
        Else
            '没有任何修改，直接返回true
            Return True
        End If

        ' Transfer.Save is told whether this is a new record. On failure the function exits with
        ' its default value False, which blocks close or navigation.
        If Not Transfer.Save(Action = Enum_Action.AddNew) Then
            Exit Function
        End If

        UserDiary.UserDiary.WriteDiary(UserDiary.UserDiary.Enum_SystemList.PrepayCard, "M_PrepayCardTransfer", UserDiary.UserDiary.ConvertActionEnumToActionDefines(Action), _
        "成功 单据ID：" & Transfer.TransferID)

        ' The return value is set before the parent is notified and the form is reset, so a reset
        ' that follows cannot change the result.
        Save = True

        '通知父窗体刷新
        RaiseEvent RefreshClass(Me, New RefreshClassEventArgs(Transfer))

        ' After an add, the form is reset for the next entry. Business type, handler and the
        ' combine/replace choice are carried over. Card numbers, amounts and remark are cleared.
        If Action = Enum_Action.AddNew Then
            Transfer = New clsPrepayCardTransfer

            ' Muted while the controls are cleared below. The carried-over values are copied into
            ' the new Transfer explicitly instead of through the handlers.
            bFillingValue = True

            udtTransferDate.Value = Transfer.TransferDate.Date
            Transfer.TransferID = clsPrepayCardTransfer.GetNewTransferID("PT")
            txtTransferID.Text = Transfer.TransferID

            ' The business type is copied only if one is selected. Otherwise the new record keeps
            ' the class's default.
            If ucmbBusiType.SelectedIndex >= 0 Then
                Transfer.BusiNo = CType(ucmbBusiType.SelectedItem.DataValue, Integer)
                Transfer.BusiName = ucmbBusiType.SelectedItem.DisplayText
                Transfer.BusiID = (New Maintain.clsBusiType).GetRecIDFromNo(Transfer.BusiNo)
            End If
            txtPrepayCardNo.Text = ""
            ueEndAmount.Value = 0
            txtNewPrepayCardNo.Text = ""
            ueNewEndAmount.Value = 0
            txtRemark.Text = ""
            Transfer.IsCombineToNew = chkNewCombineOld.Checked
            Transfer.HandlerID = txtHandler.Text
            Transfer.HandlerName = lblHandler.Text
            ' The handler's record number is resolved again from the carried-over ID instead of
            ' being copied from the old object.
            Transfer.HandlerNo = (New Maintain.clsEmployee).GetRecNoFromID(Transfer.HandlerID)
            lblPreparer.Text = CurUser.UserID
            Transfer.PreparerNo = CurUser.UserNo
            Transfer.PreparerID = CurUser.UserID
            ' Reset last, after all the assignments above, so the carried-over values do not count
            ' as a user edit.
            Transfer.WholeModified = False
            bFillingValue = False

        End If

    End Function

    Public Function ShowDlg() As System.Windows.Forms.DialogResult Implements User.PSNote.IPSNoteDlg.ShowDlg
        '显示"窗体"
        Return ShowDialog()
    End Function

#End Region

#Region " 窗体自身事件处理 "

    '**********************************************************************
    '   供窗体内部事件处理实用的变量和函数::窗体自身事件处理用到的函数
    '**********************************************************************
    Private Property CurrentDisplayedID() As String
        '通过访问Toolbar获取或者更改当前窗体内的显示记录的mID(记录编号)
        Get
            Dim mTextBox As TextBoxTool
            mTextBox = uMenu.Toolbars("Toolbar").Tools("RecID")
            ' Assigning to the property's own name inside Get sets its return value. It does not
            ' call the setter.
            CurrentDisplayedID = mTextBox.Text
        End Get
        Set(ByVal Value As String)
            Dim mTextBox As TextBoxTool
            mTextBox = uMenu.Toolbars("Toolbar").Tools("RecID")
            mTextBox.Text = Value
        End Set
    End Property

    Private Sub DoMoveToRecord(ByVal eMoveButton As Enum_MoveButton)
        '包装 Event MoveToRecord
        If Not Save(True) Then Exit Sub

        ' RecNo starts at 0, and the parent's handler fills in the target record number. 0 means
        ' there is no record in that direction, so the form only beeps.
        Dim e As New MoveToRecordEventArgs(eMoveButton, 0, "")
        RaiseEvent MoveToRecord(Me, e)
        If Not e.RecNo = 0 Then
            Display(e.RecNo)
        Else
            Beep()
        End If
    End Sub

    Private Sub FillucmbBusiType()
        With New Maintain.clsBusiType
            ' The list is rebuilt on every call, which is why Action and Display both call this
            ' before selecting a value.
            .Fillucmb(ucmbBusiType, -1, False, -1, True, True)
        End With
    End Sub

#End Region

#Region " Infragistics UltraMenu 及相关事件处理 "

    'statusbarPanel 接口
    Public Sub SetStatusText(ByVal StatusText As String)
        Dim oStatusPanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        oStatusPanel = uStatusBar.Panels("Status")
        oStatusPanel.Text = StatusText
        ' Refresh repaints the status bar immediately, so the text shows even while the caller is
        ' busy and the message loop is not running.
        uStatusBar.Refresh()
    End Sub

    'ProgressPanel 进度条管理
    Public Sub BeginProgress(ByVal lMaxValue As Integer)
        Dim oProgressPanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        oProgressPanel = uStatusBar.Panels("Progress")

        ' The bar runs from 0 to lMaxValue, and UpdateProgress values are read against that range
        ' until EndProgress hides the panel.
        oProgressPanel.ProgressBarInfo.Maximum = lMaxValue
        oProgressPanel.ProgressBarInfo.Minimum = 0
        oProgressPanel.ProgressBarInfo.ShowLabel = True
        oProgressPanel.Visible = True
        uStatusBar.Refresh()
    End Sub

    'ProgressPanel 进度条管理
    Public Sub UpdateProgress(ByVal lValue As Integer)
        Dim oProgressPanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        oProgressPanel = uStatusBar.Panels("Progress")
        oProgressPanel.ProgressBarInfo.Value = lValue
        uStatusBar.Refresh()
    End Sub

    Public Sub EndProgress()
        Dim oProgressPanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        oProgressPanel = uStatusBar.Panels("Progress")
        oProgressPanel.Visible = False
        uStatusBar.Refresh()
    End Sub

#End Region

#Region " Toolbar事件处理 "

    Private Sub btnCalcEndAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcEndAmount.Click
        ' Computes the old card's balance as of the transfer date. The card ID typed in is
        ' converted to its record number before GetEndAmount is called. The new card's amount is
        ' not computed here.
        With New clsPrepayCardSupply
            Dim oPrepayCard As New Order.clsPrepayCard
            .CardID = txtPrepayCardNo.Text
            .CardNo = oPrepayCard.GetRecNoFromID(.CardID)
            Transfer.EndAmount = .GetEndAmount(Transfer.TransferDate)
            ' Setting the editor raises ValueChanged, which writes the same value back into
            ' Transfer.EndAmount.
            ueEndAmount.Value = Transfer.EndAmount
        End With
    End Sub

    Private Sub btnLookupHandler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLookupHandler.Click
        Dim oLookup As New Maintain.clsEmployeeEdit
        Dim oEmp As New Maintain.clsEmployee
        ' The lookup starts from the current handler. Only a non-empty EmpID left after ShowList
        ' is taken as a choice.
        oEmp.EmpNo = Transfer.HandlerNo
        oEmp.EmpID = Transfer.HandlerID

        With oEmp
            oLookup.ShowList(.EmpNo, .EmpID, False, True, True)
        End With
        If Not IsEmptyStr(oEmp.EmpID) Then
            txtHandler.Text = oEmp.EmpID
            ' Calls the Leave handler directly so a picked employee resolves through the same path
            ' as typed input, filling the number and name and normalizing the text box.
            txtHandler_Leave(txtHandler, New System.EventArgs)
        End If
        txtHandler.Focus()
    End Sub

    Private Sub btnNewID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewID.Click
        ' The new ID reaches Transfer.TransferID through txtTransferID's ValueChanged handler.
        txtTransferID.Text = clsPrepayCardTransfer.GetNewTransferID("PT")
    End Sub

    Private Sub btnTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransfer.Click
        ' The stored procedure works from the saved TransferNo, so it is refused while there are
        ' unsaved changes. When ValidBeforeSave fails it returns without a message here.
        If Transfer.Modified Then
            Alert("在开始转卡操作之前，请先保存当前单据内容。")
        ElseIf Not Transfer.ValidBeforeSave Then
            Exit Sub
        Else
            Dim oCommand As New SqlCommand

            With oCommand
                .CommandText = "spcr_TransferPrepayCard"
                .CommandType = CommandType.StoredProcedure

                ' The return-value parameter is declared so the procedure's return code is
                ' captured. Success is decided only by ExecuteCommand's result.
                .Parameters.AddWithValue("@ReturnValue", 0)
                .Parameters("@ReturnValue").Direction = ParameterDirection.ReturnValue

                .Parameters.AddWithValue("@TransferNo", Transfer.TransferNo)
                .Parameters.AddWithValue("@UserNo", CurUser.UserNo)
                If ExecuteCommand(oCommand, True) Then
                    Transfer.IsSuccess = True
                Else
                    Transfer.IsSuccess = False
                End If
                lblTransferStatus.Text = IIf(Transfer.IsSuccess, "成功", "不成功")
            End With

        End If
    End Sub

    Private Sub chkNewCombineOld_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNewCombineOld.CheckedChanged
        If bFillingValue Or Transfer Is Nothing Then Exit Sub
        ' The two check boxes act as an exclusive pair. Checking this one unchecks the other, and
        ' that second CheckedChanged call does nothing because its box is now unchecked.
        ' Unchecking a box by hand leaves IsCombineToNew as it was.
        If chkNewCombineOld.Checked Then
            chkNewInsteadOld.Checked = False
            Transfer.IsCombineToNew = True
        End If
    End Sub

    Private Sub chkNewInsteadOld_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNewInsteadOld.CheckedChanged
        If bFillingValue Or Transfer Is Nothing Then Exit Sub
        ' Mirror of chkNewCombineOld. For example, checking this box clears the other and sets
        ' IsCombineToNew to False.
        If chkNewInsteadOld.Checked Then
            chkNewCombineOld.Checked = False
            Transfer.IsCombineToNew = False
        End If
    End Sub

#End Region

#Region " 窗体事件处理 "

    Private Sub frmPrepayCardSupply_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing runs the prompted save. Cancel or a failed save keeps the form open.
        If Not Save(True) Then
            e.Cancel = True
        Else
            ' Cleared so handlers that fire during teardown stop at their Nothing checks.
            Transfer = Nothing
        End If
    End Sub

    Private Sub frmPrepayCardSupply_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F3 Then
            '不再子窗体中进行查找;子窗体不能调用父窗体的窗体实例化函数
            Exit Sub
        ElseIf e.KeyCode = Keys.PageUp Then
            DoMoveToRecord(Enum_MoveButton.Previous)
        ElseIf e.KeyCode = Keys.PageDown Then
            DoMoveToRecord(Enum_MoveButton.Next)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter is swallowed and replaced by a Tab, so it moves to the next field.
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        ElseIf Action <> Enum_Action.AddNew And Action <> Enum_Action.Modify Or Action = Enum_Action.Modify And Transfer.IsSuccess Then
            e.Handled = True
        End If

    End Sub

    Private Sub frmPrepayCardSupply_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Same read-only test as in KeyDown, here blocking typed characters.
        If Action <> Enum_Action.AddNew And Action <> Enum_Action.Modify Or Action = Enum_Action.Modify And Transfer.IsSuccess Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmPrepayCardTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The mask allows a minus sign, up to seven integer digits with group separators, and two
        ' decimal places.
        ueEndAmount.MaskInput = "-n,nnn,nnn.nn"
        ueNewEndAmount.MaskInput = "-n,nnn,nnn.nn"
    End Sub

    ''' <summary>
    ''' One handler serves seven controls and picks the Transfer field by the sender's Name, looked
    ''' up late-bound. A new control added to the Handles list also needs its own branch here.
    ''' </summary>
    Private Sub txtTransferID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTransferID.ValueChanged, udtTransferDate.ValueChanged, txtPrepayCardNo.ValueChanged, txtNewPrepayCardNo.ValueChanged, ueEndAmount.ValueChanged, ueNewEndAmount.ValueChanged, txtRemark.ValueChanged
        If bFillingValue Or Transfer Is Nothing Then Exit Sub

        Dim csText As String

        csText = CStr(sender.Name)
        If csText = txtTransferID.Name Then
            Transfer.TransferID = txtTransferID.Text
        ElseIf csText = udtTransferDate.Name Then
            ' DateTime includes the time part. Display and the resets load only the Date part into
            ' the editor.
            Transfer.TransferDate = udtTransferDate.DateTime
        ElseIf csText = txtPrepayCardNo.Name Then
            Transfer.PrepayCardNo = txtPrepayCardNo.Text
        ElseIf csText = txtNewPrepayCardNo.Name Then
            Transfer.NewPrepayCardNo = txtNewPrepayCardNo.Text
        ElseIf csText = ueEndAmount.Name Then
            Transfer.EndAmount = CDbl(ueEndAmount.Value)
        ElseIf csText = ueNewEndAmount.Name Then
            Transfer.NewEndAmount = CDbl(ueNewEndAmount.Value)
        ElseIf csText = txtRemark.Name Then
            Transfer.Remark = txtRemark.Text
        End If

    End Sub

    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        If bFillingValue Or Transfer Is Nothing Then Exit Sub
        With ucmbBusiType
            ' With no selection, all three business fields are cleared together so they never
            ' disagree.
            If .SelectedIndex < 0 Then
                Transfer.BusiNo = 0
                Transfer.BusiID = ""
                Transfer.BusiName = ""
            Else
                Transfer.BusiNo = CType(.SelectedItem.DataValue, Integer)
                Transfer.BusiName = .SelectedItem.DisplayText
                ' The business type's ID is looked up from its number, because the combo holds
                ' only the number and the display text.
                Transfer.BusiID = (New Maintain.clsBusiType).GetRecIDFromNo(Transfer.BusiNo)
            End If
        End With
    End Sub

    Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick
        Select Case e.Tool.Key
            Case "Save"     '保存
                ' The toolbar Save does not prompt. A failed save leaves the form as it is.
                Save(False)
            Case "Print"

            Case "Preview"

            Case "First"     '移动第一条记录
                DoMoveToRecord(Enum_MoveButton.First)
            Case "Previous"     '移动上一条记录
                DoMoveToRecord(Enum_MoveButton.Previous)
            Case "Next"    '移动下一条记录
                DoMoveToRecord(Enum_MoveButton.Next)
            Case "Last"   '移动最后一条记录
                DoMoveToRecord(Enum_MoveButton.Last)
            Case "Close"    '关闭
                Me.Close()

        End Select
    End Sub

    Private Sub uMenu_ToolKeyDown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolKeyEventArgs) Handles uMenu.ToolKeyDown
        Select Case e.Tool.Key
            Case "RecID"
                Select Case e.KeyCode
                    Case Keys.Enter
                        Dim oTextBox As TextBoxTool
                        oTextBox = DirectCast(e.Tool, Infragistics.Win.UltraWinToolbars.TextBoxTool)
                        If Not IsEmptyStr(oTextBox.Text) Then
                            ' The typed ID is ignored when empty. Otherwise the current record
                            ' must be saved or discarded before the lookup.
                            If Not Save(True) Then Exit Sub
                            ' Specified asks the parent to look up the typed record ID. A
                            ' returned 0 leaves the current record displayed.
                            Dim args As New MoveToRecordEventArgs(Enum_MoveButton.Specified, 0, Trim(oTextBox.Text))
                            RaiseEvent MoveToRecord(Me, args)
                            If args.RecNo <> 0 Then
                                Display(args.RecNo)
                            End If
                        End If
                        ' Selecting the whole text lets the next ID typed replace it.
                        oTextBox.SelectionStart = 0
                        oTextBox.SelectionLength = Len(oTextBox.Text)
                    Case Else

                End Select
            Case Else

        End Select
    End Sub

#End Region

    Private Sub txtHandler_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHandler.Leave
        Dim oEmp As New Maintain.clsEmployee
        Dim csHandlerID As String

        ' The text is compared without regard to case, and it matches the stored handler ID, so no
        ' lookup is needed.
        If StrComp(Transfer.HandlerID, txtHandler.Text, CompareMethod.Text) = 0 Then Exit Sub

        ' The text is first tried as an employee ID. If it is not one, it is tried as a name. If
        ' neither matches, the number, ID and name are all cleared.
        If Not oEmp.ValidRecord(txtHandler.Text) Then
            csHandlerID = oEmp.GetRecIDFromName(txtHandler.Text)
            If IsEmptyStr(csHandlerID) Then
                Transfer.HandlerNo = 0
                Transfer.HandlerID = ""
                Transfer.HandlerName = ""
            Else
                Transfer.HandlerNo = oEmp.GetRecNoFromID(csHandlerID)
                Transfer.HandlerName = txtHandler.Text
                Transfer.HandlerID = csHandlerID
            End If
        Else
            Transfer.HandlerNo = oEmp.GetRecNoFromID(txtHandler.Text)
            Transfer.HandlerName = oEmp.GetRecNameFromID(Transfer.HandlerNo)
            Transfer.HandlerID = txtHandler.Text
        End If
        ' The box always ends up showing the resolved ID. For example, typing a known name leaves
        ' that employee's ID in the box and the name in the label, and an unknown entry leaves
        ' both empty.
        txtHandler.Text = Transfer.HandlerID
        lblHandler.Text = Transfer.HandlerName
    End Sub

End Class
