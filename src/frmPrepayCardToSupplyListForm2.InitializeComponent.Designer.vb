Partial Class frmPrepayCardToSupplyListForm2
    Inherits System.Windows.Forms.Form

    '需要由 Windows 窗体设计器使用。
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
    Dim MainFile As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
    Dim MainEdit As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
    Dim MainView As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
    Dim MainFormat As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
    Dim MainHelp As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
    Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Toolbar")
    Dim Print As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
    Dim Preview As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
    Dim PageSetup As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
    Dim AddNew As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
    Dim Modify As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
    Dim Delete As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
    Dim View As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
    Dim Find As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
    Dim Filter As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
    Dim Sort As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
    Dim FormatList As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
    Dim tlSpring As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
    Dim Refresh As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
    Dim tlSpring1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
    Dim Close As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
    Dim tcbPrint As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
    Dim tcbPrint_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrepayCardToSupplyListForm2))
    Dim tcbPreview As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
    Dim tcbPreview_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbPageSetup As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
    Dim tcbPageSetup_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbExportData As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
    Dim tcbClose As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
    Dim tcbClose_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbAddNew As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
    Dim tcbAddNew_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbModify As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
    Dim tcbModify_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbDelete As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
    Dim tcbDelete_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbView As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
    Dim tcbView_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbSelectAll As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
    Dim tcbCopyVS As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
    Dim tcbFindNext As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindNext")
    Dim tcbFindNext_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbFindPrevious As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindPrevious")
    Dim tcbFindPrevious_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbRefresh As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
    Dim tcbRefresh_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbAutoSizeColWidth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
    Dim tcbResetFormat As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
    Dim tcbContent As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
    Dim tcbContent_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbIndex As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
    Dim tcbIndex_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbAbout As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
    Dim mbrMainFile As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
    Dim mbrPrint As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
    Dim mbrPreview As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
    Dim mbrPageSetup As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
    Dim mbrFormatList As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
    Dim mbrExportData As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
    Dim mbrClose As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
    Dim mbrMainEdit As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
    Dim mbrAddNew As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
    Dim mbrModify As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
    Dim mbrDelete As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
    Dim mbrView As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
    Dim mbrSelectAll As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
    Dim mbrCopyVS As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
    Dim mbrMainView As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
    Dim mbrFind As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
    Dim mbrFilter As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
    Dim mbrSort As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
    Dim mbrRefresh As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
    Dim mbrMainFormat As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
    Dim mbrAutoSizeColWidth As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
    Dim mbrResetFormat As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
    Dim mbrMainHelp As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
    Dim mbrContent As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
    Dim mbrIndex As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
    Dim mbrAbout As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
    Dim tlsSpring As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
    Dim PrintFormat As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
    Dim PrintFormat_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbFind As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
    Dim Find_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbFilter As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
    Dim Filter_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim tcbSort As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
    Dim Sort_Appearances_Small As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim UltraNumericEditor2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
    Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid()
    Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
    Me.pnlRTop = New System.Windows.Forms.Panel()
    Me.chkIsLimitToSupplyAmount = New System.Windows.Forms.CheckBox()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.ueSupplyForDays = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
    Me.txtPrepayCardNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.txtTelCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.txtCustomerName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.txtSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Me.txtDocSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.txtTelSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.txtOrderID = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.ueToSupplyLower = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
    Me.ueToSupplyUpper = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
    Me.lblPrepayCardPeriod = New System.Windows.Forms.Label()
    Me.Label23 = New System.Windows.Forms.Label()
    Me.btnRefreshPeriod = New System.Windows.Forms.Button()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.btnRefreshStatus = New System.Windows.Forms.Button()
    Me.btnViewOrder = New System.Windows.Forms.Button()
    Me.pnlRight = New System.Windows.Forms.Panel()
    Me.pnlRBottom = New System.Windows.Forms.Panel()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.vsStatus = New ReportSetup.PSFlexGrid(Me.components)
    Me.txtPrepayCardNo2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Splitter3 = New System.Windows.Forms.Splitter()
    CType(Me.vslst, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlRTop.SuspendLayout()
    CType(Me.ueSupplyForDays, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtDocSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ueToSupplyLower, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ueToSupplyUpper, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlRight.SuspendLayout()
    Me.pnlRBottom.SuspendLayout()
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    CType(Me.vsStatus, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPrepayCardNo2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'vslst
    '
    Me.vslst.AllowEditing = False
    Me.vslst.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
    Me.vslst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn
    Me.vslst.ColumnInfo = "3,0,0,0,0,75,Columns:"
    Me.uMenu.SetContextMenuUltra(Me.vslst, "MainEdit")
    Me.vslst.Dock = System.Windows.Forms.DockStyle.Fill
    Me.vslst.Location = New System.Drawing.Point(4, 4)
    Me.vslst.Name = "vslst"
    Me.vslst.Rows.Count = 1
    Me.vslst.Size = New System.Drawing.Size(768, 222)
    Me.vslst.TabIndex = 0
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
    UltraToolbar1.DockedColumn = 0
    UltraToolbar1.DockedRow = 0
    UltraToolbar1.IsMainMenuBar = True
    UltraToolbar1.Text = "菜单"
    UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MainFile, MainEdit, MainView, MainFormat, MainHelp})
    UltraToolbar2.DockedColumn = 0
    UltraToolbar2.DockedRow = 1
    UltraToolbar2.Text = "工具条"
    PageSetup.InstanceProps.IsFirstInGroup = True
    AddNew.InstanceProps.IsFirstInGroup = True
    View.InstanceProps.IsFirstInGroup = True
    Filter.InstanceProps.IsFirstInGroup = True
    Sort.InstanceProps.IsFirstInGroup = True
    FormatList.InstanceProps.IsFirstInGroup = True
    tlSpring.InstanceProps.IsFirstInGroup = True
    tlSpring.InstanceProps.Width = 25
    tlSpring1.InstanceProps.Width = 25
    UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Print, Preview, PageSetup, AddNew, Modify, Delete, View, Find, Filter, Sort, FormatList, tlSpring, Refresh, tlSpring1, Close})
    Me.uMenu.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar2})
    tcbPrint_Appearances_Small.Image = CType(resources.GetObject("Appearance2.Image"), Object)
    tcbPrint.SharedProps.AppearancesSmall.Appearance = tcbPrint_Appearances_Small
    tcbPrint.SharedProps.Caption = "打印(&P)"
    tcbPrint.SharedProps.Category = "mnuFile"
    tcbPrint.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlP
    tcbPrint.SharedProps.ToolTipText = "打印"
    tcbPreview_Appearances_Small.Image = CType(resources.GetObject("Appearance3.Image"), Object)
    tcbPreview.SharedProps.AppearancesSmall.Appearance = tcbPreview_Appearances_Small
    tcbPreview.SharedProps.Caption = "打印预览(&V)"
    tcbPreview.SharedProps.Category = "mnuFile"
    tcbPreview.SharedProps.ToolTipText = "打印预览"
    tcbPageSetup_Appearances_Small.Image = CType(resources.GetObject("Appearance4.Image"), Object)
    tcbPageSetup.SharedProps.AppearancesSmall.Appearance = tcbPageSetup_Appearances_Small
    tcbPageSetup.SharedProps.Caption = "页面设置"
    tcbPageSetup.SharedProps.Category = "mnuFile"
    tcbPageSetup.SharedProps.ToolTipText = "页面设置"
    tcbExportData.SharedProps.Caption = "导出数据"
    tcbExportData.SharedProps.Category = "mnuFile"
    tcbExportData.SharedProps.ToolTipText = "导出数据"
    tcbClose_Appearances_Small.Image = CType(resources.GetObject("Appearance5.Image"), Object)
    tcbClose.SharedProps.AppearancesSmall.Appearance = tcbClose_Appearances_Small
    tcbClose.SharedProps.Caption = "关闭(&C)"
    tcbClose.SharedProps.Category = "mnuFile"
    tcbClose.SharedProps.Shortcut = System.Windows.Forms.Shortcut.AltF4
    tcbClose.SharedProps.ToolTipText = "关闭"
    tcbAddNew_Appearances_Small.Image = CType(resources.GetObject("Appearance6.Image"), Object)
    tcbAddNew.SharedProps.AppearancesSmall.Appearance = tcbAddNew_Appearances_Small
    tcbAddNew.SharedProps.Caption = "新增(&N)"
    tcbAddNew.SharedProps.Category = "mnuEdit"
    tcbAddNew.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlN
    tcbAddNew.SharedProps.ToolTipText = "新增"
    tcbModify_Appearances_Small.Image = CType(resources.GetObject("Appearance7.Image"), Object)
    tcbModify.SharedProps.AppearancesSmall.Appearance = tcbModify_Appearances_Small
    tcbModify.SharedProps.Caption = "修改(&M)"
    tcbModify.SharedProps.Category = "mnuEdit"
    tcbModify.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlM
    tcbModify.SharedProps.ToolTipText = "修改"
    tcbDelete_Appearances_Small.Image = CType(resources.GetObject("Appearance8.Image"), Object)
    tcbDelete.SharedProps.AppearancesSmall.Appearance = tcbDelete_Appearances_Small
    tcbDelete.SharedProps.Caption = "删除(&D)"
    tcbDelete.SharedProps.Category = "mnuEdit"
    tcbDelete.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlD
    tcbDelete.SharedProps.ToolTipText = "删除"
    tcbView_Appearances_Small.Image = CType(resources.GetObject("Appearance9.Image"), Object)
    tcbView.SharedProps.AppearancesSmall.Appearance = tcbView_Appearances_Small
    tcbView.SharedProps.Caption = "查看(&V)"
    tcbView.SharedProps.Category = "mnuEdit"
    tcbView.SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
    tcbView.SharedProps.ToolTipText = "查看"
    tcbSelectAll.SharedProps.Caption = "全选(&A)"
    tcbSelectAll.SharedProps.Category = "mnuEdit"
    tcbSelectAll.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlA
    tcbSelectAll.SharedProps.ToolTipText = "全选"
    tcbCopyVS.SharedProps.Caption = "复制选择区域(C)"
    tcbCopyVS.SharedProps.Category = "mnuEdit"
    tcbCopyVS.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlC
    tcbCopyVS.SharedProps.ToolTipText = "复制选择区域"
    tcbFindNext_Appearances_Small.Image = CType(resources.GetObject("Appearance10.Image"), Object)
    tcbFindNext.SharedProps.AppearancesSmall.Appearance = tcbFindNext_Appearances_Small
    tcbFindNext.SharedProps.Caption = "查找下一个(&N)"
    tcbFindNext.SharedProps.Category = "mnuView"
    tcbFindNext.SharedProps.ToolTipText = "查找下一个"
    tcbFindPrevious_Appearances_Small.Image = CType(resources.GetObject("Appearance11.Image"), Object)
    tcbFindPrevious.SharedProps.AppearancesSmall.Appearance = tcbFindPrevious_Appearances_Small
    tcbFindPrevious.SharedProps.Caption = "查找上一个(&P)"
    tcbFindPrevious.SharedProps.Category = "mnuView"
    tcbFindPrevious.SharedProps.ToolTipText = "查找上一个"
    tcbRefresh_Appearances_Small.Image = CType(resources.GetObject("Appearance12.Image"), Object)
    tcbRefresh.SharedProps.AppearancesSmall.Appearance = tcbRefresh_Appearances_Small
    tcbRefresh.SharedProps.Caption = "刷新(&R)"
    tcbRefresh.SharedProps.Category = "mnuView"
    tcbRefresh.SharedProps.Shortcut = System.Windows.Forms.Shortcut.F5
    tcbRefresh.SharedProps.ToolTipText = "刷新"
    tcbAutoSizeColWidth.SharedProps.Caption = "自动调整列宽(&W)..."
    tcbAutoSizeColWidth.SharedProps.Category = "mnuFormat"
    tcbAutoSizeColWidth.SharedProps.ToolTipText = "自动调整列宽"
    tcbResetFormat.SharedProps.Caption = "所有格式恢复工厂设置"
    tcbResetFormat.SharedProps.Category = "mnuFormat"
    tcbResetFormat.SharedProps.ToolTipText = "所有格式恢复工厂设置"
    tcbContent_Appearances_Small.Image = CType(resources.GetObject("Appearance13.Image"), Object)
    tcbContent.SharedProps.AppearancesSmall.Appearance = tcbContent_Appearances_Small
    tcbContent.SharedProps.Caption = "目录(&C)"
    tcbContent.SharedProps.Category = "mnuHelp"
    tcbContent.SharedProps.ToolTipText = "目录"
    tcbIndex_Appearances_Small.Image = CType(resources.GetObject("Appearance14.Image"), Object)
    tcbIndex.SharedProps.AppearancesSmall.Appearance = tcbIndex_Appearances_Small
    tcbIndex.SharedProps.Caption = "索引(&I)"
    tcbIndex.SharedProps.Category = "mnuHelp"
    tcbIndex.SharedProps.ToolTipText = "索引"
    tcbAbout.SharedProps.Caption = "关于(&A)..."
    tcbAbout.SharedProps.Category = "mnuHelp"
    tcbAbout.SharedProps.ToolTipText = "关于..."
    mbrMainFile.SharedProps.Caption = "文件(&F)"
    mbrMainFile.SharedProps.Category = "mnuMain"
    mbrPageSetup.InstanceProps.IsFirstInGroup = True
    mbrFormatList.InstanceProps.IsFirstInGroup = True
    mbrExportData.InstanceProps.IsFirstInGroup = True
    mbrClose.InstanceProps.IsFirstInGroup = True
    mbrMainFile.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {mbrPrint, mbrPreview, mbrPageSetup, mbrFormatList, mbrExportData, mbrClose})
    mbrMainEdit.SharedProps.Caption = "编辑(&E)"
    mbrMainEdit.SharedProps.Category = "mnuMain"
    mbrView.InstanceProps.IsFirstInGroup = True
    mbrSelectAll.InstanceProps.IsFirstInGroup = True
    mbrMainEdit.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {mbrAddNew, mbrModify, mbrDelete, mbrView, mbrSelectAll, mbrCopyVS})
    mbrMainView.SharedProps.Caption = "视图(&V)"
    mbrMainView.SharedProps.Category = "mnuMain"
    mbrFilter.InstanceProps.IsFirstInGroup = True
    mbrSort.InstanceProps.IsFirstInGroup = True
    mbrRefresh.InstanceProps.IsFirstInGroup = True
    mbrMainView.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {mbrFind, mbrFilter, mbrSort, mbrRefresh})
    mbrMainFormat.SharedProps.Caption = "格式(&T)"
    mbrMainFormat.SharedProps.Category = "mnuMain"
    mbrResetFormat.InstanceProps.IsFirstInGroup = True
    mbrMainFormat.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {mbrAutoSizeColWidth, mbrResetFormat})
    mbrMainHelp.SharedProps.Caption = "帮助(&H)"
    mbrMainHelp.SharedProps.Category = "mnuMain"
    mbrAbout.InstanceProps.IsFirstInGroup = True
    mbrMainHelp.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {mbrContent, mbrIndex, mbrAbout})
    tlsSpring.SharedProps.Spring = True
    PrintFormat_Appearances_Small.Image = CType(resources.GetObject("Appearance15.Image"), Object)
    PrintFormat.SharedProps.AppearancesSmall.Appearance = PrintFormat_Appearances_Small
    PrintFormat.SharedProps.Caption = "报表格式"
    PrintFormat.SharedProps.Category = "mnuFile"
    Find_Appearances_Small.Image = CType(resources.GetObject("Appearance16.Image"), Object)
    tcbFind.SharedProps.AppearancesSmall.Appearance = Find_Appearances_Small
    tcbFind.SharedProps.Caption = "查找(&F)"
    tcbFind.SharedProps.Category = "mnuView"
    tcbFind.SharedProps.ToolTipText = "查找"
    Filter_Appearances_Small.Image = CType(resources.GetObject("Appearance17.Image"), Object)
    tcbFilter.SharedProps.AppearancesSmall.Appearance = Filter_Appearances_Small
    tcbFilter.SharedProps.Caption = "过滤(&L)"
    tcbFilter.SharedProps.Category = "mnuView"
    tcbFilter.SharedProps.ToolTipText = "过滤"
    Sort_Appearances_Small.Image = CType(resources.GetObject("Appearance18.Image"), Object)
    tcbSort.SharedProps.AppearancesSmall.Appearance = Sort_Appearances_Small
    tcbSort.SharedProps.Caption = "排序(&S)"
    tcbSort.SharedProps.Category = "mnuView"
    tcbSort.SharedProps.ToolTipText = "排序"
    Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {tcbPrint, tcbPreview, tcbPageSetup, tcbExportData, tcbClose, tcbAddNew, tcbModify, tcbDelete, tcbView, tcbSelectAll, tcbCopyVS, tcbFindNext, tcbFindPrevious, tcbRefresh, tcbAutoSizeColWidth, tcbResetFormat, tcbContent, tcbIndex, tcbAbout, mbrMainFile, mbrMainEdit, mbrMainView, mbrMainFormat, mbrMainHelp, tlsSpring, PrintFormat, tcbFind, tcbFilter, tcbSort})
    '
    '_frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left
    '
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left.Name = "_frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left"
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 371)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
    '
    '_frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right
    '
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(784, 50)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right.Name = "_frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right"
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 371)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
    '
    '_frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top
    '
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top.Name = "_frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top"
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(784, 50)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
    '
    '_frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom
    '
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 421)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom.Name = "_frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom"
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(784, 0)
    Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
    '
    'pnlRTop
    '
    Me.pnlRTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.pnlRTop.Controls.Add(Me.chkIsLimitToSupplyAmount)
    Me.pnlRTop.Controls.Add(Me.Label22)
    Me.pnlRTop.Controls.Add(Me.ueSupplyForDays)
    Me.pnlRTop.Controls.Add(Me.txtPrepayCardNo)
    Me.pnlRTop.Controls.Add(Me.Label2)
    Me.pnlRTop.Controls.Add(Me.Label8)
    Me.pnlRTop.Controls.Add(Me.txtTelCode)
    Me.pnlRTop.Controls.Add(Me.Label9)
    Me.pnlRTop.Controls.Add(Me.ucmbBusiType)
    Me.pnlRTop.Controls.Add(Me.Label10)
    Me.pnlRTop.Controls.Add(Me.txtCustomerName)
    Me.pnlRTop.Controls.Add(Me.Label11)
    Me.pnlRTop.Controls.Add(Me.txtSalesName)
    Me.pnlRTop.Controls.Add(Me.txtDocSalesName)
    Me.pnlRTop.Controls.Add(Me.Label12)
    Me.pnlRTop.Controls.Add(Me.txtTelSalesName)
    Me.pnlRTop.Controls.Add(Me.Label13)
    Me.pnlRTop.Controls.Add(Me.Label14)
    Me.pnlRTop.Controls.Add(Me.txtOrderID)
    Me.pnlRTop.Controls.Add(Me.Label20)
    Me.pnlRTop.Controls.Add(Me.ueToSupplyLower)
    Me.pnlRTop.Controls.Add(Me.ueToSupplyUpper)
    Me.pnlRTop.Controls.Add(Me.lblPrepayCardPeriod)
    Me.pnlRTop.Controls.Add(Me.Label23)
    Me.pnlRTop.Controls.Add(Me.btnRefreshPeriod)
    Me.pnlRTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlRTop.Location = New System.Drawing.Point(0, 0)
    Me.pnlRTop.Name = "pnlRTop"
    Me.pnlRTop.Size = New System.Drawing.Size(784, 112)
    Me.pnlRTop.TabIndex = 0
    '
    'chkIsLimitToSupplyAmount
    '
    Me.chkIsLimitToSupplyAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.chkIsLimitToSupplyAmount.Location = New System.Drawing.Point(536, 56)
    Me.chkIsLimitToSupplyAmount.Name = "chkIsLimitToSupplyAmount"
    Me.chkIsLimitToSupplyAmount.Size = New System.Drawing.Size(112, 24)
    Me.chkIsLimitToSupplyAmount.TabIndex = 45
    Me.chkIsLimitToSupplyAmount.Text = "待充金额范围："
    '
    'Label22
    '
    Me.Label22.Location = New System.Drawing.Point(536, 8)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(88, 21)
    Me.Label22.TabIndex = 41
    Me.Label22.Text = "当前帐期(&P)："
    Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ueSupplyForDays
    '
    Appearance4.TextHAlign = Infragistics.Win.HAlign.Center
    Appearance4.TextVAlign = Infragistics.Win.VAlign.Middle
    Me.ueSupplyForDays.Appearance = Appearance4
    Me.ueSupplyForDays.AutoSize = False
    Me.ueSupplyForDays.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.ueSupplyForDays.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
    Me.ueSupplyForDays.FormatString = "0"
    Me.ueSupplyForDays.Location = New System.Drawing.Point(656, 32)
    Me.ueSupplyForDays.MaxValue = 30
    Me.ueSupplyForDays.MinValue = 0
    Me.ueSupplyForDays.Name = "ueSupplyForDays"
    Me.ueSupplyForDays.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.ueSupplyForDays.Size = New System.Drawing.Size(120, 21)
    Me.ueSupplyForDays.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
    Me.ueSupplyForDays.TabIndex = 44
    Me.ueSupplyForDays.Value = 1
    '
    'txtPrepayCardNo
    '
    Me.txtPrepayCardNo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.txtPrepayCardNo.Location = New System.Drawing.Point(384, 8)
    Me.txtPrepayCardNo.Name = "txtPrepayCardNo"
    Me.txtPrepayCardNo.Size = New System.Drawing.Size(120, 21)
    Me.txtPrepayCardNo.TabIndex = 34
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(272, 8)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(104, 21)
    Me.Label2.TabIndex = 33
    Me.Label2.Text = "预付费卡号(&N)："
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label8
    '
    Me.Label8.Location = New System.Drawing.Point(8, 56)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(88, 21)
    Me.Label8.TabIndex = 29
    Me.Label8.Text = "主叫号码(&T)："
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtTelCode
    '
    Me.txtTelCode.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.txtTelCode.Location = New System.Drawing.Point(120, 56)
    Me.txtTelCode.Name = "txtTelCode"
    Me.txtTelCode.Size = New System.Drawing.Size(120, 21)
    Me.txtTelCode.TabIndex = 30
    '
    'Label9
    '
    Me.Label9.Location = New System.Drawing.Point(8, 8)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(88, 21)
    Me.Label9.TabIndex = 25
    Me.Label9.Text = "业务种类(&B)："
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ucmbBusiType
    '
    Me.ucmbBusiType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.ucmbBusiType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
    Me.ucmbBusiType.Location = New System.Drawing.Point(120, 8)
    Me.ucmbBusiType.Name = "ucmbBusiType"
    Me.ucmbBusiType.Size = New System.Drawing.Size(120, 21)
    Me.ucmbBusiType.TabIndex = 26
    '
    'Label10
    '
    Me.Label10.Location = New System.Drawing.Point(8, 80)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(88, 21)
    Me.Label10.TabIndex = 31
    Me.Label10.Text = "客户名称(&T)："
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtCustomerName
    '
    Me.txtCustomerName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.txtCustomerName.Location = New System.Drawing.Point(120, 80)
    Me.txtCustomerName.Name = "txtCustomerName"
    Me.txtCustomerName.Size = New System.Drawing.Size(120, 21)
    Me.txtCustomerName.TabIndex = 32
    '
    'Label11
    '
    Me.Label11.Location = New System.Drawing.Point(272, 32)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(104, 21)
    Me.Label11.TabIndex = 35
    Me.Label11.Text = "业务员名称(&T)："
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtSalesName
    '
    Me.txtSalesName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.txtSalesName.Location = New System.Drawing.Point(384, 32)
    Me.txtSalesName.Name = "txtSalesName"
    Me.txtSalesName.Size = New System.Drawing.Size(120, 21)
    Me.txtSalesName.TabIndex = 36
    '
    'txtDocSalesName
    '
    Me.txtDocSalesName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.txtDocSalesName.Location = New System.Drawing.Point(384, 56)
    Me.txtDocSalesName.Name = "txtDocSalesName"
    Me.txtDocSalesName.Size = New System.Drawing.Size(120, 21)
    Me.txtDocSalesName.TabIndex = 38
    '
    'Label12
    '
    Me.Label12.Location = New System.Drawing.Point(272, 56)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(104, 21)
    Me.Label12.TabIndex = 37
    Me.Label12.Text = "跟单员名称(&T)："
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtTelSalesName
    '
    Me.txtTelSalesName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.txtTelSalesName.Location = New System.Drawing.Point(384, 80)
    Me.txtTelSalesName.Name = "txtTelSalesName"
    Me.txtTelSalesName.Size = New System.Drawing.Size(120, 21)
    Me.txtTelSalesName.TabIndex = 40
    '
    'Label13
    '
    Me.Label13.Location = New System.Drawing.Point(272, 80)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(104, 21)
    Me.Label13.TabIndex = 39
    Me.Label13.Text = "约洽员名称(&T)："
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label14
    '
    Me.Label14.Location = New System.Drawing.Point(8, 32)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(88, 21)
    Me.Label14.TabIndex = 27
    Me.Label14.Text = "订单编号(&T)："
    Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txtOrderID
    '
    Me.txtOrderID.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.txtOrderID.Location = New System.Drawing.Point(120, 32)
    Me.txtOrderID.Name = "txtOrderID"
    Me.txtOrderID.Size = New System.Drawing.Size(120, 21)
    Me.txtOrderID.TabIndex = 28
    '
    'Label20
    '
    Me.Label20.Location = New System.Drawing.Point(536, 32)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(104, 21)
    Me.Label20.TabIndex = 43
    Me.Label20.Text = "充值天数(&S)："
    Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ueToSupplyLower
    '
    UltraNumericEditor2.TextHAlign = Infragistics.Win.HAlign.Center
    UltraNumericEditor2.TextVAlign = Infragistics.Win.VAlign.Middle
    Me.ueToSupplyLower.Appearance = UltraNumericEditor2
    Me.ueToSupplyLower.AutoSize = False
    Me.ueToSupplyLower.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.ueToSupplyLower.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
    Me.ueToSupplyLower.FormatString = ""
    Me.ueToSupplyLower.Location = New System.Drawing.Point(656, 56)
    Me.ueToSupplyLower.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
    Me.ueToSupplyLower.MaxValue = 9999999.99
    Me.ueToSupplyLower.MinValue = -9999999.99
    Me.ueToSupplyLower.Name = "ueToSupplyLower"
    Me.ueToSupplyLower.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
    Me.ueToSupplyLower.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.ueToSupplyLower.Size = New System.Drawing.Size(120, 21)
    Me.ueToSupplyLower.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
    Me.ueToSupplyLower.TabIndex = 46
    '
    'ueToSupplyUpper
    '
    Appearance5.TextHAlign = Infragistics.Win.HAlign.Center
    Appearance5.TextVAlign = Infragistics.Win.VAlign.Middle
    Me.ueToSupplyUpper.Appearance = Appearance5
    Me.ueToSupplyUpper.AutoSize = False
    Me.ueToSupplyUpper.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.ueToSupplyUpper.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
    Me.ueToSupplyUpper.FormatString = ""
    Me.ueToSupplyUpper.Location = New System.Drawing.Point(656, 80)
    Me.ueToSupplyUpper.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
    Me.ueToSupplyUpper.MaxValue = 9999999.99
    Me.ueToSupplyUpper.MinValue = -9999999.99
    Me.ueToSupplyUpper.Name = "ueToSupplyUpper"
    Me.ueToSupplyUpper.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
    Me.ueToSupplyUpper.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.ueToSupplyUpper.Size = New System.Drawing.Size(120, 21)
    Me.ueToSupplyUpper.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
    Me.ueToSupplyUpper.TabIndex = 48
    '
    'lblPrepayCardPeriod
    '
    Me.lblPrepayCardPeriod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblPrepayCardPeriod.Location = New System.Drawing.Point(656, 8)
    Me.lblPrepayCardPeriod.Name = "lblPrepayCardPeriod"
    Me.lblPrepayCardPeriod.Size = New System.Drawing.Size(96, 21)
    Me.lblPrepayCardPeriod.TabIndex = 42
    Me.lblPrepayCardPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label23
    '
    Me.Label23.Location = New System.Drawing.Point(536, 80)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(112, 21)
    Me.Label23.TabIndex = 47
    Me.Label23.Text = "至"
    Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'btnRefreshPeriod
    '
    Me.btnRefreshPeriod.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.btnRefreshPeriod.Image = CType(resources.GetObject("btnRefreshPeriod.Image"), System.Drawing.Image)
    Me.btnRefreshPeriod.Location = New System.Drawing.Point(752, 8)
    Me.btnRefreshPeriod.Name = "btnRefreshPeriod"
    Me.btnRefreshPeriod.Size = New System.Drawing.Size(21, 21)
    Me.btnRefreshPeriod.TabIndex = 4
    Me.btnRefreshPeriod.TabStop = False
    Me.ToolTip1.SetToolTip(Me.btnRefreshPeriod, "重新获取当前台帐日期")
    '
    'btnRefreshStatus
    '
    Me.btnRefreshStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.btnRefreshStatus.Image = CType(resources.GetObject("btnRefreshStatus.Image"), System.Drawing.Image)
    Me.btnRefreshStatus.Location = New System.Drawing.Point(368, 8)
    Me.btnRefreshStatus.Name = "btnRefreshStatus"
    Me.btnRefreshStatus.Size = New System.Drawing.Size(21, 21)
    Me.btnRefreshStatus.TabIndex = 18
    Me.btnRefreshStatus.TabStop = False
    Me.ToolTip1.SetToolTip(Me.btnRefreshStatus, "刷新使用情况")
    '
    'btnViewOrder
    '
    Me.btnViewOrder.FlatStyle = System.Windows.Forms.FlatStyle.Popup
    Me.btnViewOrder.Image = CType(resources.GetObject("btnViewOrder.Image"), System.Drawing.Image)
    Me.btnViewOrder.Location = New System.Drawing.Point(288, 8)
    Me.btnViewOrder.Name = "btnViewOrder"
    Me.btnViewOrder.Size = New System.Drawing.Size(21, 21)
    Me.btnViewOrder.TabIndex = 17
    Me.btnViewOrder.TabStop = False
    Me.ToolTip1.SetToolTip(Me.btnViewOrder, "查看订单")
    '
    'pnlRight
    '
    Me.pnlRight.Controls.Add(Me.pnlRBottom)
    Me.pnlRight.Controls.Add(Me.Splitter3)
    Me.pnlRight.Controls.Add(Me.pnlRTop)
    Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlRight.Location = New System.Drawing.Point(0, 50)
    Me.pnlRight.Name = "pnlRight"
    Me.pnlRight.Size = New System.Drawing.Size(784, 371)
    Me.pnlRight.TabIndex = 14
    '
    'pnlRBottom
    '
    Me.pnlRBottom.Controls.Add(Me.TabControl1)
    Me.pnlRBottom.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlRBottom.Location = New System.Drawing.Point(0, 116)
    Me.pnlRBottom.Name = "pnlRBottom"
    Me.pnlRBottom.Size = New System.Drawing.Size(784, 255)
    Me.pnlRBottom.TabIndex = 1
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TabControl1.Location = New System.Drawing.Point(0, 0)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(784, 255)
    Me.TabControl1.TabIndex = 1
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.vslst)
    Me.TabPage1.DockPadding.All = 4
    Me.TabPage1.Location = New System.Drawing.Point(4, 21)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Size = New System.Drawing.Size(776, 230)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "待充值预付费卡列表维护"
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.vsStatus)
    Me.TabPage2.Controls.Add(Me.btnRefreshStatus)
    Me.TabPage2.Controls.Add(Me.btnViewOrder)
    Me.TabPage2.Controls.Add(Me.txtPrepayCardNo2)
    Me.TabPage2.Controls.Add(Me.Label1)
    Me.TabPage2.DockPadding.Bottom = 4
    Me.TabPage2.DockPadding.Left = 4
    Me.TabPage2.DockPadding.Right = 4
    Me.TabPage2.DockPadding.Top = 40
    Me.TabPage2.Location = New System.Drawing.Point(4, 21)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Size = New System.Drawing.Size(776, 230)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "预付费卡使用情况"
    '
    'vsStatus
    '
    Me.vsStatus.AllowEditing = False
    Me.vsStatus.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
    Me.vsStatus.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn
    Me.vsStatus.ColumnInfo = "9,0,0,0,0,75,Columns:0{Caption:""订单编号"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab & _
    "1{Caption:""签单日期"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab & _
    "2{Caption:""订单状态"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab & _
    "3{Caption:""客户代码"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab & _
    "4{Caption:""客户名称"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab & _
    "5{Caption:""约洽员"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab & _
    "6{Caption:""跟单员"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab & _
    "7{Caption:""业务员"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab & _
    "8{Caption:""主叫电话"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & vbTab
    Me.vsStatus.Dock = System.Windows.Forms.DockStyle.Fill
    Me.vsStatus.ExtendLastCol = True
    Me.vsStatus.Location = New System.Drawing.Point(4, 40)
    Me.vsStatus.Name = "vsStatus"
    Me.vsStatus.Rows.Count = 1
    Me.vsStatus.Size = New System.Drawing.Size(768, 186)
    Me.vsStatus.TabIndex = 19
    '
    'txtPrepayCardNo2
    '
    Me.txtPrepayCardNo2.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
    Me.txtPrepayCardNo2.Location = New System.Drawing.Point(112, 8)
    Me.txtPrepayCardNo2.Name = "txtPrepayCardNo2"
    Me.txtPrepayCardNo2.Size = New System.Drawing.Size(128, 21)
    Me.txtPrepayCardNo2.TabIndex = 4
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(8, 8)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(104, 21)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "预付费卡号(&N)："
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Splitter3
    '
    Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
    Me.Splitter3.Location = New System.Drawing.Point(0, 112)
    Me.Splitter3.Name = "Splitter3"
    Me.Splitter3.Size = New System.Drawing.Size(784, 4)
    Me.Splitter3.TabIndex = 8
    Me.Splitter3.TabStop = False
    '
    'frmPrepayCardToSupplyListForm2
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.ClientSize = New System.Drawing.Size(784, 421)
    Me.Controls.Add(Me.pnlRight)
    Me.Controls.Add(Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Left)
    Me.Controls.Add(Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Right)
    Me.Controls.Add(Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Top)
    Me.Controls.Add(Me._frmPrepayCardToSupplyListForm2_Toolbars_Dock_Area_Bottom)
    Me.Name = "frmPrepayCardToSupplyListForm2"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "待充值预付费卡计算表2"
    CType(Me.vslst, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlRTop.ResumeLayout(False)
    CType(Me.ueSupplyForDays, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtDocSalesName, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ueToSupplyLower, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ueToSupplyUpper, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlRight.ResumeLayout(False)
    Me.pnlRBottom.ResumeLayout(False)
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.TabPage2.ResumeLayout(False)
    CType(Me.vsStatus, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPrepayCardNo2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
