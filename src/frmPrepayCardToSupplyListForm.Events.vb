' Event handlers for a list form of prepaid cards due for supply, with a second tab showing the
' order status of a single card. Layout changes the user makes on the list grid vslst (dragging,
' freezing and resizing columns) are written back into ReportFormat's report setup, so a saved
' format keeps them. ReportFormat's filter, sort, find and format events refill or rebuild the
' grid. Criteria controls copy their values into mDisp, except while the form is loading. Closing
' the form offers to save a modified format, then saves the criteria and releases the shared
' objects.
Imports User.PSNote
Imports User.UserDiary
Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports ComFun.Enum_Action
Imports ComFun.Enum_SystemParam
Imports Maintain
Imports Order

Partial Public Class frmPrepayCardToSupplyListForm
    Inherits System.Windows.Forms.Form

    Implements IPSRecordListForm

    ''' <summary>
    ''' Members take the values 0 through 8 in declaration order, from OrderID to TelCodes.
    ''' </summary>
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

    ''' <summary>
    ''' If any path sets e.Cancel, the form stays open and the cleanup below is skipped, so the
    ''' format, column and display objects stay usable.
    ''' </summary>
    Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ReportFormat.WholeModified Then
            ' Yes saves the format, No falls through and closes without saving, and Cancel keeps
            ' the form open.
            Select Case ConfirmCancel("当前报表格式已经被修改，是否保存？", True)
                Case MsgBoxResult.Yes
                    ' A format can only be saved under a name, so an unnamed modified format
                    ' blocks closing and the user is sent to format management.
                    If IsEmptyStr(ReportFormat.FormatName) Then
                        Alert("当前报表格式没有名称，不能保存。请在报表格式管理中为当报表格式设定名称并保存。")
                        e.Cancel = True
                        Exit Sub
                    Else
                        If Not ReportFormat.Save() Then
                            e.Cancel = True
                            Exit Sub
                        Else
                            ' Recording the saved format number lets the criteria saved below
                            ' refer to the format just stored.
                            Disp.FormatNo = ReportFormat.FormatNo
                            ReportFormat.WholeModified = False
                        End If
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' Criteria are saved per login user and form title, which must happen before Disp is set
        ' to Nothing below.
        Disp.SaveReportCriteria(CurDataParam.LoginUserNo, Title)

        ' Undocking uses the live format, so it has to run before ReportFormat is cleared.
        ReportFormat.UnDockToForm(Me)
        ReportFormat = Nothing

        Columns = Nothing
        Disp = Nothing

        WriteDiary(Enum_SystemList.PrepayCard, Title, "关闭窗口", "")
    End Sub

    ''' <summary>
    ''' Grid positions are zero-based, but the display column entries are set with one added;
    ''' dragging column 2 to position 4 calls SetColEntry(5, 3).
    ''' </summary>
    Private Sub vslst_AfterDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vslst.AfterDragColumn
        ReportFormat.Report.DispColumns.SetColEntry(e.Position + 1, e.Col + 1)
    End Sub

    Private Sub vslst_AfterFreezeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeColumn
        ReportFormat.Report.FlexFormat.FrozenCols = vslst.Cols.Frozen
    End Sub

    Private Sub vslst_AfterFreezeRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeRow
        ReportFormat.Report.FlexFormat.FrozenRows = vslst.Rows.Frozen
    End Sub

    Private Sub vslst_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterResizeColumn
        ' Fixed header columns and out-of-range indexes are ignored, so only data columns change
        ' stored widths.
        If e.Col < vslst.Cols.Fixed Or e.Col >= vslst.Cols.Count Then
            Exit Sub
        End If

        Dim CurColumn As ReportSetup.clsColumn
        ' Columns are matched by grid column name, so a grid column with no matching display
        ' column is left alone.
        CurColumn = ReportFormat.Report.DispColumns.ItemByName(vslst.Cols(e.Col).Name)
        If CurColumn Is Nothing Then Exit Sub

        CurColumn.Width = vslst.Cols(e.Col).Width
    End Sub

    Private Sub vslst_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.DoubleClick
        With vslst
            ' A double-click on a header row, or past the last row, does nothing.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
            txtPrepayCardNo2.Text = .GetData(.Row, "CardID")
            TabControl1.SelectedIndex = 1
            ' Going through the button reuses its check, so an empty card number raises the alert
            ' instead of a query.
            btnRefreshStatus.PerformClick()
        End With
    End Sub

    Private Sub vslst_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.MouseEnter
        vslst.Focus()
    End Sub

    Private Sub vsStatus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsStatus.DoubleClick
        With vsStatus
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
            Dim mfrmOrder As New frmOrder

            mfrmOrder.Action = Enum_Action.View
            ' The row's UserData is passed as the record to display; the order form opens modally
            ' in view mode and is disposed once closed.
            mfrmOrder.Display(.Rows(.Row).UserData)
            mfrmOrder.ShowDialog()
            mfrmOrder.Dispose()
            mfrmOrder = Nothing
        End With
    End Sub

    Private Sub ReportFormat_ApplyFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFilter
        FillList()
    End Sub

    Private Sub ReportFormat_ApplyFind(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
        Me.DoFind()
    End Sub

    Private Sub ReportFormat_ApplyFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.ApplyFormat
        ' Choosing the format already in use does nothing, so current unsaved changes are kept.
        If e.FormatNo = ReportFormat.FormatNo Then Exit Sub
        If ReportFormat.WholeModified Then
        End If
        Dim NewFormat As New Global.ReportSetup.clsReportFormat
        ' If the chosen format number fails to load, the current format stays as it is.
        If Not NewFormat.FillValue(CInt(e.FormatNo)) Then Exit Sub
        ' Copies into the existing object and marks it unmodified; the filter, find and sort panes
        ' and the insert symbols are then rebuilt, and the grid is set up last.
        ReportFormat.CopyProperties(NewFormat)
        ReportFormat.WholeModified = False

        ReportFormat.RefreshFilter(Me)
        ReportFormat.RefreshFind(Me)
        ReportFormat.RefreshSort(Me)

        InitialInsertSymbols()

        Disp.FormatNo = NewFormat.FormatNo
        SetupFlex()
    End Sub

    Private Sub ReportFormat_ApplySort(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplySort
        FillList()
    End Sub

    ''' <summary>
    ''' Saves the current format under the name carried by the event and hands the new number back
    ''' through e.FormatNo; a failed save leaves WholeModified set.
    ''' </summary>
    Private Sub Report_SaveCurrentFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.SaveCurrentFormat
        ReportFormat.FormatName = e.FormatName

        If Not ReportFormat.Save() Then Exit Sub
        e.FormatNo = ReportFormat.FormatNo
        Disp.FormatNo = ReportFormat.FormatNo
        ReportFormat.WholeModified = False
    End Sub

    ''' <summary>
    ''' Resolves placeholder symbols used in report formats to the company name system parameter,
    ''' the form caption or the login user ID; any other symbol leaves e.Result untouched.
    ''' </summary>
    Private Sub Report_TranslateSymbol(ByVal sender As Object, ByVal e As ReportSetup.TranslateSymbolEventArgs) Handles ReportFormat.TranslateSymbol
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
        End If

        Call FillvsStatus()
    End Sub

    Private Sub btnViewOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewOrder.Click
        ' Reuses the double-click handler, so the button opens the order of the selected status
        ' row and does nothing when a header row is selected.
        Call vsStatus_DoubleClick(vsStatus, New EventArgs)
    End Sub

    Private Sub chkIsLimitToSupplyAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsLimitToSupplyAmount.CheckedChanged

        ' Changes made while the form is loading, or before mDisp exists, are not copied into the
        ' criteria.
        If bFormLoading Or mDisp Is Nothing Then Exit Sub

        mDisp.IsLimitToSupplyAmount = chkIsLimitToSupplyAmount.Checked
        ' The bound fields can only be edited while the limit is switched on.
        ueToSupplyUpper.Enabled = mDisp.IsLimitToSupplyAmount
        ueToSupplyLower.Enabled = mDisp.IsLimitToSupplyAmount
    End Sub

    ''' <summary>
    ''' One handler serves every listed criteria control and picks the target field by the sender's
    ''' control name, so each control needs a distinct name.
    ''' </summary>
    Private Sub txtTelCode_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ueSupplyForDays.ValueChanged, txtPrepayCardNo.ValueChanged, txtTelCode.ValueChanged, txtSalesName.ValueChanged, txtDocSalesName.ValueChanged, txtTelSalesName.ValueChanged, txtOrderID.ValueChanged, txtCustomerName.ValueChanged, ueToSupplyLower.ValueChanged, ueToSupplyUpper.ValueChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub

        Select Case sender.Name
            Case txtTelCode.Name
                mDisp.TelCode = txtTelCode.Text

            Case txtOrderID.Name
                mDisp.OrderID = txtOrderID.Text
            Case txtCustomerName.Name
                mDisp.CustomerName = txtCustomerName.Text

            Case txtSalesName.Name
                mDisp.SalesName = txtSalesName.Text
            Case txtDocSalesName.Name
                mDisp.DocSalesName = txtDocSalesName.Text
            Case txtTelSalesName.Name
                mDisp.TelSalesName = txtTelSalesName.Text

            Case txtPrepayCardNo.Name
                mDisp.CardID = txtPrepayCardNo.Text

            Case Me.ueSupplyForDays.Name
                ' CInt rounds half to even, so 2.5 days becomes 2 and 3.5 becomes 4.
                mDisp.SupplyForDays = CInt(Me.ueSupplyForDays.Value)

            Case Me.ueToSupplyLower.Name
                mDisp.ToSupplyLower = CSng(Me.ueToSupplyLower.Value)
            Case Me.ueToSupplyUpper.Name
                mDisp.ToSupplyUpper = CSng(Me.ueToSupplyUpper.Value)
        End Select
    End Sub

    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub
        With ucmbBusiType
            ' An empty selection clears the business type criterion to Nothing, so no stale value
            ' is kept.
            If .SelectedIndex < 0 Then mDisp.BusiNo = Nothing : Exit Sub

            mDisp.BusiNo = CInt(.SelectedItem.DataValue)
        End With
    End Sub

    ''' <summary>
    ''' Moves the list selection in answer to a navigation request from a supply form, then loads
    ''' the chosen row into the form that sent the request.
    ''' </summary>
    Private Sub frmSupply_MoveToRecord(ByVal sender As Object, ByVal e As MoveToRecordEventArgs)
        With vslst
            ' When the list has only header rows, neither the selection nor the sender form
            ' changes.
            If .Rows.Fixed = .Rows.Count Then Exit Sub
            Select Case e.MoveButton
                Case Enum_MoveButton.First
                    .Row = .Rows.Fixed
                Case Enum_MoveButton.Next
                    ' Next from no valid row starts at the first data row and stays on the last
                    ' row; with 1 fixed row and 5 rows in all, row 4 stays 4.
                    If .Row < .Rows.Fixed Then
                        .Row = .Rows.Fixed
                    ElseIf .Row < .Rows.Count - 1 Then
                        .Row += 1
                    Else
                        .Row = .Rows.Count - 1
                    End If
                Case Enum_MoveButton.Previous
                    If .Row < .Rows.Fixed Then
                        .Row = .Rows.Fixed
                    ' Previous stops at the first data row.
                    ElseIf .Row > .Rows.Fixed Then
                        .Row -= 1
                    Else
                        .Row = .Rows.Fixed
                    End If
                Case Enum_MoveButton.Last
                    .Row = .Rows.Count - 1
                Case Enum_MoveButton.Current
                    If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then
                        .Row = .Rows.Fixed
                    End If
                Case Enum_MoveButton.Specified
                    ' Searches the CardID column from the first data row for e.RecID,
                    ' case-insensitive, whole value, with wrap-around; if nothing matches, the
                    ' fill below finds an invalid row and does nothing.
                    .Row = .FindRow(e.RecID, .Rows.Fixed, .Cols("CardID").Index, False, True, True)
            End Select

            FillfrmSupply(sender)
        End With
    End Sub

    ''' <summary>
    ''' Fills the supply form from the selected list row in this order: card number, the card's
    ''' leave handling, business type, password and supply date, then a refresh of that form.
    ''' </summary>
    Private Sub FillfrmSupply(ByVal frmSupply As frmPrepayCardSupply)
        With vslst
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
            frmSupply.txtPrepayCardNo.Text = .GetData(.Row, .Cols("CardID").Index)
            ' Setting Text in code does not raise Leave, so the card's leave handler is called
            ' directly.
            frmSupply.txtPrepayCardNo_Leave(frmSupply.txtPrepayCardNo, New EventArgs)

            Dim CurBusiType As New clsBusiType
            ' The grid's BusiID is turned into a record number, which selects the matching entry
            ' in the supply form's business type combo.
            CurBusiType.BusiNo = CurBusiType.GetRecNoFromID(.GetData(.Row, .Cols("BusiID").Index))

            SetUComboListIndex(frmSupply.ucmbBusiType, CurBusiType.BusiNo)

            Dim mPrepayCard As New clsPrepayCard
            ' The password is filled only when the card record loads; otherwise the field keeps
            ' its previous text.
            If mPrepayCard.FillValue(frmSupply.txtPrepayCardNo.Text) Then
                frmSupply.txtPrepayCardPwd.Text = mPrepayCard.Password
            End If

            ' Adds the current time of day to the date in the period label; at 14:05:30 that is
            ' (14*60+5)*60+30 = 50730 seconds.
            frmSupply.udtSupplyDate.DateTime = CDate(Me.lblPrepayCardPeriod.Text).AddSeconds((Now.Hour * 60 + Now.Minute) * 60 + Now.Second)
            ' Refreshing last lets the supply form work from all the values just set.
            frmSupply.btnRefresh.PerformClick()
        End With
    End Sub
End Class
