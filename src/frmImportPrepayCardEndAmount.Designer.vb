<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportPrepayCardEndAmount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents vsEnd As ReportSetup.PSFlexGrid
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnUnSelectAll As System.Windows.Forms.Button
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents udtImportDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udtPeriod As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents uoptSort As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents btnRemoveRow As System.Windows.Forms.Button
    Friend WithEvents btnAddRow As System.Windows.Forms.Button
    Friend WithEvents btnInsertRow As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnRemoveSelectedRows As System.Windows.Forms.Button
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents C1CommandLink1 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink2 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents mnuAddRow As C1.Win.C1Command.C1Command
    Friend WithEvents mnuEdit As C1.Win.C1Command.C1ContextMenu
    Friend WithEvents C1CommandLink3 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents mnuInsertRow As C1.Win.C1Command.C1Command
    Friend WithEvents mnuRemoveRow As C1.Win.C1Command.C1Command
    Friend WithEvents mnuPaste As C1.Win.C1Command.C1Command
    Friend WithEvents mnuImport As C1.Win.C1Command.C1Command
    Friend WithEvents mnuRemoveSelectedRows As C1.Win.C1Command.C1Command
    Friend WithEvents mnuSelectAllRows As C1.Win.C1Command.C1Command
    Friend WithEvents mnuUnSelectAllRows As C1.Win.C1Command.C1Command
    Friend WithEvents mnuSelectAll As C1.Win.C1Command.C1Command
    Friend WithEvents mnuCopy As C1.Win.C1Command.C1Command
    Friend WithEvents C1CommandLink4 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink5 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink6 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink7 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink8 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink9 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents C1CommandLink10 As C1.Win.C1Command.C1CommandLink
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkIsSameAsLastDay As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsBlankSamesAsLastDay As System.Windows.Forms.CheckBox
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents uoptImportType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents btnGetPeriod As System.Windows.Forms.Button
    Friend WithEvents btnEmptyData As System.Windows.Forms.Button
    Friend WithEvents btnReadFromBillDetail As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportPrepayCardEndAmount))
        Me.udtImportDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label11 = New System.Windows.Forms.Label
        Me.vsEnd = New ReportSetup.PSFlexGrid(Me.components)
        Me.btnOpenFile = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnPaste = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnUnSelectAll = New System.Windows.Forms.Button
        Me.lblProgress = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label1 = New System.Windows.Forms.Label
        Me.udtPeriod = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label2 = New System.Windows.Forms.Label
        Me.uoptSort = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.btnRemoveSelectedRows = New System.Windows.Forms.Button
        Me.btnRemoveRow = New System.Windows.Forms.Button
        Me.btnAddRow = New System.Windows.Forms.Button
        Me.btnInsertRow = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkIsSameAsLastDay = New System.Windows.Forms.CheckBox
        Me.chkIsBlankSamesAsLastDay = New System.Windows.Forms.CheckBox
        Me.btnEmptyData = New System.Windows.Forms.Button
        Me.mnuEdit = New C1.Win.C1Command.C1ContextMenu
        Me.C1CommandLink1 = New C1.Win.C1Command.C1CommandLink
        Me.mnuPaste = New C1.Win.C1Command.C1Command
        Me.C1CommandLink4 = New C1.Win.C1Command.C1CommandLink
        Me.mnuImport = New C1.Win.C1Command.C1Command
        Me.C1CommandLink2 = New C1.Win.C1Command.C1CommandLink
        Me.mnuAddRow = New C1.Win.C1Command.C1Command
        Me.C1CommandLink3 = New C1.Win.C1Command.C1CommandLink
        Me.mnuInsertRow = New C1.Win.C1Command.C1Command
        Me.C1CommandLink5 = New C1.Win.C1Command.C1CommandLink
        Me.mnuRemoveRow = New C1.Win.C1Command.C1Command
        Me.C1CommandLink6 = New C1.Win.C1Command.C1CommandLink
        Me.mnuRemoveSelectedRows = New C1.Win.C1Command.C1Command
        Me.C1CommandLink7 = New C1.Win.C1Command.C1CommandLink
        Me.mnuSelectAllRows = New C1.Win.C1Command.C1Command
        Me.C1CommandLink8 = New C1.Win.C1Command.C1CommandLink
        Me.mnuUnSelectAllRows = New C1.Win.C1Command.C1Command
        Me.C1CommandLink9 = New C1.Win.C1Command.C1CommandLink
        Me.mnuSelectAll = New C1.Win.C1Command.C1Command
        Me.C1CommandLink10 = New C1.Win.C1Command.C1CommandLink
        Me.mnuCopy = New C1.Win.C1Command.C1Command
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder
        Me.Label3 = New System.Windows.Forms.Label
        Me.uoptImportType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.btnGetPeriod = New System.Windows.Forms.Button
        Me.btnReadFromBillDetail = New System.Windows.Forms.Button
        CType(Me.udtImportDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uoptSort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uoptImportType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'udtImportDate
        '
        Me.udtImportDate.AutoSize = False
        Me.udtImportDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.udtImportDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtImportDate.FormatString = "yyyy-MM-dd"
        Me.udtImportDate.Location = New System.Drawing.Point(104, 8)
        Me.udtImportDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtImportDate.Name = "udtImportDate"
        Me.udtImportDate.Nullable = False
        Me.udtImportDate.Size = New System.Drawing.Size(136, 21)
        Me.udtImportDate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.udtImportDate.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 21)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "余额日期(&D)："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'vsEnd
        '
        Me.vsEnd.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vsEnd.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.C1CommandHolder1.SetC1ContextMenu(Me.vsEnd, Me.mnuEdit)
        Me.vsEnd.CellButtonImage = CType(resources.GetObject("vsEnd.CellButtonImage"), System.Drawing.Image)
        Me.vsEnd.ColumnInfo = resources.GetString("vsEnd.ColumnInfo")
        Me.vsEnd.ExtendLastCol = True
        Me.vsEnd.Location = New System.Drawing.Point(8, 96)
        Me.vsEnd.Name = "vsEnd"
        Me.vsEnd.Rows.Count = 2
        Me.vsEnd.Rows.DefaultSize = 18
        Me.vsEnd.Size = New System.Drawing.Size(600, 376)
        Me.vsEnd.TabIndex = 7
        '
        'btnOpenFile
        '
        Me.btnOpenFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnOpenFile.Location = New System.Drawing.Point(616, 312)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(144, 24)
        Me.btnOpenFile.TabIndex = 14
        Me.btnOpenFile.Text = "从文件粘贴数据(&F)"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Location = New System.Drawing.Point(616, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(144, 24)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "关闭(&C)"
        '
        'btnUpdate
        '
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdate.Location = New System.Drawing.Point(616, 56)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(144, 24)
        Me.btnUpdate.TabIndex = 14
        Me.btnUpdate.Text = "导入数据(&S)"
        Me.ToolTip1.SetToolTip(Me.btnUpdate, "把列表中的数据保存至数据库")
        '
        'btnPaste
        '
        Me.btnPaste.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnPaste.Location = New System.Drawing.Point(616, 280)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(144, 24)
        Me.btnPaste.TabIndex = 14
        Me.btnPaste.Text = "从剪贴板粘贴数据(&P)"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelectAll.Location = New System.Drawing.Point(616, 416)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(144, 24)
        Me.btnSelectAll.TabIndex = 15
        Me.btnSelectAll.Text = "全选(&A)"
        '
        'btnUnSelectAll
        '
        Me.btnUnSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUnSelectAll.Location = New System.Drawing.Point(616, 448)
        Me.btnUnSelectAll.Name = "btnUnSelectAll"
        Me.btnUnSelectAll.Size = New System.Drawing.Size(144, 24)
        Me.btnUnSelectAll.TabIndex = 15
        Me.btnUnSelectAll.Text = "全不选(&U)"
        '
        'lblProgress
        '
        Me.lblProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProgress.ForeColor = System.Drawing.Color.Red
        Me.lblProgress.Location = New System.Drawing.Point(96, 480)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(512, 21)
        Me.lblProgress.TabIndex = 6
        Me.lblProgress.Text = "就绪"
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 21)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "业务种类(&B)："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucmbBusiType
        '
        Me.ucmbBusiType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.ucmbBusiType.Location = New System.Drawing.Point(104, 32)
        Me.ucmbBusiType.Name = "ucmbBusiType"
        Me.ucmbBusiType.Size = New System.Drawing.Size(136, 21)
        Me.ucmbBusiType.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(256, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 21)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "当前帐期(&P)："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'udtPeriod
        '
        Me.udtPeriod.AutoSize = False
        Me.udtPeriod.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.udtPeriod.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtPeriod.FormatString = "yyyy-MM-dd"
        Me.udtPeriod.Location = New System.Drawing.Point(344, 8)
        Me.udtPeriod.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtPeriod.Name = "udtPeriod"
        Me.udtPeriod.Nullable = False
        Me.udtPeriod.Size = New System.Drawing.Size(136, 21)
        Me.udtPeriod.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.udtPeriod.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 21)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "排序："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uoptSort
        '
        Me.uoptSort.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.uoptSort.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.uoptSort.ItemAppearance = Appearance1
        Me.uoptSort.ItemOrigin = New System.Drawing.Point(0, 4)
        ValueListItem1.DataValue = "ValueListItem4"
        ValueListItem1.DisplayText = "无"
        ValueListItem2.DataValue = "Default Item"
        ValueListItem2.DisplayText = "卡号"
        ValueListItem3.DataValue = "ValueListItem1"
        ValueListItem3.DisplayText = "余额"
        ValueListItem4.DataValue = "ValueListItem2"
        ValueListItem4.DisplayText = "说明"
        ValueListItem5.DataValue = "ValueListItem3"
        ValueListItem5.DisplayText = "选择"
        Me.uoptSort.Items.Add(ValueListItem1)
        Me.uoptSort.Items.Add(ValueListItem2)
        Me.uoptSort.Items.Add(ValueListItem3)
        Me.uoptSort.Items.Add(ValueListItem4)
        Me.uoptSort.Items.Add(ValueListItem5)
        Me.uoptSort.ItemSpacingHorizontal = 40
        Me.uoptSort.Location = New System.Drawing.Point(104, 64)
        Me.uoptSort.Name = "uoptSort"
        Me.uoptSort.Size = New System.Drawing.Size(408, 24)
        Me.uoptSort.TabIndex = 18
        '
        'btnRemoveSelectedRows
        '
        Me.btnRemoveSelectedRows.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRemoveSelectedRows.Location = New System.Drawing.Point(616, 384)
        Me.btnRemoveSelectedRows.Name = "btnRemoveSelectedRows"
        Me.btnRemoveSelectedRows.Size = New System.Drawing.Size(144, 24)
        Me.btnRemoveSelectedRows.TabIndex = 15
        Me.btnRemoveSelectedRows.Text = "删除选择行(&D)"
        '
        'btnRemoveRow
        '
        Me.btnRemoveRow.BackColor = System.Drawing.Color.Silver
        Me.btnRemoveRow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveRow.Image = CType(resources.GetObject("btnRemoveRow.Image"), System.Drawing.Image)
        Me.btnRemoveRow.Location = New System.Drawing.Point(568, 64)
        Me.btnRemoveRow.Name = "btnRemoveRow"
        Me.btnRemoveRow.Size = New System.Drawing.Size(24, 24)
        Me.btnRemoveRow.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.btnRemoveRow, "删除行")
        Me.btnRemoveRow.UseVisualStyleBackColor = False
        '
        'btnAddRow
        '
        Me.btnAddRow.BackColor = System.Drawing.Color.Silver
        Me.btnAddRow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddRow.Image = CType(resources.GetObject("btnAddRow.Image"), System.Drawing.Image)
        Me.btnAddRow.Location = New System.Drawing.Point(520, 64)
        Me.btnAddRow.Name = "btnAddRow"
        Me.btnAddRow.Size = New System.Drawing.Size(24, 24)
        Me.btnAddRow.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.btnAddRow, "增加行")
        Me.btnAddRow.UseVisualStyleBackColor = False
        '
        'btnInsertRow
        '
        Me.btnInsertRow.BackColor = System.Drawing.Color.Silver
        Me.btnInsertRow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInsertRow.Image = CType(resources.GetObject("btnInsertRow.Image"), System.Drawing.Image)
        Me.btnInsertRow.Location = New System.Drawing.Point(544, 64)
        Me.btnInsertRow.Name = "btnInsertRow"
        Me.btnInsertRow.Size = New System.Drawing.Size(24, 24)
        Me.btnInsertRow.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btnInsertRow, "插入行")
        Me.btnInsertRow.UseVisualStyleBackColor = False
        '
        'chkIsSameAsLastDay
        '
        Me.chkIsSameAsLastDay.Enabled = False
        Me.chkIsSameAsLastDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsSameAsLastDay.Location = New System.Drawing.Point(616, 160)
        Me.chkIsSameAsLastDay.Name = "chkIsSameAsLastDay"
        Me.chkIsSameAsLastDay.Size = New System.Drawing.Size(136, 32)
        Me.chkIsSameAsLastDay.TabIndex = 22
        Me.chkIsSameAsLastDay.Text = "所有当日余额=上日余额+当日充值金额"
        Me.chkIsSameAsLastDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkIsSameAsLastDay, "如果不知道当日余额，导入和上一日余额＋当日充值金额")
        '
        'chkIsBlankSamesAsLastDay
        '
        Me.chkIsBlankSamesAsLastDay.Enabled = False
        Me.chkIsBlankSamesAsLastDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsBlankSamesAsLastDay.Location = New System.Drawing.Point(616, 192)
        Me.chkIsBlankSamesAsLastDay.Name = "chkIsBlankSamesAsLastDay"
        Me.chkIsBlankSamesAsLastDay.Size = New System.Drawing.Size(136, 32)
        Me.chkIsBlankSamesAsLastDay.TabIndex = 22
        Me.chkIsBlankSamesAsLastDay.Text = "只导入当日空值余额"
        Me.chkIsBlankSamesAsLastDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkIsBlankSamesAsLastDay, "只导入当日余额为空值的记录")
        '
        'btnEmptyData
        '
        Me.btnEmptyData.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEmptyData.Location = New System.Drawing.Point(616, 232)
        Me.btnEmptyData.Name = "btnEmptyData"
        Me.btnEmptyData.Size = New System.Drawing.Size(144, 24)
        Me.btnEmptyData.TabIndex = 14
        Me.btnEmptyData.Text = "清空数据(&E)"
        Me.ToolTip1.SetToolTip(Me.btnEmptyData, "把列表中的数据保存至数据库")
        '
        'mnuEdit
        '
        Me.mnuEdit.CommandLinks.AddRange(New C1.Win.C1Command.C1CommandLink() {Me.C1CommandLink1, Me.C1CommandLink4, Me.C1CommandLink2, Me.C1CommandLink3, Me.C1CommandLink5, Me.C1CommandLink6, Me.C1CommandLink7, Me.C1CommandLink8, Me.C1CommandLink9, Me.C1CommandLink10})
        Me.mnuEdit.Name = "mnuEdit"
        '
        'C1CommandLink1
        '
        Me.C1CommandLink1.Command = Me.mnuPaste
        '
        'mnuPaste
        '
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPaste.Text = "从剪贴板粘贴数据(&P)"
        '
        'C1CommandLink4
        '
        Me.C1CommandLink4.Command = Me.mnuImport
        '
        'mnuImport
        '
        Me.mnuImport.Name = "mnuImport"
        Me.mnuImport.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.mnuImport.Text = "从文件导入数据(&M)"
        '
        'C1CommandLink2
        '
        Me.C1CommandLink2.Command = Me.mnuAddRow
        Me.C1CommandLink2.Delimiter = True
        '
        'mnuAddRow
        '
        Me.mnuAddRow.Name = "mnuAddRow"
        Me.mnuAddRow.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuAddRow.Text = "增加行(&N)"
        '
        'C1CommandLink3
        '
        Me.C1CommandLink3.Command = Me.mnuInsertRow
        '
        'mnuInsertRow
        '
        Me.mnuInsertRow.Name = "mnuInsertRow"
        Me.mnuInsertRow.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.mnuInsertRow.Text = "插入行(&I)"
        '
        'C1CommandLink5
        '
        Me.C1CommandLink5.Command = Me.mnuRemoveRow
        '
        'mnuRemoveRow
        '
        Me.mnuRemoveRow.Name = "mnuRemoveRow"
        Me.mnuRemoveRow.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.mnuRemoveRow.Text = "删除行(&R)"
        '
        'C1CommandLink6
        '
        Me.C1CommandLink6.Command = Me.mnuRemoveSelectedRows
        Me.C1CommandLink6.Delimiter = True
        '
        'mnuRemoveSelectedRows
        '
        Me.mnuRemoveSelectedRows.Name = "mnuRemoveSelectedRows"
        Me.mnuRemoveSelectedRows.Text = "删除选择的行(&D)"
        '
        'C1CommandLink7
        '
        Me.C1CommandLink7.Command = Me.mnuSelectAllRows
        Me.C1CommandLink7.Delimiter = True
        '
        'mnuSelectAllRows
        '
        Me.mnuSelectAllRows.Name = "mnuSelectAllRows"
        Me.mnuSelectAllRows.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSelectAllRows.Text = "选择所有行(&S)"
        '
        'C1CommandLink8
        '
        Me.C1CommandLink8.Command = Me.mnuUnSelectAllRows
        '
        'mnuUnSelectAllRows
        '
        Me.mnuUnSelectAllRows.Name = "mnuUnSelectAllRows"
        Me.mnuUnSelectAllRows.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.mnuUnSelectAllRows.Text = "不选择所有行(&A)"
        '
        'C1CommandLink9
        '
        Me.C1CommandLink9.Command = Me.mnuSelectAll
        Me.C1CommandLink9.Delimiter = True
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuSelectAll.Text = "全选(&S)"
        '
        'C1CommandLink10
        '
        Me.C1CommandLink10.Command = Me.mnuCopy
        '
        'mnuCopy
        '
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuCopy.Text = "复制(&C)"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.mnuEdit)
        Me.C1CommandHolder1.Commands.Add(Me.mnuPaste)
        Me.C1CommandHolder1.Commands.Add(Me.mnuImport)
        Me.C1CommandHolder1.Commands.Add(Me.mnuAddRow)
        Me.C1CommandHolder1.Commands.Add(Me.mnuInsertRow)
        Me.C1CommandHolder1.Commands.Add(Me.mnuRemoveRow)
        Me.C1CommandHolder1.Commands.Add(Me.mnuRemoveSelectedRows)
        Me.C1CommandHolder1.Commands.Add(Me.mnuSelectAllRows)
        Me.C1CommandHolder1.Commands.Add(Me.mnuUnSelectAllRows)
        Me.C1CommandHolder1.Commands.Add(Me.mnuSelectAll)
        Me.C1CommandHolder1.Commands.Add(Me.mnuCopy)
        Me.C1CommandHolder1.Owner = Me
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 480)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 21)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "状态提示："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uoptImportType
        '
        Me.uoptImportType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.uoptImportType.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.uoptImportType.ItemAppearance = Appearance2
        Me.uoptImportType.ItemOrigin = New System.Drawing.Point(2, 4)
        ValueListItem6.DataValue = "ValueListItem4"
        ValueListItem6.DisplayText = "余额"
        ValueListItem7.DataValue = "Default Item"
        ValueListItem7.DisplayText = "充值金额"
        ValueListItem8.DataValue = "ValueListItem1"
        ValueListItem8.DisplayText = "消费金额"
        Me.uoptImportType.Items.Add(ValueListItem6)
        Me.uoptImportType.Items.Add(ValueListItem7)
        Me.uoptImportType.Items.Add(ValueListItem8)
        Me.uoptImportType.ItemSpacingHorizontal = 40
        Me.uoptImportType.ItemSpacingVertical = 5
        Me.uoptImportType.Location = New System.Drawing.Point(640, 88)
        Me.uoptImportType.Name = "uoptImportType"
        Me.uoptImportType.Size = New System.Drawing.Size(80, 72)
        Me.uoptImportType.TabIndex = 23
        '
        'btnGetPeriod
        '
        Me.btnGetPeriod.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGetPeriod.Image = CType(resources.GetObject("btnGetPeriod.Image"), System.Drawing.Image)
        Me.btnGetPeriod.Location = New System.Drawing.Point(480, 8)
        Me.btnGetPeriod.Name = "btnGetPeriod"
        Me.btnGetPeriod.Size = New System.Drawing.Size(21, 21)
        Me.btnGetPeriod.TabIndex = 24
        Me.btnGetPeriod.TabStop = False
        '
        'btnReadFromBillDetail
        '
        Me.btnReadFromBillDetail.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReadFromBillDetail.Location = New System.Drawing.Point(616, 344)
        Me.btnReadFromBillDetail.Name = "btnReadFromBillDetail"
        Me.btnReadFromBillDetail.Size = New System.Drawing.Size(144, 24)
        Me.btnReadFromBillDetail.TabIndex = 14
        Me.btnReadFromBillDetail.Text = "从话费清单提取数据(&B)"
        '
        'frmImportPrepayCardEndAmount
        '
        Me.ClientSize = New System.Drawing.Size(770, 511)
        Me.Controls.Add(Me.btnGetPeriod)
        Me.Controls.Add(Me.uoptImportType)
        Me.Controls.Add(Me.chkIsSameAsLastDay)
        Me.Controls.Add(Me.btnRemoveRow)
        Me.Controls.Add(Me.btnAddRow)
        Me.Controls.Add(Me.btnInsertRow)
        Me.Controls.Add(Me.uoptSort)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ucmbBusiType)
        Me.Controls.Add(Me.udtImportDate)
        Me.Controls.Add(Me.udtPeriod)
        Me.Controls.Add(Me.vsEnd)
        Me.Controls.Add(Me.btnOpenFile)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnPaste)
        Me.Controls.Add(Me.btnRemoveSelectedRows)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.btnUnSelectAll)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkIsBlankSamesAsLastDay)
        Me.Controls.Add(Me.btnEmptyData)
        Me.Controls.Add(Me.btnReadFromBillDetail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmImportPrepayCardEndAmount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "预付费卡余额导入"
        CType(Me.udtImportDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uoptSort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uoptImportType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
