''' <summary>
''' Edits one prepaid-card top-up record and suggests how much to put on the card. A host list
''' drives the form through IPSNoteDlg: it sets Action, answers MoveToRecord with a record number
''' that Display loads, and gets RefreshClass after each successful save. Control edits are copied
''' one field at a time into the shared Supply object, except while bFillingValue is set, which
''' silences those handlers during code-driven fills. Fillvslst loads the card's monthly expenditure
''' row into the grid and then clicks the end-balance, supplied-amount and calculate buttons in that
''' order, so the suggestion uses fresh figures. Save runs before any move and on closing, so
''' pending changes are written or dropped, or the move is cancelled.
''' </summary>
Public Class frmPrepayCardSupply
    Implements User.PSNote.IPSNoteDlg

    ''' <summary>
    ''' Set while code writes control values. Every change handler tests it and returns, so the fill
    ''' does not echo back into Supply.
    ''' </summary>
    Friend bFillingValue As Boolean
    ''' <summary>
    ''' Record being edited. It is Nothing until the Action setter or Display first runs, and it is
    ''' set to Nothing again on a successful close. The Action setter, Display and an AddNew save
    ''' each replace it with a new instance.
    ''' </summary>
    Private Supply As clsPrepayCardSupply

    ''' <summary>
    ''' Column indexes in vslst: the date or a row label, the day's top-up, the day's spend, and the
    ''' balance.
    ''' </summary>
    Private Enum Enum_Col
        colDate = 0
        colSupply = 1
        colConsume = 2
        colEnd = 3
    End Enum

    ''' <summary>
    ''' Backing field for Action. Save and the key handlers only accept edits when it is AddNew or
    ''' Modify.
    ''' </summary>
    Private mAction As ComFun.Enum_Action
    ''' <summary>
    ''' When True, navigation stays enabled even in AddNew mode, and Load asks the host for the
    ''' current record.
    ''' </summary>
    Public IsFromToSupplyList As Boolean

    ''' <summary>
    ''' Wraps the text of the RecID text box on the "Toolbar" toolbar. Display writes the loaded
    ''' record's ID here.
    ''' </summary>
    Private Property CurrentDisplayedID() As String
        Get
            Dim txt As Infragistics.Win.UltraWinToolbars.TextBoxTool = CType(uMenu.Toolbars("Toolbar").Tools("RecID"), Infragistics.Win.UltraWinToolbars.TextBoxTool)

            CurrentDisplayedID = txt.Text
        End Get

        Set(ByVal Val As String)
            Dim txt As Infragistics.Win.UltraWinToolbars.TextBoxTool = CType(uMenu.Toolbars("Toolbar").Tools("RecID"), Infragistics.Win.UltraWinToolbars.TextBoxTool)

            txt.Text = Val
        End Set
    End Property

    ''' <summary>
    ''' Saves first and asks the user. If the user cancels, or the save fails, the form stays on the
    ''' current record. Otherwise it raises MoveToRecord with RecNo 0 and lets the host fill in
    ''' RecNo. A nonzero result is displayed; zero means there is no record in that direction, and
    ''' the form beeps.
    ''' </summary>
    Private Sub DoMoveToRecord(ByVal eMoveButton As ComFun.Enum_MoveButton)
        If Save(True) = False Then
            Exit Sub
        End If

        Dim e As New ComFun.MoveToRecordEventArgs(eMoveButton, 0, "")

        RaiseEvent MoveToRecord(Me, e)
        If e.RecNo <> 0 Then
            Display(e.RecNo)
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the business-type combo. Display calls this before selecting Supply.BusiNo, so the
    ''' list exists when the selection is set.
    ''' </summary>
    Private Sub FillucmbBusiType()
        Dim BusiType As New Maintain.clsBusiType

        BusiType.Fillucmb(ucmbBusiType, -1, False, -1, True, True)
    End Sub


    ''' <summary>
    ''' Rebuilds the grid for the month of Supply.SupplyDate: two summary rows, then one row per
    ''' day. It also sets the use-days and total-spend labels and the month average. It does nothing
    ''' while filling or before a record exists.
    ''' </summary>
    Private Sub Fillvslst()
        If bFillingValue Or Supply Is Nothing Then
            Exit Sub
        End If

        With vslst
            .Redraw = False
            ' Cutting back to the fixed rows first means every early exit through SkipToEnd leaves
            ' an empty grid with Redraw turned back on.
            .Rows.Count = .Rows.Fixed

            If ComFun.ModuleCommonFunction.IsEmptyStr(Supply.CardID) Then
                Me.SetStatusText("充值卡号码为空，请输入充值卡号码。")
                GoTo SkipToEnd
            End If

            Dim sSql As String

            ' The year, month and card number select the card's expenditure row. Only its first
            ' row is read, through per-day columns named Supply1..31, Consume1..31 and
            ' EndAmount1..31.
            sSql = "Select * From crDailyExpenditure "
            sSql = sSql & "Where [Year] = " & Supply.SupplyDate.Year & " "
            sSql = sSql & " And [Month] = " & Supply.SupplyDate.Month & " "
            sSql = sSql & " And CardNo = " & Supply.CardNo & " "

            Dim ds As DataSet = ComFun.ModuleCommonFunction.GetDataSet(sSql)
            ' A null result, no table or no rows all skip to the end. The labels and averages keep
            ' their old values, and the three button clicks below are skipped.
            If ds Is Nothing Then GoTo SkipToEnd
            If ds.Tables.Count = 0 Then GoTo SkipToEnd
            If ds.Tables(0).Rows.Count = 0 Then GoTo SkipToEnd

            Dim rwExpend As System.Data.DataRow
            Dim columns As System.Data.DataColumnCollection
            rwExpend = ds.Tables(0).Rows(0)
            columns = ds.Tables(0).Columns

            Dim Row As Integer
            Dim i, iValidUseDays As Integer
            Dim Consume_Amount, dblConsume As Double

            '月初平均值
            .Rows.Count = .Rows.Count + 1
            Row = .Rows.Count - 1
            .SetData(Row, Enum_Col.colDate, "月初消费平均值")
            .SetData(Row, Enum_Col.colEnd, ComFun.ModuleCommonFunction.vDBNull(rwExpend("BeginAvgAmount"), _
                columns("BeginAvgAmount").DataType))
            ' bFillingValue is False here, so this write runs ueBeginAvgAmount_ValueChanged, which
            ' copies the value into Supply.BeginAvgAmount.
            ueBeginAvgAmount.Value = ComFun.ModuleCommonFunction.vDBNull(rwExpend("BeginAvgAmount"), _
                columns("BeginAvgAmount").DataType)

            '月初余额
            .Rows.Count = .Rows.Count + 1
            Row = .Rows.Count - 1
            .SetData(Row, Enum_Col.colDate, "月初余额")
            .SetData(Row, Enum_Col.colEnd, ComFun.ModuleCommonFunction.vDBNull(rwExpend("BeginAmount"), _
                columns("BeginAmount").DataType))

            iValidUseDays = 0
            Consume_Amount = 0
            dblConsume = 0

            ' Always 31 day rows. DateSerial rolls past the month's end, so day 31 of a 30-day
            ' month shows as the 1st of the next month.
            For i = 1 To 31
                .Rows.Count = .Rows.Count + 1
                Row = .Rows.Count - 1

                '日期
                .SetData(Row, Enum_Col.colDate, Format(DateSerial(Supply.SupplyDate.Year, _
                    Supply.SupplyDate.Month, i), "yyyy-MM-dd"))

                '充值金额
                If ComFun.ModuleCommonFunction.vDBNull(rwExpend("Supply" & CStr(i)), -100) = -100 Then
                    ' -100 marks a missing value here and in the end-balance checks. Such cells
                    ' show "-" rather than a number.
                    .SetData(Row, Enum_Col.colSupply, "-")
                Else
                    .SetData(Row, Enum_Col.colSupply, Format(rwExpend("Supply" & CStr(i)), "0.00"))
                End If

                '消费金额
                If ComFun.ModuleCommonFunction.vDBNull(rwExpend("Consume" & CStr(i)), -100) = -100 Then
                    .SetData(Row, Enum_Col.colConsume, "-")
                Else
                    dblConsume = rwExpend("Consume" & CStr(i))
                    .SetData(Row, Enum_Col.colConsume, Format(dblConsume, "0.00"))

                    ' Only days with nonzero spend count as use days, so idle days do not pull the
                    ' average down. Example: spends of 30, 0 and 50 give 2 days, a total of 80 and
                    ' an average of 40.
                    If dblConsume <> 0 Then
                        iValidUseDays = iValidUseDays + 1
                        Consume_Amount = Consume_Amount + rwExpend("Consume" & CStr(i))
                    End If
                End If

                If ComFun.ModuleCommonFunction.vDBNull(rwExpend("EndAmount" & CStr(i)), -100) = -100 Then
                    .SetData(Row, Enum_Col.colEnd, "-")
                Else
                    .SetData(Row, Enum_Col.colEnd, Format(rwExpend("EndAmount" & CStr(i)), "0.00"))
                End If
            Next

            lblValidUseDays.Text = CStr(iValidUseDays)
            lblTotalConsumeAmount.Text = Format(Consume_Amount, "#,##0.00")
            ' Guards the division when the month has no spend.
            If iValidUseDays = 0 Then
                ueMonthAvgAmount.Value = 0
            Else
                ueMonthAvgAmount.Value = Consume_Amount / iValidUseDays
            End If

            ' The order matters. The end-balance click sets Supply.EndAmount, and btnCalc then
            ' reads it together with the averages set above.
            Call btnCalcEndAmount.PerformClick()
            Call btnGetSuppliedAmount.PerformClick()
            Call btnCalc.PerformClick()

