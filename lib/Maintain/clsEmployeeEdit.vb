Imports System.Windows.Forms
Imports ComFun.ModuleCommonFunction

''' <summary>
''' The employee list, opened by the dialogs to pick a handler.
''' </summary>
Public Class clsEmployeeEdit

    ''' <summary>
    ''' Shows the employees as a dialog, starting on EmpNo's row. With Lookup the employee picked
    ''' with 确定, Enter or a double-click comes back in EmpNo and EmpID, and 0 and "" when the
    ''' list is closed without a pick. The list has no type tree and fits on one page, so
    ''' ShowTypeList and IsSplitPage change nothing.
    ''' </summary>
    Public Sub ShowList(ByRef EmpNo As Integer, ByRef EmpID As String, ByVal ShowTypeList As Boolean,
                        ByVal IsSplitPage As Boolean, ByVal Lookup As Boolean)
        Dim ds As DataSet = GetDataSet("Select EmpNo, EmpID, EmpName From pbEmployee Order By EmpID")
        If ds Is Nothing Then Exit Sub

        Using frm As New Form, lv As New ListView, btnOK As New Button, btnCancel As New Button
            frm.Text = "职员"
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowInTaskbar = False
            frm.MinimizeBox = False
            frm.MaximizeBox = False
            frm.ClientSize = New Drawing.Size(320, 360)

            lv.View = View.Details
            lv.FullRowSelect = True
            lv.MultiSelect = False
            lv.HideSelection = False
            lv.SetBounds(8, 8, 304, 308)
            lv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            lv.Columns.Add("编号", 100)
            lv.Columns.Add("姓名", 180)
            For Each dr As DataRow In ds.Tables(0).Rows
                Dim it As ListViewItem = lv.Items.Add(CStr(dr("EmpID")))
                it.SubItems.Add(CStr(vDBNull(dr("EmpName"), "")))
                it.Tag = CInt(dr("EmpNo"))
                If it.Tag.Equals(EmpNo) Then
                    it.Selected = True
                    it.Focused = True
                End If
            Next

            btnOK.Text = "确定"
            btnOK.DialogResult = DialogResult.OK
            btnOK.Visible = Lookup
            btnOK.SetBounds(156, 326, 75, 25)
            btnCancel.Text = "取消"
            btnCancel.DialogResult = DialogResult.Cancel
            btnCancel.SetBounds(237, 326, 75, 25)
            btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            btnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            frm.Controls.AddRange(New Control() {lv, btnOK, btnCancel})
            frm.AcceptButton = btnOK
            frm.CancelButton = btnCancel
            If Lookup Then AddHandler lv.ItemActivate, Sub() btnOK.PerformClick()

            Dim bPicked As Boolean = frm.ShowDialog() = DialogResult.OK AndAlso lv.SelectedItems.Count > 0
            If Lookup Then
                EmpNo = If(bPicked, CInt(lv.SelectedItems(0).Tag), 0)
                EmpID = If(bPicked, lv.SelectedItems(0).Text, "")
            End If
        End Using
    End Sub

End Class
