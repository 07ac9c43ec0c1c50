Imports System.Drawing
Imports System.Windows.Forms
Imports ComFun.ModuleCommonFunction

''' <summary>A pane a clsReportFormat shows in one of the form's popup tools.</summary>
Friend Interface IReportPane
    ''' <summary>Shows the format's current settings and columns again.</summary>
    Sub RefreshPane()
End Interface

''' <summary>A displayed column as a list item: shows its caption, holds its field name.</summary>
Friend Class ColumnItem
    Public ColName As String
    Public Caption As String

    Public Sub New(ByVal col As clsColumn)
        ColName = col.ColName
        ' Strips CR and LF from the caption. This lets a heading written on several lines show on
        ' one line in a combo or list.
        Caption = col.Caption.Replace(vbCr, "").Replace(vbLf, "")
    End Sub

    ''' <summary>
    ''' Combos and list boxes call ToString to get an item's text, so the caption shows while
    ''' ColName stays hidden.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Caption
    End Function
End Class

Friend Module ModPane
    ''' <summary>
    ''' Makes a pick-only combo. When items are given, the first one is selected. A combo made with
    ''' no items, such as the column combos, stays at index -1 until FillColumns fills it.
    ''' </summary>
    Public Function NewCombo(ByVal pane As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal ParamArray items As String()) As ComboBox
        Dim cmb As New ComboBox
        cmb.DropDownStyle = ComboBoxStyle.DropDownList
        cmb.SetBounds(x, y, w, 22)
        cmb.Items.AddRange(items)
        If cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
        pane.Controls.Add(cmb)
        Return cmb
    End Function

    Public Function NewButton(ByVal pane As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal handler As EventHandler) As Button
        Dim btn As New Button
        btn.Text = text
        btn.SetBounds(x, y, 64, 24)
        AddHandler btn.Click, handler
        pane.Controls.Add(btn)
        Return btn
    End Function

    ''' <summary>Fills a combo with the shown columns, keeping the chosen one where it still is.</summary>
    Public Sub FillColumns(ByVal cmb As ComboBox, ByVal cols As clsColumns)
        ' Remembers the picked column by field name before clearing, because the item objects are
        ' rebuilt on every call.
        Dim sel As String = Nothing
        If Not cmb.SelectedItem Is Nothing Then sel = CType(cmb.SelectedItem, ColumnItem).ColName
        cmb.Items.Clear()
        Dim i As Integer
        ' clsColumns is read by entry from 1 to Count, and only visible columns are offered.
        For i = 1 To cols.Count
            If cols.ItemByEntry(i).Visible Then
                cmb.Items.Add(New ColumnItem(cols.ItemByEntry(i)))
                If cols.ItemByEntry(i).ColName = sel Then cmb.SelectedIndex = cmb.Items.Count - 1
            End If
        Next
        ' Falls back to the first column when the old pick is hidden or gone. The selection stays
        ' at -1 only when no column is shown.
        If cmb.SelectedIndex < 0 And cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns the field name itself when the column no longer exists, so a filter or sort on a
    ''' removed column can still be listed.
    ''' </summary>
    Public Function CaptionOf(ByVal cols As clsColumns, ByVal ColName As String) As String
        Dim col As clsColumn = cols.ItemByName(ColName)
        If col Is Nothing Then Return ColName
        Return New ColumnItem(col).Caption
    End Function

    ''' <summary>Closes the popup window the pane is shown in (a drop-down, or a window the list form owns).</summary>
    Public Sub ClosePopup(ByVal pane As Control)
        ' A drop-down is closed, while an owned form is only hidden, so the same window can be
        ' shown again. A form without an owner is left open.
        Dim top As Control = pane.TopLevelControl
        If TypeOf top Is ToolStripDropDown Then
            CType(top, ToolStripDropDown).Close()
        ElseIf TypeOf top Is Form AndAlso Not CType(top, Form).Owner Is Nothing Then
            top.Hide()
        End If
    End Sub
End Module

