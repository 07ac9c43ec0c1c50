' Handlers that copy search criteria from the form's input controls into mDisp and resolve symbols
' for the report layout. Each criteria handler exits while bFormLoading is set or mDisp is
' Nothing, so control changes during loading are not recorded. Each change updates only the mDisp
' field tied to the control that raised it, and a business type change also resets
' mDetailTableName. The Refresh button hands off to DoAction.
Imports ReportSetup
Imports ComFun
Imports User
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports Infragistics.Win
Imports Maintain

Partial Public Class frmPrepayCardDCSForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    ''' <summary>
    ''' Members take the values 0 through 8 in declared order, so OrderID is 0 and TelCodes is 8.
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


    Private Sub Report_TranslateSymbol(ByVal sender As Object, ByVal e As ReportSetup.TranslateSymbolEventArgs) Handles _
                    ReportFormat.TranslateSymbol
        ' Any symbol other than these three leaves e.Result as it was.
        Select Case e.Symbol
            Case "#CN"
                e.Result = CStr(ReadSystemParam(Enum_SystemParam.CompanyName))

            Case "#T"
                e.Result = Me.Text

            Case "#R"
                e.Result = CurDataParam.LoginUserID
        End Select
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Me.DoAction("Refresh")
    End Sub

    Private Sub txtPrepayCardNo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrepayCardNo.ValueChanged, txtOrderID.ValueChanged, txtTelCode.ValueChanged, txtCustomerName.ValueChanged, txtSalesName.ValueChanged, txtDocSalesName.ValueChanged, txtTelSalesName.ValueChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub
        ' One handler serves seven text boxes, and the sender's Name picks the mDisp field to set;
        ' an edit in txtOrderID, for example, sets only mDisp.OrderID. sender is typed Object, so
        ' Name is resolved late bound.
        Select Case CStr(sender.Name)
            Case txtPrepayCardNo.Name
                mDisp.CardID = txtPrepayCardNo.Text
            Case txtOrderID.Name
                mDisp.OrderID = txtOrderID.Text
            Case txtTelCode.Name
                mDisp.TelCode = Me.txtTelCode.Text
            Case txtCustomerName.Name
                mDisp.CustomerName = Me.txtCustomerName.Text
            Case txtSalesName.Name
                mDisp.SalesName = Me.txtSalesName.Text
            Case txtDocSalesName.Name
                mDisp.DocSalesName = Me.txtDocSalesName.Text
            Case txtTelSalesName.Name
                mDisp.TelSalesName = Me.txtTelSalesName.Text
        End Select
    End Sub

    Private Sub ucmbBusiType_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ucmbBusiType.SelectionChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub
        With ucmbBusiType
            ' With nothing selected the index is -1, and BusiNo becomes 0.
            If .SelectedIndex < 0 Then
                mDisp.BusiNo = 0
            Else
                mDisp.BusiNo = CInt(.SelectedItem.DataValue)
            End If
        End With
        ' The detail table name is looked up again after every change, including when BusiNo is 0.
        mDetailTableName = clsBusiType.GetBillDetailTableName(mDisp.BusiNo)
    End Sub


    ''' <summary>
    ''' Both dates are copied on every change.
    ''' </summary>
    Private Sub udtDispDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udtBeginDate.ValueChanged, udtEndDate.ValueChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub
        ' The sender's Name decides which one of the two dates is copied.
        Select Case CStr(sender.Name)
            Case udtBeginDate.Name
                ' Date drops the time of day, so 14:30 on a day becomes midnight of that same day.
                mDisp.BeginDate = udtBeginDate.DateTime.Date
            Case udtEndDate.Name
                mDisp.EndDate = udtEndDate.DateTime.Date
        End Select
    End Sub

#Region " Windows Form Designer generated code "
#End Region

End Class
