Partial Public Class frmDailySumForOrderForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDailySumForOrderForm))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim TopRebarDockZone As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
        Dim mnuFile As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim mnuEdit As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        Dim mnuView As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim mnuFormat As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        Dim mnuHelp As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim FileToolbar As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Toolbar")
        Dim btnPrint As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim btnPreview As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim btnPageSetup As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim btnAddNew As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim btnModify As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim btnDelete As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim btnView As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim btnFind As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim btnFilter As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim btnSort As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim btnFormatList As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim Spring1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim btnRefresh As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Spring2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim btnClose As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim btnPrint1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnPreview1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnPageSetup1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnExportData As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        Dim btnClose1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnAddNew1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnModify1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnDelete1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnView1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnSelectAll As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim btnCopyVS As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        Dim btnFindNext As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindNext")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnFindPrevious As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindPrevious")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnRefresh1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnAutoSizeColWidth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        Dim btnResetFormat As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        Dim btnContent As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnIndex As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnAbout As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim mnuFile1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim btnPrint2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim btnPreview2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim btnPageSetup2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim btnFormatList1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim btnExportData1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        Dim btnClose2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim mnuEdit1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        Dim btnAddNew2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim btnModify2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim btnDelete2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim btnView2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim btnSelectAll1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim btnCopyVS1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        Dim mnuView1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim btnFind1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim btnFilter1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim btnSort1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim btnRefresh2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim mnuFormat1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        Dim btnAutoSizeColWidth1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        Dim btnResetFormat1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        Dim mnuHelp1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim btnContent1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim btnIndex1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim btnAbout1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim Spring1_1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim btnFormatList2 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnFind2 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnFilter2 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim btnSort2 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.vsTelCode = New ReportSetup.PSFlexGrid(Me.components)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlRTop = New System.Windows.Forms.Panel
        Me.ucmbSalesType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkIsFromSCE = New System.Windows.Forms.CheckBox
        Me.udtBeginDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.udtEndDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtOrderID = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtTelCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCustomerName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtTelSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPrepayCardNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label19 = New System.Windows.Forms.Label
        Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.pnlRBottom = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Splitter3 = New System.Windows.Forms.Splitter
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsTelCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRTop.SuspendLayout()
        CType(Me.ucmbSalesType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtBeginDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlRBottom.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'vslst
        '
        Me.vslst.AllowEditing = False
        Me.vslst.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vslst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn
        Me.vslst.CellButtonImage = CType(resources.GetObject("vslst.CellButtonImage"), System.Drawing.Image)
        Me.vslst.ColumnInfo = "3,0,0,0,0,75,Columns:"
        Me.uMenu.SetContextMenuUltra(Me.vslst, "MainEdit")
        Me.vslst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vslst.Location = New System.Drawing.Point(0, 0)
        Me.vslst.Name = "vslst"
        Me.vslst.Rows.Count = 1
        Me.vslst.Rows.DefaultSize = 18
        Me.vslst.Size = New System.Drawing.Size(784, 198)
        Me.vslst.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.vslst, "选择行双击鼠标，显示相关订单日话费分析表")
        '
        'uMenu
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.BackwardDiagonal
        Me.uMenu.Appearance = Appearance1
        Me.uMenu.DesignerFlags = 1
        Me.uMenu.DockWithinContainer = Me
        Me.uMenu.ImageTransparentColor = System.Drawing.Color.Silver
        Me.uMenu.ShowFullMenusDelay = 500
        Me.uMenu.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.OfficeXP
        TopRebarDockZone.DockedColumn = 0
        TopRebarDockZone.DockedRow = 0
        TopRebarDockZone.IsMainMenuBar = True
        TopRebarDockZone.Text = "菜单"
        TopRebarDockZone.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {mnuFile, mnuEdit, mnuView, mnuFormat, mnuHelp})
        FileToolbar.DockedColumn = 0
        FileToolbar.DockedRow = 1
        FileToolbar.Text = "工具条"
        btnPageSetup.InstanceProps.IsFirstInGroup = True
        btnAddNew.InstanceProps.IsFirstInGroup = True
        btnView.InstanceProps.IsFirstInGroup = True
        btnFilter.InstanceProps.IsFirstInGroup = True
        btnSort.InstanceProps.IsFirstInGroup = True
        btnFormatList.InstanceProps.IsFirstInGroup = True
        Spring1.InstanceProps.IsFirstInGroup = True
        Spring1.InstanceProps.Width = 25
        Spring2.InstanceProps.Width = 25
        FileToolbar.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnPrint, btnPreview, btnPageSetup, btnAddNew, btnModify, btnDelete, btnView, btnFind, btnFilter, btnSort, btnFormatList, Spring1, btnRefresh, Spring2, btnClose})
        Me.uMenu.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {TopRebarDockZone, FileToolbar})
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        btnPrint1.SharedProps.AppearancesSmall.Appearance = Appearance2
        btnPrint1.SharedProps.Caption = "打印(&P)"
        btnPrint1.SharedProps.Category = "mnuFile"
        btnPrint1.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        btnPrint1.SharedProps.ToolTipText = "打印"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        btnPreview1.SharedProps.AppearancesSmall.Appearance = Appearance3
        btnPreview1.SharedProps.Caption = "打印预览(&V)"
        btnPreview1.SharedProps.Category = "mnuFile"
        btnPreview1.SharedProps.ToolTipText = "打印预览"
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        btnPageSetup1.SharedProps.AppearancesSmall.Appearance = Appearance4
        btnPageSetup1.SharedProps.Caption = "页面设置"
        btnPageSetup1.SharedProps.Category = "mnuFile"
        btnPageSetup1.SharedProps.ToolTipText = "页面设置"
        btnExportData.SharedProps.Caption = "导出数据"
        btnExportData.SharedProps.Category = "mnuFile"
        btnExportData.SharedProps.ToolTipText = "导出数据"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        btnClose1.SharedProps.AppearancesSmall.Appearance = Appearance5
        btnClose1.SharedProps.Caption = "关闭(&C)"
        btnClose1.SharedProps.Category = "mnuFile"
        btnClose1.SharedProps.Shortcut = System.Windows.Forms.Shortcut.AltF4
        btnClose1.SharedProps.ToolTipText = "关闭"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        btnAddNew1.SharedProps.AppearancesSmall.Appearance = Appearance6
        btnAddNew1.SharedProps.Caption = "新增(&N)"
        btnAddNew1.SharedProps.Category = "mnuEdit"
        btnAddNew1.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        btnAddNew1.SharedProps.ToolTipText = "新增"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        btnModify1.SharedProps.AppearancesSmall.Appearance = Appearance7
        btnModify1.SharedProps.Caption = "修改(&M)"
        btnModify1.SharedProps.Category = "mnuEdit"
        btnModify1.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        btnModify1.SharedProps.ToolTipText = "修改"
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        btnDelete1.SharedProps.AppearancesSmall.Appearance = Appearance8
        btnDelete1.SharedProps.Caption = "删除(&D)"
        btnDelete1.SharedProps.Category = "mnuEdit"
        btnDelete1.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        btnDelete1.SharedProps.ToolTipText = "删除"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        btnView1.SharedProps.AppearancesSmall.Appearance = Appearance9
        btnView1.SharedProps.Caption = "查看(&V)"
        btnView1.SharedProps.Category = "mnuEdit"
        btnView1.SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
        btnView1.SharedProps.ToolTipText = "查看"
        btnSelectAll.SharedProps.Caption = "全选(&A)"
        btnSelectAll.SharedProps.Category = "mnuEdit"
        btnSelectAll.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        btnSelectAll.SharedProps.ToolTipText = "全选"
        btnCopyVS.SharedProps.Caption = "复制选择区域(C)"
        btnCopyVS.SharedProps.Category = "mnuEdit"
        btnCopyVS.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        btnCopyVS.SharedProps.ToolTipText = "复制选择区域"
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        btnFindNext.SharedProps.AppearancesSmall.Appearance = Appearance10
        btnFindNext.SharedProps.Caption = "查找下一个(&N)"
        btnFindNext.SharedProps.Category = "mnuView"
        btnFindNext.SharedProps.ToolTipText = "查找下一个"
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        btnFindPrevious.SharedProps.AppearancesSmall.Appearance = Appearance11
        btnFindPrevious.SharedProps.Caption = "查找上一个(&P)"
        btnFindPrevious.SharedProps.Category = "mnuView"
        btnFindPrevious.SharedProps.ToolTipText = "查找上一个"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        btnRefresh1.SharedProps.AppearancesSmall.Appearance = Appearance12
        btnRefresh1.SharedProps.Caption = "刷新(&R)"
        btnRefresh1.SharedProps.Category = "mnuView"
        btnRefresh1.SharedProps.Shortcut = System.Windows.Forms.Shortcut.F5
        btnRefresh1.SharedProps.ToolTipText = "刷新"
        btnAutoSizeColWidth.SharedProps.Caption = "自动调整列宽(&W)..."
        btnAutoSizeColWidth.SharedProps.Category = "mnuFormat"
        btnAutoSizeColWidth.SharedProps.ToolTipText = "自动调整列宽"
        btnResetFormat.SharedProps.Caption = "所有格式恢复工厂设置"
        btnResetFormat.SharedProps.Category = "mnuFormat"
        btnResetFormat.SharedProps.ToolTipText = "所有格式恢复工厂设置"
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        btnContent.SharedProps.AppearancesSmall.Appearance = Appearance13
        btnContent.SharedProps.Caption = "目录(&C)"
        btnContent.SharedProps.Category = "mnuHelp"
        btnContent.SharedProps.ToolTipText = "目录"
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        btnIndex.SharedProps.AppearancesSmall.Appearance = Appearance14
        btnIndex.SharedProps.Caption = "索引(&I)"
        btnIndex.SharedProps.Category = "mnuHelp"
        btnIndex.SharedProps.ToolTipText = "索引"
        btnAbout.SharedProps.Caption = "关于(&A)..."
        btnAbout.SharedProps.Category = "mnuHelp"
        btnAbout.SharedProps.ToolTipText = "关于..."
        mnuFile1.SharedProps.Caption = "文件(&F)"
        mnuFile1.SharedProps.Category = "mnuMain"
        btnPageSetup2.InstanceProps.IsFirstInGroup = True
        btnFormatList1.InstanceProps.IsFirstInGroup = True
        btnExportData1.InstanceProps.IsFirstInGroup = True
        btnClose2.InstanceProps.IsFirstInGroup = True
        mnuFile1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnPrint2, btnPreview2, btnPageSetup2, btnFormatList1, btnExportData1, btnClose2})
        mnuEdit1.SharedProps.Caption = "编辑(&E)"
        mnuEdit1.SharedProps.Category = "mnuMain"
        btnView2.InstanceProps.IsFirstInGroup = True
        btnSelectAll1.InstanceProps.IsFirstInGroup = True
        mnuEdit1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnAddNew2, btnModify2, btnDelete2, btnView2, btnSelectAll1, btnCopyVS1})
        mnuView1.SharedProps.Caption = "视图(&V)"
        mnuView1.SharedProps.Category = "mnuMain"
        btnFilter1.InstanceProps.IsFirstInGroup = True
        btnSort1.InstanceProps.IsFirstInGroup = True
        btnRefresh2.InstanceProps.IsFirstInGroup = True
        mnuView1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnFind1, btnFilter1, btnSort1, btnRefresh2})
        mnuFormat1.SharedProps.Caption = "格式(&T)"
        mnuFormat1.SharedProps.Category = "mnuMain"
        btnResetFormat1.InstanceProps.IsFirstInGroup = True
        mnuFormat1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnAutoSizeColWidth1, btnResetFormat1})
        mnuHelp1.SharedProps.Caption = "帮助(&H)"
        mnuHelp1.SharedProps.Category = "mnuMain"
        btnAbout1.InstanceProps.IsFirstInGroup = True
        mnuHelp1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnContent1, btnIndex1, btnAbout1})
        Spring1_1.SharedProps.Spring = True
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        btnFormatList2.SharedProps.AppearancesSmall.Appearance = Appearance15
        btnFormatList2.SharedProps.Caption = "报表格式"
        btnFormatList2.SharedProps.Category = "mnuFile"
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        btnFind2.SharedProps.AppearancesSmall.Appearance = Appearance16
        btnFind2.SharedProps.Caption = "查找(&F)"
        btnFind2.SharedProps.Category = "mnuView"
        btnFind2.SharedProps.ToolTipText = "查找"
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        btnFilter2.SharedProps.AppearancesSmall.Appearance = Appearance17
        btnFilter2.SharedProps.Caption = "过滤(&L)"
        btnFilter2.SharedProps.Category = "mnuView"
        btnFilter2.SharedProps.ToolTipText = "过滤"
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        btnSort2.SharedProps.AppearancesSmall.Appearance = Appearance18
        btnSort2.SharedProps.Caption = "排序(&S)"
        btnSort2.SharedProps.Category = "mnuView"
        btnSort2.SharedProps.ToolTipText = "排序"
        Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {btnPrint1, btnPreview1, btnPageSetup1, btnExportData, btnClose1, btnAddNew1, btnModify1, btnDelete1, btnView1, btnSelectAll, btnCopyVS, btnFindNext, btnFindPrevious, btnRefresh1, btnAutoSizeColWidth, btnResetFormat, btnContent, btnIndex, btnAbout, mnuFile1, mnuEdit1, mnuView1, mnuFormat1, mnuHelp1, Spring1_1, btnFormatList2, btnFind2, btnFilter2, btnSort2})
        '
        'vsTelCode
        '
        Me.vsTelCode.AllowEditing = False
        Me.vsTelCode.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vsTelCode.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn
        Me.vsTelCode.CellButtonImage = CType(resources.GetObject("vsTelCode.CellButtonImage"), System.Drawing.Image)
        Me.vsTelCode.ColumnInfo = "3,0,0,0,0,75,Columns:"
        Me.uMenu.SetContextMenuUltra(Me.vsTelCode, "MainEdit")
        Me.vsTelCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsTelCode.Location = New System.Drawing.Point(0, 0)
        Me.vsTelCode.Name = "vsTelCode"
        Me.vsTelCode.Rows.Count = 1
        Me.vsTelCode.Rows.DefaultSize = 18
        Me.vsTelCode.Size = New System.Drawing.Size(784, 198)
        Me.vsTelCode.TabIndex = 1
        '
        '_frmDailySumForOrderForm_Toolbars_Dock_Area_Left
        '
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left.Name = "_frmDailySumForOrderForm_Toolbars_Dock_Area_Left"
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 307)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
        '
        '_frmDailySumForOrderForm_Toolbars_Dock_Area_Right
        '
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(792, 50)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right.Name = "_frmDailySumForOrderForm_Toolbars_Dock_Area_Right"
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 307)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
        '
        '_frmDailySumForOrderForm_Toolbars_Dock_Area_Top
        '
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top.Name = "_frmDailySumForOrderForm_Toolbars_Dock_Area_Top"
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(792, 50)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
        '
        '_frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom
        '
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 357)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom.Name = "_frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom"
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(792, 0)
        Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
        '
        'pnlRTop
        '
        Me.pnlRTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlRTop.Controls.Add(Me.ucmbSalesType)
        Me.pnlRTop.Controls.Add(Me.Label1)
        Me.pnlRTop.Controls.Add(Me.chkIsFromSCE)
        Me.pnlRTop.Controls.Add(Me.udtBeginDate)
        Me.pnlRTop.Controls.Add(Me.udtEndDate)
        Me.pnlRTop.Controls.Add(Me.Label15)
        Me.pnlRTop.Controls.Add(Me.txtOrderID)
        Me.pnlRTop.Controls.Add(Me.Label7)
        Me.pnlRTop.Controls.Add(Me.Label27)
        Me.pnlRTop.Controls.Add(Me.txtTelCode)
        Me.pnlRTop.Controls.Add(Me.Label2)
        Me.pnlRTop.Controls.Add(Me.txtCustomerName)
        Me.pnlRTop.Controls.Add(Me.txtTelSalesName)
        Me.pnlRTop.Controls.Add(Me.Label6)
        Me.pnlRTop.Controls.Add(Me.txtPrepayCardNo)
        Me.pnlRTop.Controls.Add(Me.Label19)
        Me.pnlRTop.Controls.Add(Me.ucmbBusiType)
        Me.pnlRTop.Controls.Add(Me.txtSalesName)
        Me.pnlRTop.Controls.Add(Me.Label3)
        Me.pnlRTop.Controls.Add(Me.Label4)
        Me.pnlRTop.Controls.Add(Me.Label17)
        Me.pnlRTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlRTop.Name = "pnlRTop"
        Me.pnlRTop.Size = New System.Drawing.Size(792, 80)
        Me.pnlRTop.TabIndex = 0
        '
        'ucmbSalesType
        '
        Me.ucmbSalesType.AutoSize = True
        Me.ucmbSalesType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.ucmbSalesType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ucmbSalesType.Location = New System.Drawing.Point(672, 8)
        Me.ucmbSalesType.Name = "ucmbSalesType"
        Me.ucmbSalesType.Size = New System.Drawing.Size(96, 21)
        Me.ucmbSalesType.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(576, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 21)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "营销员角色(&A)："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIsFromSCE
        '
        Me.chkIsFromSCE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsFromSCE.Location = New System.Drawing.Point(576, 32)
        Me.chkIsFromSCE.Name = "chkIsFromSCE"
        Me.chkIsFromSCE.Size = New System.Drawing.Size(208, 24)
        Me.chkIsFromSCE.TabIndex = 21
        Me.chkIsFromSCE.Text = "是否根据充值、消费、余额一览表"
        Me.ToolTip1.SetToolTip(Me.chkIsFromSCE, "如果不选择此项，则根据导入的原话费清单分析")
        '
        'udtBeginDate
        '
        Me.udtBeginDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.udtBeginDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.udtBeginDate.FormatString = "yyyy-MM-dd"
        Me.udtBeginDate.Location = New System.Drawing.Point(296, 8)
        Me.udtBeginDate.MaskInput = "yyyy-mm-dd"
        Me.udtBeginDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtBeginDate.Name = "udtBeginDate"
        Me.udtBeginDate.Nullable = False
        Me.udtBeginDate.Size = New System.Drawing.Size(96, 19)
        Me.udtBeginDate.TabIndex = 3
        '
        'udtEndDate
        '
        Me.udtEndDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.udtEndDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.udtEndDate.FormatString = "yyyy-MM-dd"
        Me.udtEndDate.Location = New System.Drawing.Point(296, 32)
        Me.udtEndDate.MaskInput = "yyyy-mm-dd"
        Me.udtEndDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtEndDate.Name = "udtEndDate"
        Me.udtEndDate.Nullable = False
        Me.udtEndDate.Size = New System.Drawing.Size(96, 19)
        Me.udtEndDate.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(248, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 21)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "到"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOrderID
        '
        Me.txtOrderID.AutoSize = True
        Me.txtOrderID.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.txtOrderID.Location = New System.Drawing.Point(96, 32)
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.Size = New System.Drawing.Size(104, 21)
        Me.txtOrderID.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 21)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "订单编号(&T)："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(208, 56)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 21)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "主叫号码(&T)："
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTelCode
        '
        Me.txtTelCode.AutoSize = True
        Me.txtTelCode.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.txtTelCode.Location = New System.Drawing.Point(296, 56)
        Me.txtTelCode.Name = "txtTelCode"
        Me.txtTelCode.Size = New System.Drawing.Size(96, 21)
        Me.txtTelCode.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(400, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 21)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "客户名称(&T)："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCustomerName
        '
        Me.txtCustomerName.AutoSize = True
        Me.txtCustomerName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.txtCustomerName.Location = New System.Drawing.Point(496, 56)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(272, 21)
        Me.txtCustomerName.TabIndex = 20
        '
        'txtTelSalesName
        '
        Me.txtTelSalesName.AutoSize = True
        Me.txtTelSalesName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.txtTelSalesName.Location = New System.Drawing.Point(496, 32)
        Me.txtTelSalesName.Name = "txtTelSalesName"
        Me.txtTelSalesName.Size = New System.Drawing.Size(72, 21)
        Me.txtTelSalesName.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(400, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 21)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "约洽员名称(&T)："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrepayCardNo
        '
        Me.txtPrepayCardNo.AutoSize = True
        Me.txtPrepayCardNo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.txtPrepayCardNo.Location = New System.Drawing.Point(96, 56)
        Me.txtPrepayCardNo.Name = "txtPrepayCardNo"
        Me.txtPrepayCardNo.Size = New System.Drawing.Size(104, 21)
        Me.txtPrepayCardNo.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 56)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 21)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "预付费卡号&N："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucmbBusiType
        '
        Me.ucmbBusiType.AutoSize = True
        Me.ucmbBusiType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.ucmbBusiType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ucmbBusiType.Location = New System.Drawing.Point(96, 8)
        Me.ucmbBusiType.Name = "ucmbBusiType"
        Me.ucmbBusiType.Size = New System.Drawing.Size(104, 21)
        Me.ucmbBusiType.TabIndex = 1
        '
        'txtSalesName
        '
        Me.txtSalesName.AutoSize = True
        Me.txtSalesName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.txtSalesName.Location = New System.Drawing.Point(496, 8)
        Me.txtSalesName.Name = "txtSalesName"
        Me.txtSalesName.Size = New System.Drawing.Size(72, 21)
        Me.txtSalesName.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(400, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 21)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "业务员名称(&T)："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 21)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "业务种类(&B)："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(208, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 21)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "日期范围(&M)："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlRBottom)
        Me.pnlRight.Controls.Add(Me.Splitter3)
        Me.pnlRight.Controls.Add(Me.pnlRTop)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(0, 50)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(792, 307)
        Me.pnlRight.TabIndex = 14
        '
        'pnlRBottom
        '
        Me.pnlRBottom.Controls.Add(Me.TabControl1)
        Me.pnlRBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRBottom.Location = New System.Drawing.Point(0, 84)
        Me.pnlRBottom.Name = "pnlRBottom"
        Me.pnlRBottom.Size = New System.Drawing.Size(792, 223)
        Me.pnlRBottom.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(792, 223)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.vslst)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(784, 198)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "预付卡日话费清单分析表"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.vsTelCode)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(784, 198)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "主叫电话日话费清单分析表"
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(0, 80)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(792, 4)
        Me.Splitter3.TabIndex = 8
        Me.Splitter3.TabStop = False
        '
        'frmDailySumForOrderForm
        '
        Me.ClientSize = New System.Drawing.Size(792, 357)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmDailySumForOrderForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预付费卡订单日话费分析表"
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsTelCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRTop.ResumeLayout(False)
        CType(Me.ucmbSalesType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRBottom.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