''' <summary>Filter pane: conditions on the displayed columns; 应用 raises ApplyFilter.</summary>
Friend Class FilterPane
    Inherits UserControl
    Implements IReportPane

    Private mOwner As clsReportFormat
    Private cmbJoin As ComboBox, cmbCol As ComboBox, cmbOp As ComboBox
    Private txtValue As New TextBox
    Private lstItems As New ListBox

    Public Sub New(ByVal Owner As clsReportFormat)
        mOwner = Owner
        Size = New Size(470, 210)
        ' Index 0 means "And" and index 1 means "Or"; btnAdd_Click reads it that way.
        cmbJoin = NewCombo(Me, 4, 4, 60, "并且", "或者")
        cmbCol = NewCombo(Me, 68, 4, 120)
        Dim ops As New List(Of String)
        For Each o As String() In clsFilterItem.Operators
            ops.Add(o(1))
        Next
        cmbOp = NewCombo(Me, 192, 4, 80, ops.ToArray())
        txtValue.SetBounds(276, 4, 120, 22)
        Controls.Add(txtValue)
        NewButton(Me, "添加", 400, 3, AddressOf btnAdd_Click)
        lstItems.SetBounds(4, 32, 460, 140)
        Controls.Add(lstItems)
        NewButton(Me, "删除", 4, 178, AddressOf btnRemove_Click)
        NewButton(Me, "清除", 72, 178, AddressOf btnClear_Click)
        NewButton(Me, "应用", 400, 178, AddressOf btnApply_Click)
    End Sub

    ''' <summary>
    ''' Rebuilds both the column combo and the list from the format. The list has one line per
    ''' mFilters entry, in the same order.
    ''' </summary>
    Public Sub RefreshPane() Implements IReportPane.RefreshPane
        Dim cols As clsColumns = mOwner.Report.DispColumns
        FillColumns(cmbCol, cols)
        lstItems.Items.Clear()
        For Each f As clsFilterItem In mOwner.mFilters
            ' The first condition gets no join word, because it has nothing before it to join to.
            Dim s As String = If(lstItems.Items.Count = 0, "", If(f.Join = "Or", "或者 ", "并且 "))
            s &= CaptionOf(cols, f.ColName) & " " & clsFilterItem.OperatorText(f.Operator)
            ' Operators whose code ends in "Null" take no value, so no value is shown for them.
            If Not f.Operator.EndsWith("Null") Then s &= " " & f.Value
            lstItems.Items.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' AddFilter returns False for a value that doesn't suit the column. The text is then kept so
    ''' the user can correct it; it is cleared only after the filter is added.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs)
        If cmbCol.SelectedItem Is Nothing Then Exit Sub
        Dim col As ColumnItem = CType(cmbCol.SelectedItem, ColumnItem)
        If Not mOwner.AddFilter(If(cmbJoin.SelectedIndex = 1, "Or", "And"), col.ColName, _
                                clsFilterItem.Operators(cmbOp.SelectedIndex)(0), txtValue.Text) Then
            Alert("“" & txtValue.Text & "”不是列“" & col.Caption & "”的有效值。")
            Exit Sub
        End If
        txtValue.Text = ""
        RefreshPane()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs)
        If lstItems.SelectedIndex < 0 Then Exit Sub
        ' Works because list line i is mFilters(i), as RefreshPane builds them.
        mOwner.mFilters.RemoveAt(lstItems.SelectedIndex)
        RefreshPane()
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs)
        mOwner.mFilters.Clear()
        RefreshPane()
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Closes the popup before raising the event, so the list is filtered with the pane out of
        ' the way.
        ClosePopup(Me)
        mOwner.OnApplyFilter()
    End Sub
End Class