SkipToEnd:
            .Redraw = True
        End With

    End Sub

#Region " IPSNote implementation "

    ''' <summary>
    ''' Raised to ask the host for a record; the host writes the chosen record number into e.RecNo.
    ''' </summary>
    Public Event MoveToRecord As ComFun.MoveToRecordEventHandler Implements User.PSNote.IPSNoteDlg.MoveToRecord

#End Region

#Region "自定义事件，自定义属性"

    ''' <summary>
    ''' Raised after a successful save and carries the saved Supply, so the host can refresh its
    ''' list.
    ''' </summary>
    Public Event RefreshClass As ComFun.RefreshClassEventHandler Implements User.PSNote.IPSNoteDlg.RefreshClass

    ''' <summary>
    ''' Setting Action resets the form to a fresh record in every mode: a new Supply, a new ID, and
    ''' the current user as preparer. Loading an existing record needs a later Display call.
    ''' </summary>
    Public Property Action() As ComFun.Enum_Action Implements User.PSNote.IPSNoteDlg.Action
        Get
            Action = mAction
        End Get

        Set(ByVal Value As ComFun.Enum_Action)
            mAction = Value
            Dim bBrowseStatus As Boolean = (mAction <> ComFun.Enum_Action.AddNew) Or IsFromToSupplyList
            Dim toolMain As Infragistics.Win.UltraWinToolbars.PopupMenuTool
            toolMain = CType(uMenu.Toolbars("MainMenu").Tools("MainView"), Infragistics.Win.UltraWinToolbars.PopupMenuTool)

            uMenu.Toolbars("Toolbar").Tools("First").SharedProps.Enabled = bBrowseStatus
            toolMain.Tools("First").SharedProps.Enabled = bBrowseStatus
            uMenu.Toolbars("Toolbar").Tools("Previous").SharedProps.Enabled = bBrowseStatus
            toolMain.Tools("Previous").SharedProps.Enabled = bBrowseStatus
            uMenu.Toolbars("Toolbar").Tools("Next").SharedProps.Enabled = bBrowseStatus
            toolMain.Tools("Next").SharedProps.Enabled = bBrowseStatus
            uMenu.Toolbars("Toolbar").Tools("Last").SharedProps.Enabled = bBrowseStatus
            toolMain.Tools("Last").SharedProps.Enabled = bBrowseStatus
            uMenu.Toolbars("Toolbar").Tools("RecID").SharedProps.Enabled = bBrowseStatus


            ' bFillingValue is not set here, so the control writes below run the change handlers.
            ' Those handlers write the same values back into this new Supply.
            Supply = New clsPrepayCardSupply

            Supply.SupplyID = clsPrepayCardSupply.GetNewSupplyID("SP")
            txtSupplyID.Text = Supply.SupplyID

            udtSupplyDate.DateTime = Supply.SupplyDate
            ueSupplyForDays.Value = Supply.SupplyForDays

            Supply.PreparerNo = User.ModulePublic.CurUser.UserNo
            Supply.PreparerID = User.ModulePublic.CurUser.UserID

            lblPreparer.Text = User.ModulePublic.CurUser.UserID

            Call FillucmbBusiType()

            ' Cleared after the control writes above, which may have passed through the change
            ' handlers into Supply.
            Supply.WholeModified = False

            If mAction = ComFun.Enum_Action.AddNew Then
                Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, _
                    "M_PrepayCardSupply", "新增", "成功")
            End If

            ' The grid is filled here, on the form's own thread, as it fills its controls.
            Call Fillvslst()
        End Set
    End Property

    ''' <summary>
    ''' Loads record RecNo into Supply and then into the controls, with bFillingValue set so the
    ''' handlers stay quiet. If FillValue fails, it returns with the controls unchanged.
    ''' </summary>
    Public Sub Display(ByVal RecNo As Integer)
        bFillingValue = True

        Supply = New clsPrepayCardSupply

        If (Supply.FillValue(RecNo) = False) Then
            bFillingValue = False
            Exit Sub
        End If

        CurrentDisplayedID = Supply.SupplyID

        txtSupplyID.Text = Supply.SupplyID
        Call FillucmbBusiType()
        Call ComFun.ModuleCommonFunction.SetUComboListIndex(ucmbBusiType, Supply.BusiNo)
        txtPrepayCardNo.Text = Supply.CardID
        txtPrepayCardPwd.Text = Supply.CardPassword
        udtSupplyDate.DateTime = Supply.SupplyDate
        ueBeginAvgAmount.Value = Supply.BeginAvgAmount
        ueMonthAvgAmount.Value = Supply.MonthAvgAmount
        chkIsNoEndAmount.Checked = Supply.IsNoEndAmount
        ueEndAmount.Value = Supply.EndAmount
        ueEndAmount.Enabled = Not Supply.IsNoEndAmount
        ueSupplyForDays.Value = Supply.SupplyForDays
        ueToSupplyAmount.Value = Supply.ToSupplyAmount
        ueSupplyAmount.Value = Supply.SupplyAmount
        txtRemark.Text = Supply.Remark
        txtHandler.Text = Supply.HandlerID
        lblHandler.Text = Supply.HandlerName
        lblPreparer.Text = Supply.PreparerID

        ' Cleared before Fillvslst because Fillvslst exits while the flag is set. Its button
        ' clicks also need the handlers to copy values into Supply.
        bFillingValue = False
        Call Fillvslst()

        ' Display is logged only outside AddNew mode. In AddNew mode the Action setter already
        ' logged "新增".
        If mAction <> ComFun.Enum_Action.AddNew Then
            Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, _
                "M_PrepayCardSupply", User.UserDiary.UserDiary.ConvertActionEnumToActionDefines _
                    (Action), "数据显示成功 单据ID：" & Supply.SupplyID)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when there is nothing to save (not AddNew or Modify, or no changes) or when the
    ''' user answers No. Returns False on Cancel, and also when Supply.Save fails, because the
    ''' function result is never assigned on that path and defaults to False.
    ''' </summary>
    Public Function Save(ByVal bAsk As Boolean) As Boolean Implements User.PSNote.IPSNoteDlg.Save
        If mAction <> ComFun.Enum_Action.AddNew And mAction <> ComFun.Enum_Action.Modify Then
            Save = True
            Exit Function
        End If

        ' Moving focus fires Leave on the control that had it, such as the card or handler box.
        ' Their Leave handlers write into Supply before WholeModified is read.
        txtSupplyID.Focus()

        If Supply.WholeModified Then
            If bAsk Then
                Dim iRet As MsgBoxResult = ComFun.ModuleCommonFunction.ConfirmCancel("是否保存修改？", True)
                If (iRet = MsgBoxResult.No) Then
                    Save = True
                    Exit Function
                ElseIf (iRet = MsgBoxResult.Cancel) Then
                    Save = False
                    Exit Function
                End If
            End If
        Else
            Save = True
            Exit Function
        End If

        ' True makes Supply.Save insert a new record; False updates the existing one.
        If Not Supply.Save(mAction = ComFun.Enum_Action.AddNew) Then Exit Function

        Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, _
            "M_PrepayCardSupply", User.UserDiary.UserDiary.ConvertActionEnumToActionDefines _
                (Action), "成功 单据ID：" & Supply.SupplyID)


        Save = True

        RaiseEvent RefreshClass(Me, New ComFun.RefreshClassEventArgs(Supply))

        ' After an insert, a fresh Supply takes the business type, date and handler from the
        ' controls. The card, amounts and remark are cleared.
        If mAction = ComFun.Enum_Action.AddNew Then
            Supply = New clsPrepayCardSupply

            bFillingValue = True

            txtSupplyID.Text = clsPrepayCardSupply.GetNewSupplyID("SP")
            Supply.SupplyID = txtSupplyID.Text
            If ucmbBusiType.SelectedIndex >= 0 Then
                Supply.BusiNo = ucmbBusiType.SelectedItem.DataValue
                Supply.BusiName = ucmbBusiType.SelectedItem.DisplayText
                Supply.BusiID = (New Maintain.clsBusiType).GetRecIDFromNo(Supply.BusiNo)
            End If
            txtPrepayCardNo.Text = ""
            Supply.SupplyDate = udtSupplyDate.DateTime
            ' Keeps the chosen day but replaces its time with the current clock time. Example: a
            ' day at 09:00:00, saved at 14:30:05, becomes that day at 14:30:05.
            udtSupplyDate.DateTime = Format(DateSerial(Supply.SupplyDate.Year, Supply.SupplyDate.Month, _
                Supply.SupplyDate.Day), "yyyy-MM-dd ") & Format(TimeSerial(Hour(Now()), Minute(Now()), _
                Second(Now())), "HH:mm:ss")

            ' Needed because bFillingValue blocks udtSupplyDate_ValueChanged, so the control write
            ' above did not reach Supply.
            Supply.SupplyDate = udtSupplyDate.DateTime

            ueBeginAvgAmount.Value = 0
            ueMonthAvgAmount.Value = 0
            chkIsNoEndAmount.Checked = False
            ueEndAmount.Value = 0
            ueEndAmount.Enabled = False
            ueSupplyForDays.Value = Supply.SupplyForDays
            ueToSupplyAmount.Value = 0
            ueSupplyAmount.Value = 0
            txtRemark.Text = ""
            Supply.HandlerID = txtHandler.Text
            Supply.HandlerName = lblHandler.Text
            Supply.HandlerNo = (New Maintain.clsEmployee).GetRecNoFromID(Supply.HandlerID)
            lblPreparer.Text = User.ModulePublic.CurUser.UserID
            Supply.PreparerNo = User.ModulePublic.CurUser.UserNo
            Supply.PreparerID = User.ModulePublic.CurUser.UserID

            Supply.WholeModified = False
            bFillingValue = False
        End If
    End Function

    Public Function ShowDlg() As System.Windows.Forms.DialogResult Implements User.PSNote.IPSNoteDlg.ShowDlg
        ' Shows the form modally and returns how it was closed.
        ShowDlg = ShowDialog()
    End Function

    Public Sub DisposeDlg() Implements User.PSNote.IPSNoteDlg.DisposeDlg
        Dispose()
    End Sub

    Public Sub SetStatusText(ByVal StatusText As String)

        ' Refresh repaints at once, so the text appears even during long work on this thread.
        Dim stp As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = uStatusBar.Panels("Status")

        stp.Text = StatusText
        uStatusBar.Refresh()
    End Sub

    Public Sub BeginProgress(ByVal lMaxValue As Integer)

        Dim stp As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = uStatusBar.Panels("Progress")

        ' The bar runs from 0 to lMaxValue; UpdateProgress sets the position and EndProgress hides
        ' the bar.
        stp.ProgressBarInfo.Maximum = lMaxValue
        stp.ProgressBarInfo.Minimum = 0
        stp.ProgressBarInfo.ShowLabel = True
        stp.Visible = True
        uStatusBar.Refresh()
    End Sub

    Public Sub UpdateProgress(ByVal lValue As Integer)

        Dim stp As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = uStatusBar.Panels("Progress")

        stp.ProgressBarInfo.Value = lValue
        uStatusBar.Refresh()
    End Sub

    Public Sub EndProgress()
        Dim stp As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = uStatusBar.Panels("Progress")

        stp.Visible = False
        uStatusBar.Refresh()
    End Sub

