' Event handlers for a prepaid-card list form with two tabs. Double-clicking a card row in vslst
' copies its CardID to the second tab and refreshes vsStatus, and double-clicking an order row
' there opens that order read-only. Filter controls write their values into mDisp, but only after
' loading ends and once mDisp exists. ReportFormat events refill the list, run a find, switch to
' another saved format or save the current one. MoveToRecord moves the vslst selection and then
' loads the selected card into a frmPrepayCardSupply form.
Imports User.PSNote.Constant
Imports Order
Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports Maintain
Imports ReportSetup

Partial Public Class frmPrepayCardToSupplyListForm2
    Inherits System.Windows.Forms.Form

#Region "IPSRecordListForm"

#End Region 'IPSRecordListForm

#Region "Report Format"

#End Region 'Report Format

#Region "Event"

    Private Sub vslst_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.DoubleClick
        With vslst
            ' Rows below Rows.Fixed are header rows, and Row can be outside the grid, so this
            ' guard keeps GetData from reading a header or missing row.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
            txtPrepayCardNo2.Text = .GetData(.Row, "CardID")
            ' After switching to the second tab, clicking the button runs its empty-number check
            ' and FillvsStatus, the same path a manual click takes.
            TabControl1.SelectedIndex = 1
            btnRefreshStatus.PerformClick()
        End With
    End Sub

    Private Sub vslst_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.MouseEnter
        ' Gives the grid focus as soon as the pointer enters, with no click needed.
        vslst.Focus()
    End Sub

    Private Enum Enum_StatusCol
        OrderID
        OrderDate
        OrderStatus
        CustomerID
        CustomerName
        TelSalesName
        DocSalesName
        SalesName
        TelCodes
    End Enum

    Private Sub vsStatus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsStatus.DoubleClick
        With vsStatus
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
            Dim frm As New Order.frmOrder
            frm.Action = ComFun.Enum_Action.View
            ' Row UserData is passed unchanged to Display. ShowDialog does not dispose the form
            ' when it closes, which is why Dispose is called next.
            frm.Display(.Rows(.Row).UserData)
            frm.ShowDialog()
            frm.Dispose()
            frm = Nothing
        End With
    End Sub

    Private Sub ReportFormat_ApplyFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFilter
        FillList()
    End Sub

    Private Sub ReportFormat_ApplyFind(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
        DoFind()
    End Sub

    Private Sub ReportFormat_ApplyFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.ApplyFormat
        ' Choosing the format that is already active does nothing. If FillValue fails, the current
        ' format also stays as it is.
        If e.FormatNo = ReportFormat.FormatNo Then Exit Sub
        Dim newFormat As New clsReportFormat
        If newFormat.FillValue(e.FormatNo) = False Then Exit Sub
        ReportFormat.CopyProperties(newFormat)
        ' Clearing WholeModified keeps the freshly loaded format from counting as unsaved edits.
        ' The filter, find and sort panels are then refreshed for this form before the grid is
        ' rebuilt by SetupFlex.
        ReportFormat.WholeModified = False
        ReportFormat.RefreshFilter(Me)
        ReportFormat.RefreshFind(Me)
        ReportFormat.RefreshSort(Me)
        InitialInsertSymbols()
        Disp.FormatNo = newFormat.FormatNo
        SetupFlex()
    End Sub

    Private Sub ReportFormat_ApplySort(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplySort
        FillList()
    End Sub

    Private Sub Report_SaveCurrentFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.SaveCurrentFormat
        ReportFormat.FormatName = e.FormatName
        ' If Save fails, e.FormatNo and Disp keep their old numbers. On success, the saved number
        ' goes back through the event args to the caller.
        If Not ReportFormat.Save() Then
            Exit Sub
        End If
        e.FormatNo = ReportFormat.FormatNo
        Disp.FormatNo = ReportFormat.FormatNo
        ReportFormat.WholeModified = False
    End Sub

    Private Sub Report_TranslateSymbol(ByVal sender As Object, ByVal e As ReportSetup.TranslateSymbolEventArgs) Handles ReportFormat.TranslateSymbol
        ' Symbols not listed here leave e.Result untouched.
        Select Case e.Symbol
            Case "#CN"
                e.Result = ReadSystemParam(Enum_SystemParam.CompanyName)
            Case "#T"
                e.Result = Me.Text
            Case "#R"
                e.Result = CurDataParam.LoginUserID
        End Select
    End Sub

    Private Sub btnRefreshStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshStatus.Click
        If IsEmptyStr(txtPrepayCardNo2.Text) Then
            Alert("请输入你要查询的卡号。")
            Exit Sub
        Else
            FillvsStatus()
        End If
    End Sub

    Private Sub btnViewOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewOrder.Click
        ' The button reuses the double-click handler, including its row guard.
        vsStatus_DoubleClick(vsStatus, New System.EventArgs())
    End Sub

    Private Sub chkIsLimitToSupplyAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsLimitToSupplyAmount.CheckedChanged
        ' Without this guard, values set while the form loads would be copied into mDisp.
        If bFormLoading Or mDisp Is Nothing Then Exit Sub
        mDisp.IsLimitToSupplyAmount = chkIsLimitToSupplyAmount.Checked
        ' The upper and lower bounds can be edited only while the limit is on.
        ueToSupplyUpper.Enabled = mDisp.IsLimitToSupplyAmount
        ueToSupplyLower.Enabled = mDisp.IsLimitToSupplyAmount
    End Sub

    Private Sub txtTelCode_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelCode.ValueChanged, txtPrepayCardNo.ValueChanged, ueToSupplyUpper.ValueChanged, _
         ueToSupplyLower.ValueChanged, ueSupplyForDays.ValueChanged, txtDocSalesName.ValueChanged, txtOrderID.ValueChanged, _
         txtSalesName.ValueChanged, txtTelSalesName.ValueChanged, txtCustomerName.ValueChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub
        ' One handler serves ten controls and picks the mDisp property by the sender's Name. Each
        ' of the ten has its own branch.
        Dim senderName As String = sender.Name
        If senderName = txtTelCode.Name Then
            mDisp.TelCode = txtTelCode.Text
        ElseIf senderName = txtOrderID.Name Then
            mDisp.OrderID = txtOrderID.Text
        ElseIf senderName = txtCustomerName.Name Then
            mDisp.CustomerName = txtCustomerName.Text
        ElseIf senderName = txtSalesName.Name Then
            mDisp.SalesName = txtSalesName.Text
        ElseIf senderName = txtDocSalesName.Name Then
            mDisp.DocSalesName = txtDocSalesName.Text
        ElseIf senderName = txtTelSalesName.Name Then
            mDisp.TelSalesName = txtTelSalesName.Text
        ElseIf senderName = txtPrepayCardNo.Name Then
            mDisp.CardID = txtPrepayCardNo.Text
        ElseIf senderName = ueSupplyForDays.Name Then
            mDisp.SupplyForDays = ueSupplyForDays.Value
        ElseIf senderName = ueToSupplyLower.Name Then
            mDisp.ToSupplyLower = ueToSupplyLower.Value
        ElseIf senderName = ueToSupplyUpper.Name Then
            mDisp.ToSupplyUpper = ueToSupplyUpper.Value
        End If
    End Sub

    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub
        With ucmbBusiType
            ' When nothing is selected, BusiNo becomes 0.
            If .SelectedIndex < 0 Then
                mDisp.BusiNo = 0
            Else
                mDisp.BusiNo = .SelectedItem.DataValue
            End If
        End With
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only after AddHandler attaches it. The sender
    ''' is passed on as the supply form.
    ''' </summary>
    Private Sub frmSupply_MoveToRecord(ByVal sender As Object, ByVal e As ComFun.MoveToRecordEventArgs)
        With vslst
            ' A grid with only fixed rows has no records, so nothing is filled.
            If .Rows.Fixed = .Rows.Count Then Exit Sub
            Select Case e.MoveButton
                Case Enum_MoveButton.First
                    .Row = .Rows.Fixed
                ' With Rows.Fixed = 1 and Rows.Count = 5, Next from row 4 stays at 4, and a header
                ' row (0) jumps to 1.
                Case Enum_MoveButton.Next
                    If .Row < .Rows.Fixed Then
                        .Row = .Rows.Fixed
                    ElseIf .Row < .Rows.Count - 1 Then
                        .Row += 1
                    Else
                        .Row = .Rows.Count - 1
                    End If
                ' Previous stops at the first data row, so with Rows.Fixed = 1 it stays at 1. A
                ' row still in the header also goes to 1.
                Case Enum_MoveButton.Previous
                    If .Row < .Rows.Fixed Then
                        .Row = .Rows.Fixed
                    ElseIf .Row > .Rows.Fixed Then
                        .Row -= 1
                    Else
                        .Row = .Rows.Fixed
                    End If
                Case Enum_MoveButton.Last
                    .Row = .Rows.Count - 1
                Case Enum_MoveButton.Current
                    If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then .Row = .Rows.Fixed
                Case Enum_MoveButton.Specified
                    ' This searches the CardID column for e.RecID, starting at the first data row.
                    ' If Row then lands outside the data rows, the guard in FillfrmSupply stops
                    ' the fill.
                    .Row = .FindRow(e.RecID, .Rows.Fixed, .Cols("CardID").Index, False, True, True)
            End Select
            FillfrmSupply(sender)
        End With
    End Sub

    Private Sub FillfrmSupply(ByVal frmSupply As frmPrepayCardSupply)
        With vslst
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
            frmSupply.txtPrepayCardNo.Text = .GetData(.Row, .Cols("CardID").Index)
            ' Calling the supply form's Leave handler directly makes it react to the new card
            ' number as if the user had left that box.
            frmSupply.txtPrepayCardNo_Leave(frmSupply.txtPrepayCardNo, New EventArgs)
            Dim o As New clsBusiType
            ' The grid holds a BusiID, which is turned into a record number before the matching
            ' combo entry is selected.
            o.BusiNo = o.GetRecNoFromID(.GetData(.Row, .Cols("BusiID").Index))
            ModuleCommonFunction.SetUComboListIndex(frmSupply.ucmbBusiType, o.BusiNo)

            Dim objPrepayCard As New clsPrepayCard
            ' The password is set only when the card record loads. Otherwise the box keeps its
            ' previous text.
            If objPrepayCard.FillValue(frmSupply.txtPrepayCardNo.Text) Then
                frmSupply.txtPrepayCardPwd.Text = objPrepayCard.Password
            End If
            ' 用现时时间预置供应日期
            frmSupply.udtSupplyDate.DateTime = CDate(lblPrepayCardPeriod.Text).AddSeconds(Now.Hour * 60 * 60 + Now.Minute * 60 + Now.Second)
            ' The refresh runs only after every field above has been set.
            frmSupply.btnRefresh.PerformClick()
        End With
    End Sub

#End Region 'Event

#Region "Designer"

#End Region 'Designer

End Class