''' <summary>Sort pane: sort keys on the displayed columns; 应用 raises ApplySort.</summary>
Friend Class SortPane
    Inherits UserControl
    Implements IReportPane

    Private mOwner As clsReportFormat
    Private cmbCol As ComboBox, cmbDir As ComboBox
    Private lstItems As New ListBox

    Public Sub New(ByVal Owner As clsReportFormat)
        mOwner = Owner
        Size = New Size(330, 210)
        cmbCol = NewCombo(Me, 4, 4, 140)
        cmbDir = NewCombo(Me, 148, 4, 70, "升序", "降序")
        NewButton(Me, "添加", 262, 3, AddressOf btnAdd_Click)
        lstItems.SetBounds(4, 32, 322, 140)
        Controls.Add(lstItems)
        NewButton(Me, "删除", 4, 178, AddressOf btnRemove_Click)
        NewButton(Me, "清除", 72, 178, AddressOf btnClear_Click)
        NewButton(Me, "应用", 262, 178, AddressOf btnApply_Click)
    End Sub

    Public Sub RefreshPane() Implements IReportPane.RefreshPane
        Dim cols As clsColumns = mOwner.Report.DispColumns
        FillColumns(cmbCol, cols)
        lstItems.Items.Clear()
        ' Lists one line per mSorts entry, in order, so that line i matches mSorts(i) for
        ' btnRemove_Click.
        For Each k As clsSortItem In mOwner.mSorts
            lstItems.Items.Add(CaptionOf(cols, k.ColName) & " " & If(k.Descending, "降序", "升序"))
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs)
        If cmbCol.SelectedItem Is Nothing Then Exit Sub
        Dim colName As String = CType(cmbCol.SelectedItem, ColumnItem).ColName
        ' A column sorts once: adding it again changes its direction.
        mOwner.mSorts.RemoveAll(Function(k) String.Compare(k.ColName, colName, True) = 0)
        ' Index 1 of cmbDir is 降序, which means descending.
        mOwner.AddSort(colName, cmbDir.SelectedIndex = 1)
        RefreshPane()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs)
        If lstItems.SelectedIndex < 0 Then Exit Sub
        mOwner.mSorts.RemoveAt(lstItems.SelectedIndex)
        RefreshPane()
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs)
        mOwner.mSorts.Clear()
        RefreshPane()
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs)
        ClosePopup(Me)
        mOwner.OnApplySort()
    End Sub
End Class

''' <summary>Find pane: what to find and how; 查找 raises ApplyFind, and the next 查找 goes on from the hit.</summary>
Friend Class FindPane
    Inherits UserControl
    Implements IReportPane

    Private mOwner As clsReportFormat
    Private txtFind As New TextBox
    Private chkCase As New CheckBox, chkFull As New CheckBox, chkFromFirst As New CheckBox

    Public Sub New(ByVal Owner As clsReportFormat)
        mOwner = Owner
        Size = New Size(300, 110)
        Dim lbl As New Label
        lbl.Text = "查找内容"
        lbl.SetBounds(4, 8, 60, 18)
        Controls.Add(lbl)
        txtFind.SetBounds(68, 4, 226, 22)
        AddHandler txtFind.KeyDown, AddressOf txtFind_KeyDown
        Controls.Add(txtFind)
        chkCase.Text = "区分大小写"
        chkCase.SetBounds(4, 32, 100, 22)
        chkFull.Text = "全字匹配"
        chkFull.SetBounds(110, 32, 90, 22)
        chkFromFirst.Text = "从第一行开始查找"
        chkFromFirst.SetBounds(4, 56, 160, 22)
        Controls.AddRange(New Control() {chkCase, chkFull, chkFromFirst})
        NewButton(Me, "查找", 230, 80, AddressOf btnFind_Click)
    End Sub

    ''' <summary>
    ''' Shows the search kept in the owner's clsFindString, so the pane reopens with the last
    ''' search.
    ''' </summary>
    Public Sub RefreshPane() Implements IReportPane.RefreshPane
        Dim f As clsFindString = mOwner.FindString()
        txtFind.Text = f.FindString
        chkCase.Checked = f.IsCaseSensitive
        chkFull.Checked = f.IsFullMatch
        chkFromFirst.Checked = (f.FindFrom = Enum_FindFrom.FromFirst)
    End Sub

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Enter in the box searches, the same as the button.
        If e.KeyCode = Keys.Enter Then btnFind_Click(sender, e)
    End Sub

    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As clsFindString = mOwner.FindString()
        f.FindString = txtFind.Text
        f.IsCaseSensitive = chkCase.Checked
        f.IsFullMatch = chkFull.Checked
        ' Writes the pane's choices into the shared clsFindString before ApplyFind reads them.
        f.FindFrom = If(chkFromFirst.Checked, Enum_FindFrom.FromFirst, Enum_FindFrom.FromCurrent)
        mOwner.OnApplyFind()
        ' After one search from the first row, later searches go on from the hit. The check box is
        ' cleared to match.
        f.FindFrom = Enum_FindFrom.FromCurrent
        chkFromFirst.Checked = False
    End Sub
