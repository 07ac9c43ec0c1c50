' Runs the report list form's events. On load, the form fills the business-type and sales-type
' combos according to the current user's rights and copies the saved criteria from mDisp into the
' filter controls. After that, each change to a control writes back into mDisp. bFormLoading is
' True while the controls are being populated, so the change handlers skip their writes during
' that time. Column drag, freeze and resize on the grid are copied into ReportFormat, and its
' filter, find, sort, format and symbol events call back into the form.
Imports System.ComponentModel
Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports ComFun.ModuleEnum
Imports ReportSetup
Imports Maintain
Imports User

Partial Public Class frmDailySumForOrderForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    ''' <summary>
    ''' Declared WithEvents so that its ApplyFilter, ApplyFind, ApplyFormat, ApplySort,
    ''' SaveCurrentFormat and TranslateSymbol events reach the handlers below. The closing handler
    ''' sets it to Nothing after undocking it.
    ''' </summary>
    Private WithEvents ReportFormat As ReportSetup.clsReportFormat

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

    Private Sub dlgMainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Kept True through all the control assignments below so that the ValueChanged and
            ' SelectionChanged handlers ignore them.
            bFormLoading = True

            SetuptvType()
            SetupFlex()
            EnableActionTools()

            Dim objPBT As New clsBusiType
            Dim bCanNoFill As Boolean
            ' Users who hold select access to this named right get the business-type list with -1
            ' as the fourth argument. Everyone else gets Enum_UserRight.Access_Select there.
            bCanNoFill = CurUser.HasRight(Enum_UserRight.Access_Select, "M_DailySumForOrderReportC200", -1, False)

            If bCanNoFill Then
                objPBT.Fillucmb(ucmbBusiType, -1, True, -1, True, True)
            Else
                objPBT.Fillucmb(ucmbBusiType, -1, True, Enum_UserRight.Access_Select, True, True)
            End If
            SetUComboListIndex(ucmbBusiType, mDisp.BusiNo)
            ' The detail table name depends on the business number, and it is computed again
            ' whenever the business combo changes.
            mDetailTableName = clsBusiType.GetBillDetailTableName(mDisp.BusiNo)

            With ucmbSalesType.Items
                .Clear()
                ' A user tied to an employee gets a disabled combo with one entry fixed to their
                ' own role. Other users can choose any of the three types.
                If CurUser.UserRight.IsRelativeToEmp Then
                    ' Tel-sales is checked first. A PartType with both Part_TelSales and
                    ' Part_Sales set is therefore grouped as TelSales, and the Sales branch never
                    ' runs for it.
                    If (CurUser.UserRight.PartType And PartType.Part_TelSales) = PartType.Part_TelSales Then
                        .Add(Enum_SalesType.TelSales, "约恰员")
                        mDisp.SalesType = Enum_SalesType.TelSales
                        SetUComboListIndex(ucmbSalesType, Enum_SalesType.TelSales)
                    ElseIf ((CurUser.UserRight.PartType And PartType.Part_DocSales) = PartType.Part_DocSales) Or ((CurUser.UserRight.PartType And PartType.Part_Sales) = PartType.Part_Sales) Then
                        ' The report groups by one role: the user's own, Sales where the user has both.
                        mDisp.SalesType = IIf((CurUser.UserRight.PartType And PartType.Part_Sales) = PartType.Part_Sales, Enum_SalesType.Sales, Enum_SalesType.DocSales)
                        .Add(mDisp.SalesType, "跟单员/业务员")
                        SetUComboListIndex(ucmbSalesType, mDisp.SalesType)
                    End If
                    ucmbSalesType.Enabled = False
                Else
                    .Add(Enum_SalesType.TelSales, "约恰员")
                    .Add(Enum_SalesType.DocSales, "跟单员")
                    .Add(Enum_SalesType.Sales, "业务员")
                    ' The saved mDisp.SalesType becomes the initial selection, and the user can
                    ' change it.
                    SetUComboListIndex(ucmbSalesType, mDisp.SalesType)
                    ucmbSalesType.Enabled = True
                End If
            End With

            ' Loads the saved criteria into the controls. bFormLoading stops the ValueChanged
            ' handlers from writing these values straight back into mDisp.
            txtPrepayCardNo.Text = mDisp.CardID
            txtOrderID.Text = mDisp.OrderID
            udtBeginDate.DateTime = mDisp.BeginDate
            udtEndDate.DateTime = mDisp.EndDate
            txtSalesName.Text = mDisp.SalesName
            txtTelSalesName.Text = mDisp.TelSalesName
            txtTelCode.Text = mDisp.TelCode
            txtCustomerName.Text = mDisp.CustomerName

            Me.Text = Me.CaptionString

            User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "显示窗口", "成功")
            bFormLoading = False
        Catch ex As Exception
            AlertError(ex)
        End Try
    End Sub

    Private Sub dlgMainList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Ans As MsgBoxResult

        ' Yes saves the format, but cancels the close if the format has no name or Save fails.
        ' Cancel stops the close. No drops the changes and lets closing continue.
        If ReportFormat.WholeModified Then
            Ans = ConfirmCancel("当前报表格式已经被修改，是否保存？", True)
            If Ans = MsgBoxResult.Yes Then
                If IsEmptyStr(ReportFormat.FormatName) Then
                    Alert("当前报表格式没有名称，不能保存。请在报表格式管理中为当报表格式设定名称并保存。")
                    e.Cancel = True
                    Exit Sub
                Else
                    If Not (ReportFormat.Save()) Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        Disp.FormatNo = ReportFormat.FormatNo
                        ReportFormat.WholeModified = False
                    End If
                End If
            ElseIf Ans = MsgBoxResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Criteria are saved under the login user number and this form's title, and this runs
        ' whether or not the format was saved.
        Disp.SaveReportCriteria(CurDataParam.LoginUserNo, Me.Title)


        ' The format is undocked before its reference is dropped. Columns and Disp are released
        ' after that, so no code after this point may use them.
        ReportFormat.UnDockToForm(Me)
        ReportFormat = Nothing

        Me.Columns = Nothing

        Disp = Nothing

        User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, Me.Title, "关闭窗口", "")
    End Sub

    Private Sub vslst_AfterDragColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vslst.AfterDragColumn

        ' Both indexes are passed one higher than the grid reports them. For example, dragging
        ' grid column 2 to position 0 calls SetColEntry(1, 3).
        ReportFormat.Report.DispColumns.SetColEntry(e.Position + 1, e.Col + 1)

    End Sub

    Private Sub vslst_AfterFreezeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeColumn
        ReportFormat.Report.FlexFormat.FrozenCols = vslst.Cols.Frozen
    End Sub

    Private Sub vslst_AfterFreezeRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterFreezeRow
        ReportFormat.Report.FlexFormat.FrozenRows = vslst.Rows.Frozen
    End Sub

    Private Sub vslst_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vslst.AfterResizeColumn
        Dim objColumn As clsColumn
        ' Fixed header columns and out-of-range indexes are ignored. The width goes to the format
        ' column that has the grid column's Name, and nothing changes if no such column exists.
        If e.Col < vslst.Cols.Fixed Or e.Col >= vslst.Cols.Count Then Exit Sub

        objColumn = ReportFormat.Report.DispColumns.ItemByName(vslst.Cols(e.Col).Name)
        If Not (objColumn Is Nothing) Then
            objColumn.Width = vslst.Cols(e.Col).Width
        End If
    End Sub

    Private Sub vslst_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.DoubleClick
        FillvsTelCode()
        With vslst
            ' A double-click on a header row, or outside the rows, only refills the tel-code grid.
            ' A data row also switches to the second tab and puts that row's OrderID into the tab
            ' caption.
            If .Row < .Rows.Fixed Or .Row > .Rows.Count - 1 Then Exit Sub
        End With

        TabControl1.SelectedIndex = 1
        TabControl1.TabPages(TabControl1.SelectedIndex).Text = "主叫电话话费清单分析表(订单号：" & vslst.GetData(vslst.Row, "OrderID") & ")"
    End Sub

    Private Sub vslst_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles vslst.MouseEnter
        vslst.Focus()
    End Sub

    Private Sub ReportFormat_ApplyFilter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFilter
        FillList()
    End Sub

    Private Sub ReportFormat_ApplyFind(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplyFind
        DoFind()
    End Sub

    Private Sub ReportFormat_ApplyFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.ApplyFormat
        Dim rDispFormat As clsReportFormat

        ' Choosing the format that is already in use does nothing. Any other format is loaded into
        ' a new object, and if FillValue fails the current format stays as it is.
        If e.FormatNo = ReportFormat.FormatNo Then
            Exit Sub
        End If
        If ReportFormat.WholeModified Then
        End If

        rDispFormat = New clsReportFormat
        If Not rDispFormat.FillValue(e.FormatNo) Then
            Exit Sub
        End If

        ' The loaded properties are copied into the existing ReportFormat object rather than
        ' replacing it. The object declared WithEvents therefore stays the same.
        ReportFormat.CopyProperties(rDispFormat)
        ReportFormat.WholeModified = False
        ' Filter, find and sort are refreshed for this form and the insert symbols are set up
        ' again. Only then does SetupFlex rebuild the grid from the new format.
        ReportFormat.RefreshFilter(Me)
        ReportFormat.RefreshFind(Me)
        ReportFormat.RefreshSort(Me)
        InitialInsertSymbols()

        Disp.FormatNo = rDispFormat.FormatNo

        SetupFlex()
    End Sub

    Private Sub ReportFormat_ApplySort(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportFormat.ApplySort
        FillList()
    End Sub

    ''' <summary>
    ''' If Save fails, the format number is not passed back and WholeModified stays set, so the
    ''' closing prompt will still ask about the unsaved format.
    ''' </summary>
    Private Sub Report_SaveCurrentFormat(ByVal sender As Object, ByVal e As ReportSetup.ApplyFormatEventArgs) Handles ReportFormat.SaveCurrentFormat

        ReportFormat.FormatName = e.FormatName
        If Not ReportFormat.Save() Then
            Exit Sub
        End If
        e.FormatNo = ReportFormat.FormatNo
        Disp.FormatNo = ReportFormat.FormatNo
        ReportFormat.WholeModified = False

    End Sub
    Private Sub Report_TranslateSymbol(ByVal sender As Object, ByVal e As ReportSetup.TranslateSymbolEventArgs) Handles ReportFormat.TranslateSymbol
        ' Fills in report symbols: #CN with the company-name system parameter, #T with the window
        ' caption and #R with the login user ID. Any other symbol leaves e.Result unchanged.
        Select Case e.Symbol
            Case "#CN"
                e.Result = ReadSystemParam(Enum_SystemParam.CompanyName)
            Case "#T"
                e.Result = Me.Text
            Case "#R"
                e.Result = CurDataParam.LoginUserID
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves six text boxes. It compares the late-bound sender.Name with each box's
    ''' Name and copies that box's Text into the matching mDisp field.
    ''' </summary>
    Private Sub txtPrepayCardNo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrepayCardNo.ValueChanged, txtTelCode.ValueChanged, txtCustomerName.ValueChanged, txtTelSalesName.ValueChanged, txtSalesName.ValueChanged, txtOrderID.ValueChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub

        Dim strName As String

        strName = sender.Name
        If strName = txtPrepayCardNo.Name Then
            mDisp.CardID = txtPrepayCardNo.Text
        ElseIf strName = txtOrderID.Name Then
            mDisp.OrderID = txtOrderID.Text
        ElseIf strName = txtTelCode.Name Then
            mDisp.TelCode = txtTelCode.Text
        ElseIf strName = txtCustomerName.Name Then
            mDisp.CustomerName = txtCustomerName.Text
        ElseIf strName = txtSalesName.Name Then
            mDisp.SalesName = txtSalesName.Text
        ElseIf strName = txtTelSalesName.Name Then
            mDisp.TelSalesName = txtTelSalesName.Text
        End If
    End Sub

    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucmbBusiType.SelectionChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub
        With ucmbBusiType
            ' When nothing is selected, the business number becomes 0, and the detail table name
            ' is then computed from that 0.
            If .SelectedIndex < 0 Then
                mDisp.BusiNo = 0
            Else
                mDisp.BusiNo = .SelectedItem.DataValue
            End If
        End With
        mDetailTableName = clsBusiType.GetBillDetailTableName(mDisp.BusiNo)
    End Sub

    Private Sub ucmbSalesType_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ucmbSalesType.SelectionChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub

        ' Stores the DataValue given when the item was added at load, which is one of the
        ' Enum_SalesType values.
        mDisp.SalesType = ucmbSalesType.SelectedItem.DataValue
    End Sub

    Private Sub udtBeginDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udtBeginDate.ValueChanged, udtEndDate.ValueChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub

        Dim strName As String
        strName = sender.Name
        If strName = udtBeginDate.Name Then
            ' Only the date part is kept, so a time of 2:30 PM picked in the editor is stored as
            ' midnight of the same day.
            mDisp.BeginDate = udtBeginDate.DateTime.Date
        ElseIf strName = udtEndDate.Name Then
            mDisp.EndDate = udtEndDate.DateTime.Date
        End If
    End Sub
End Class