#End Region

#Region "窗体事件"

#Region "控件事件"

    ''' <summary>
    ''' Suggests a top-up amount. It needs a card ID, a positive number of days and a known end
    ''' balance; each failed check shows a status message instead.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        If bFillingValue Or Supply Is Nothing Then
            Exit Sub
        End If

        If ComFun.ModuleCommonFunction.IsEmptyStr(Supply.CardID) Then
            Me.SetStatusText("充值卡号码为空，请输入充值卡号码。")
            Exit Sub
        End If

        If Supply.SupplyForDays <= 0 Then
            Me.SetStatusText("充值天数为零，不能计算需要充值金额。")
            Exit Sub
        End If

        ' -100 is what btnCalcEndAmount stores when no balance is found. Ticking the box here
        ' disables the balance editor.
        If Supply.EndAmount = -100 Then
            Me.SetStatusText("未知今日余额，不能计算需要充值金额。")
            chkIsNoEndAmount.Checked = True
            Exit Sub
        End If

        Dim Amount As Double
        If Val(lblValidUseDays.Text) = 0 Then
            ueMonthAvgAmount.Value = 0
        Else
            ' Recomputes the month average from the labels Fillvslst set. Through
            ' ueBeginAvgAmount_ValueChanged, this write updates Supply.MonthAvgAmount, which the
            ' next line reads.
            ueMonthAvgAmount.Value = CDbl(lblTotalConsumeAmount.Text) / CDbl(lblValidUseDays.Text)
        End If
        If Supply.MonthAvgAmount = 0 Then
            Amount = Supply.SupplyForDays * Supply.BeginAvgAmount - Supply.EndAmount
        Else
            ' Uses the mean of the month-start average and this month's average, times the days,
            ' minus the balance. Example: 10 days, averages 20 and 30, balance 50 gives 10 * 25 -
            ' 50 = 200. With no month average, the month-start average alone stands for each day.
            Amount = Supply.SupplyForDays * (Supply.BeginAvgAmount + Supply.MonthAvgAmount) / 2 - Supply.EndAmount
        End If
        ueToSupplyAmount.Value = Amount
    End Sub

    ''' <summary>
    ''' Takes the balance at the end of the day before the supply date. The checkbox and editor
    ''' writes run their handlers, which update IsNoEndAmount and EndAmount in Supply.
    ''' </summary>
    Private Sub btnCalcEndAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcEndAmount.Click
        Supply.EndAmount = Supply.GetEndAmount(Supply.SupplyDate.AddDays(-1))
        If Supply.EndAmount = -100 Then
            chkIsNoEndAmount.Checked = True
        Else
            chkIsNoEndAmount.Checked = False
        End If
        ueEndAmount.Value = Supply.EndAmount
    End Sub

    Private Sub btnGetSuppliedAmount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSuppliedAmount.Click
        ' Fills the supplied-amount field for the supply date.
        ueSuppliedAmount.Value = Supply.GetSupplyAmount(Supply.SupplyDate)
    End Sub

    ''' <summary>
    ''' Opens the employee list, starting from the current handler. If a non-empty EmpID comes back
    ''' in clsHandler, it goes into txtHandler, and txtHandler_Leave runs directly to resolve the
    ''' number and name.
    ''' </summary>
    Private Sub btnLookupHandler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLookupHandler.Click
        Dim Handler As New Maintain.clsEmployeeEdit
        Dim clsHandler As New Maintain.clsEmployee

        clsHandler.EmpNo = Supply.HandlerNo
        clsHandler.EmpID = Supply.HandlerID
        Handler.ShowList(clsHandler.EmpNo, clsHandler.EmpID, False, True, True)

        If ComFun.ModuleCommonFunction.IsEmptyStr(clsHandler.EmpID) = False Then
            txtHandler.Text = clsHandler.EmpID
            Call txtHandler_Leave(txtHandler, New System.EventArgs)
        End If

        txtHandler.Focus()
    End Sub

    Private Sub btnNewID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewID.Click
        ' Gets a new "SP" ID; the ValueChanged handler copies it into Supply.SupplyID.
        txtSupplyID.Text = clsPrepayCardSupply.GetNewSupplyID("SP")
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.Fillvslst()
    End Sub

    Private Sub chkIsNoEndAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsNoEndAmount.CheckedChanged
        If bFillingValue Or Supply Is Nothing Then
            Exit Sub
        End If

        Supply.IsNoEndAmount = chkIsNoEndAmount.Checked
        ueEndAmount.Enabled = Not Supply.IsNoEndAmount
    End Sub

    ''' <summary>
    ''' Closing is cancelled when Save returns False, that is, on Cancel or a failed save.
    ''' </summary>
    Private Sub frmPrepayCardSupply_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not Me.Save(True) Then
            e.Cancel = True
        Else
            Supply = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs before the focused control because KeyPreview is True. Enter acts as Tab. PageUp and
    ''' PageDown move only where the Previous and Next tools are enabled, as the tools do. In browse
    ''' mode, other keys are marked handled.
    ''' </summary>
    Private Sub frmPrepayCardSupply_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F3 Then
            Exit Sub
        ElseIf e.KeyCode = Keys.PageUp And uMenu.Toolbars("Toolbar").Tools("Previous").SharedProps.Enabled Then
            Me.DoMoveToRecord(ComFun.Enum_MoveButton.Previous)
        ElseIf e.KeyCode = Keys.PageDown And uMenu.Toolbars("Toolbar").Tools("Next").SharedProps.Enabled Then
            Me.DoMoveToRecord(ComFun.Enum_MoveButton.Next)
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        ElseIf Action <> ComFun.Enum_Action.AddNew And Action <> ComFun.Enum_Action.Modify Then
            e.Handled = True
        End If
    End Sub

    Private Sub frmPrepayCardSupply_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Blocks typed characters at form level in browse modes, matching the KeyDown rule.
        If Action <> ComFun.Enum_Action.AddNew And Action <> ComFun.Enum_Action.Modify Then e.Handled = True
    End Sub

    Private Sub frmPrepayCardSupply_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each mask takes an optional minus sign, up to seven integer digits with group
        ' separators, and two decimals.
        ueToSupplyAmount.MaskInput = "-n,nnn,nnn.nn"
        ueEndAmount.MaskInput = "-n,nnn,nnn.nn"
        ueMonthAvgAmount.MaskInput = "-n,nnn,nnn.nn"
        ueBeginAvgAmount.MaskInput = "-n,nnn,nnn.nn"
        ueSupplyAmount.MaskInput = "-n,nnn,nnn.nn"

        ' Asks the host for its current record. The form does not read e.RecNo here.
        If Me.IsFromToSupplyList Then
            RaiseEvent MoveToRecord(Me, New ComFun.MoveToRecordEventArgs(ComFun.Enum_MoveButton.Current, 0, ""))
        End If
    End Sub

    ''' <summary>
    ''' One handler for three text boxes; the sender's name picks which Supply field to update.
    ''' </summary>
    Private Sub txtSupplyID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupplyID.ValueChanged, txtPrepayCardNo.ValueChanged, txtRemark.ValueChanged
        If bFillingValue Or Supply Is Nothing Then
            Exit Sub
        End If

        Dim strName As String = sender.Name
        If strName = txtSupplyID.Name Then
            Supply.SupplyID = txtSupplyID.Text
        ElseIf strName = txtPrepayCardNo.Name Then
            Supply.CardID = txtPrepayCardNo.Text
        ElseIf strName = txtRemark.Name Then
            Supply.Remark = txtRemark.Text
        End If

    End Sub

    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        If bFillingValue Or Supply Is Nothing Then
            Exit Sub
        End If

        With ucmbBusiType
            If .SelectedIndex < 0 Then
                Supply.BusiNo = 0
                Supply.BusiID = ""
                Supply.BusiName = ""
            Else
                Supply.BusiNo = .SelectedItem.DataValue
                Supply.BusiName = .SelectedItem.DisplayText
                Supply.BusiID = (New Maintain.clsBusiType).GetRecIDFromNo(Supply.BusiNo)
            End If
        End With
    End Sub

    Private Sub udtSupplyDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udtSupplyDate.ValueChanged
        If bFillingValue Or Supply Is Nothing Then
            Exit Sub
        End If

        ' The grid holds one month. It is refilled only when the year or month changes. The fill reads the
        ' month from Supply.SupplyDate, so the date is set before it starts.
        Dim dtOld As Date = Supply.SupplyDate
        Supply.SupplyDate = udtSupplyDate.DateTime
        If dtOld.Date.Year = udtSupplyDate.DateTime.Year And _
            dtOld.Date.Month = udtSupplyDate.DateTime.Month Then

        Else
            Call Me.Fillvslst()
        End If
    End Sub

    ''' <summary>
    ''' One handler for six numeric editors, routed by the sender's name. Each Value is converted to
    ''' the field's type on assignment.
    ''' </summary>
    Private Sub ueBeginAvgAmount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ueBeginAvgAmount.ValueChanged, ueMonthAvgAmount.ValueChanged, ueEndAmount.ValueChanged, ueSupplyForDays.ValueChanged, ueSupplyAmount.ValueChanged, ueToSupplyAmount.ValueChanged
        If bFillingValue Or Supply Is Nothing Then
            Exit Sub
        End If

        Dim strName As String = sender.Name
        If strName = ueBeginAvgAmount.Name Then
            Supply.BeginAvgAmount = ueBeginAvgAmount.Value
        ElseIf strName = ueMonthAvgAmount.Name Then
            Supply.MonthAvgAmount = ueMonthAvgAmount.Value
        ElseIf strName = ueEndAmount.Name Then
            Supply.EndAmount = ueEndAmount.Value
        ElseIf strName = ueSupplyForDays.Name Then
            Supply.SupplyForDays = ueSupplyForDays.Value
        ElseIf strName = ueToSupplyAmount.Name Then
            Supply.ToSupplyAmount = ueToSupplyAmount.Value
        ElseIf strName = ueSupplyAmount.Name Then
            Supply.SupplyAmount = ueSupplyAmount.Value
        End If
    End Sub

    ''' <summary>
    ''' Selects all the text on focus, so typing replaces the old value. Members are called
    ''' late-bound on sender.
    ''' </summary>
    Private Sub ueEndAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ueEndAmount.GotFocus, ueSupplyAmount.GotFocus
        With sender
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub uMenu_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles uMenu.ToolClick
        ' Print and Preview do nothing. Save from the toolbar runs without the confirm prompt.
        Select Case e.Tool.Key
            Case "Save"
                Me.Save(False)
            Case "Print"

            Case "Preview"

            Case "First"
                Me.DoMoveToRecord(ComFun.Enum_MoveButton.First)
            Case "Previous"
                Me.DoMoveToRecord(ComFun.Enum_MoveButton.Previous)
            Case "Next"
                Me.DoMoveToRecord(ComFun.Enum_MoveButton.Next)
            Case "Last"
                Me.DoMoveToRecord(ComFun.Enum_MoveButton.Last)
            Case "Close"
                Me.Close()
        End Select
    End Sub

    Private Sub uMenu_ToolKeyDown(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolKeyEventArgs) Handles uMenu.ToolKeyDown
        ' Enter in RecID with non-empty text saves first and then asks the host for that ID. If
        ' the host returns 0, the form stays put and does not beep.
        If e.Tool.Key = "RecID" Then
            If e.KeyCode = Keys.Enter Then
                Dim txt As Infragistics.Win.UltraWinToolbars.TextBoxTool = CType(e.Tool, Infragistics.Win.UltraWinToolbars.TextBoxTool)

                If ComFun.ModuleCommonFunction.IsEmptyStr(txt.Text) = False Then
                    If Me.Save(True) = False Then
                        Exit Sub
                    End If

                    Dim e2 As New ComFun.MoveToRecordEventArgs(ComFun.Enum_MoveButton.Specified, 0, Trim(txt.Text))

                    RaiseEvent MoveToRecord(Me, e2)
                    If e2.RecNo <> 0 Then
                        Display(e2.RecNo)
                    End If
                End If

                ' Selects the text again so the next ID typed replaces it.
                txt.SelectionStart = 0
                txt.SelectionLength = Len(txt.Text)
            Else
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Resolves the typed handler. An unchanged ID, compared case-insensitively, is left alone. A
    ''' valid ID is looked up for its number and name. Other text is treated as a name, and an
    ''' unknown name clears the handler. The box then shows the resolved ID.
    ''' </summary>
    Private Sub txtHandler_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHandler.Leave
        Dim Handler As New Maintain.clsEmployee

        If StrComp(Supply.HandlerID, txtHandler.Text, CompareMethod.Text) = 0 Then
            Exit Sub
        End If

        If Handler.ValidRecord(txtHandler.Text) = False Then
            Dim strRecID As String = Handler.GetRecIDFromName(txtHandler.Text)

            If ComFun.ModuleCommonFunction.IsEmptyStr(strRecID) Then
                Supply.HandlerNo = 0
                Supply.HandlerID = ""
                Supply.HandlerName = ""
            Else
                Supply.HandlerNo = Handler.GetRecNoFromID(strRecID)
                Supply.HandlerName = txtHandler.Text
                Supply.HandlerID = strRecID
            End If
        Else
            Supply.HandlerNo = Handler.GetRecNoFromID(txtHandler.Text)
            Supply.HandlerName = Handler.GetRecNameFromID(Supply.HandlerNo)
            Supply.HandlerID = txtHandler.Text
        End If

        txtHandler.Text = Supply.HandlerID

        lblHandler.Text = Supply.HandlerName
    End Sub

    ''' <summary>
    ''' Looks up the card by Supply.CardID, which txtSupplyID_ValueChanged keeps in step with the
    ''' card box. It then copies the card's number, ID and password into Supply, and shows the
    ''' password.
    ''' </summary>
    Friend Sub txtPrepayCardNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrepayCardNo.Leave
        If Supply Is Nothing Or bFillingValue Then Exit Sub

        Dim PrepayCard As New Order.clsPrepayCard

        If PrepayCard.FillValue(Supply.CardID) = False Then
            Supply.CardNo = 0
            Supply.CardID = ""
            Supply.CardPassword = ""
        End If
        Supply.CardNo = PrepayCard.CardNo
        Supply.CardID = PrepayCard.CardID
        Supply.CardPassword = PrepayCard.Password
        txtPrepayCardPwd.Text = PrepayCard.Password
    End Sub

#End Region

#End Region

End Class