End Class

''' <summary>FormatList pane (报表格式管理): the user's saved formats of this list, to apply one or save the current one under a name.</summary>
Friend Class FormatListPane
    Inherits UserControl
    Implements IReportPane

    Private mOwner As clsReportFormat
    Private lstFormats As New ListBox
    Private txtName As New TextBox
    ''' <summary>
    ''' Holds the FormatNo of each list line at the same index as lstFormats.Items, because the list
    ''' itself holds only names.
    ''' </summary>
    Private mNos As New List(Of Integer)

    Public Sub New(ByVal Owner As clsReportFormat)
        mOwner = Owner
        Size = New Size(300, 210)
        lstFormats.SetBounds(4, 4, 224, 170)
        ' A double-click applies the format, the same as 应用.
        AddHandler lstFormats.DoubleClick, AddressOf btnApply_Click
        Controls.Add(lstFormats)
        NewButton(Me, "应用", 232, 4, AddressOf btnApply_Click)
        Dim lbl As New Label
        lbl.Text = "格式名称"
        lbl.SetBounds(4, 184, 60, 18)
        Controls.Add(lbl)
        txtName.SetBounds(68, 180, 160, 22)
        Controls.Add(txtName)
        NewButton(Me, "保存", 232, 179, AddressOf btnSave_Click)
    End Sub

    ''' <summary>
    ''' Updates only the name. LoadFormats reloads the list each time the pane becomes visible, so
    ''' formats saved elsewhere appear.
    ''' </summary>
    Public Sub RefreshPane() Implements IReportPane.RefreshPane
        txtName.Text = mOwner.FormatName
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Visible Then LoadFormats(mOwner.FormatNo)
    End Sub

    ''' <summary>
    ''' Selects the line whose FormatNo equals SelectNo. If there is no such line, nothing is
    ''' selected. When FormatList returns Nothing, the list stays empty.
    ''' </summary>
    Private Sub LoadFormats(ByVal SelectNo As Integer)
        lstFormats.Items.Clear()
        mNos.Clear()
        Dim dt As DataTable = mOwner.FormatList()
        If dt Is Nothing Then Exit Sub
        For Each row As DataRow In dt.Rows
            mNos.Add(CInt(row("FormatNo")))
            lstFormats.Items.Add(CStr(row("FormatName")))
            If mNos(mNos.Count - 1) = SelectNo Then lstFormats.SelectedIndex = mNos.Count - 1
        Next
        txtName.Text = mOwner.FormatName
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs)
        If lstFormats.SelectedIndex < 0 Then Exit Sub
        ' Reads the number and name before ClosePopup, while the selection is still at hand.
        Dim args As New ApplyFormatEventArgs(mNos(lstFormats.SelectedIndex), CStr(lstFormats.SelectedItem))
        ClosePopup(Me)
        mOwner.OnApplyFormat(args)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs)
        If IsEmptyStr(txtName.Text) Then
            Alert("请输入报表格式的名称。")
            Exit Sub
        End If
        ' Passes the current format number with the trimmed name. The handler writes back the
        ' number the format was saved as, and the reload then selects that format.
        Dim args As New ApplyFormatEventArgs(mOwner.FormatNo, Trim(txtName.Text))
        mOwner.OnSaveCurrentFormat(args)
        LoadFormats(args.FormatNo)
    End Sub
End Class
