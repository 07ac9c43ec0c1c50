' Copies criteria edits onto the form's mDisp object: the business-number combo sets
' PrepaySchedule.BusiNo, and the two to-supply editors set ToSupplyCriteria's lower and upper
' bounds.
Imports User.PSNote

Partial Public Class frmPrepayCardSupplyListForm
    Inherits System.Windows.Forms.Form
    Implements IPSRecordListForm


    Private Enum Enum_CardCol
        PrepayCardNo
        PrepayCardPwd
        BeginAvgAmount
        ConsumeDays
        MonthAvgAmount
        EndAmount
        ToSupplyAmount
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

    Private Enum Enum_EndCol
        PrepayCardNo
        BeginAmount
        BeginAvgAmount
    End Enum


    Private Sub ucmbBusiType3_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucmbBusiType3.SelectionChanged
        ' Edits are skipped while bFormLoading is set, so filling controls during load never
        ' writes to mDisp.
        If bFormLoading Or mDisp Is Nothing Then Exit Sub

        With ucmbBusiType3
            ' With no selection, BusiNo is stored as 0.
            If .SelectedIndex < 0 Then
                mDisp.PrepaySchedule.BusiNo = 0
            Else
                mDisp.PrepaySchedule.BusiNo = CInt(.SelectedItem.DataValue)
            End If
        End With
    End Sub

    Private Sub ueToSupplyLower2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ueToSupplyLower2.ValueChanged, ueToSupplyUpper2.ValueChanged
        If bFormLoading Or mDisp Is Nothing Then Exit Sub

        ' Both editors share this handler, and the sender's Name picks which bound to set. The
        ' sender is typed Object, so Name is read late-bound.
        Select Case CStr(sender.Name)
            Case ueToSupplyLower2.Name
                ' CSng stores the editor's value as a Single.
                mDisp.ToSupplyCriteria.ToSupplyLower = CSng(ueToSupplyLower2.Value)
            Case ueToSupplyUpper2.Name
                mDisp.ToSupplyCriteria.ToSupplyUpper = CSng(ueToSupplyUpper2.Value)
        End Select
    End Sub

End Class
