Imports System.IO
Imports Infragistics.Win.UltraWinEditors
Imports Maintain

''' <summary>
''' Maintain's lists against the seeded database: the business types a combo offers, the
''' bill-detail table of each type and the employee lookup of the two dialogs.
''' </summary>
Public Class MaintainOrderTests
    Inherits TestDatabase

    Private Shared Function DataValues(ByVal ucmb As UltraComboEditor) As Integer()
        Return Enumerable.Range(0, ucmb.Items.Count).Select(Function(i) CInt(ucmb.Items(i).DataValue)).ToArray()
    End Function

    <Fact>
    Public Sub FillucmbListsOnlyTheTypesItsArgumentsAllow()
        Dim busi As New clsBusiType, ucmb As New UltraComboEditor

        busi.Fillucmb(ucmb, -1, False, -1, True, True)
        Assert.Equal({1, 2, 3}, DataValues(ucmb))
        Assert.Equal(-1, ucmb.SelectedIndex)

        ' The criteria forms' list for users without the 200-card right: "all" first, no 200 cards.
        busi.Fillucmb(ucmb, 2, True, 32, True, True)
        Assert.Equal({0, 1, 2}, DataValues(ucmb))
        Assert.Equal(2, ucmb.SelectedItem.DataValue)

        busi.Fillucmb(ucmb, clsBusiType.BusiTypeEnum.Prepay200, False, -1, True, True)
        Assert.Equal("200预付费卡", ucmb.SelectedItem.DisplayText)
    End Sub

    <Fact>
    Public Sub GetBillDetailTableNameGivesEachTypeItsTable()
        Assert.Equal("crBillDetailNew", clsBusiType.GetBillDetailTableName(1))
        Assert.Equal("crBillDetail200", clsBusiType.GetBillDetailTableName(clsBusiType.BusiTypeEnum.Prepay200))
        ' No type chosen (0) reads the common table, as the forms do before their first choice.
        Assert.Equal("crBillDetailNew", clsBusiType.GetBillDetailTableName(0))
    End Sub

    ''' <summary>
    ''' Opens the lookup on EmpNo and lets Pick act on it once it shows; returns the ID of the
    ''' row selected when it opened.
    ''' </summary>
    Private Shared Function RunLookup(ByRef EmpNo As Integer, ByRef EmpID As String, ByVal Pick As Action(Of Form, ListView)) As String
        Dim sStart As String = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   Dim lv As ListView = f.Controls.OfType(Of ListView)().FirstOrDefault()
                                   If lv Is Nothing Then Continue For
                                   t.Stop()
                                   sStart = lv.SelectedItems(0).Text
                                   Pick(f, lv)
                                   Exit For
                               Next
                           End Sub
        t.Start()
        Call New clsEmployeeEdit().ShowList(EmpNo, EmpID, False, True, True)
        t.Dispose()
        Return sStart
    End Function

    <Fact>
    Public Sub EmployeeLookupHandsBackThePickedEmployee()
        Dim EmpNo As Integer = 1, EmpID As String = "E001"
        Assert.Equal("E001", RunLookup(EmpNo, EmpID, Sub(f, lv)
                                                       lv.Items(2).Selected = True
                                                       f.AcceptButton.PerformClick()
                                                   End Sub))
        Assert.Equal(3, EmpNo)
        Assert.Equal("E003", EmpID)

        RunLookup(EmpNo, EmpID, Sub(f, lv) f.CancelButton.PerformClick())
        Assert.Equal(0, EmpNo)
        Assert.Equal("", EmpID)
    End Sub

End Class
