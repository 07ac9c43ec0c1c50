Imports User.ColumnWidthSetter
Imports User.PSNote
Imports ReportSetup

Imports Infragistics.Win.UltraWinToolbars

Partial Public Class frmPrepayCardToSupplyListForm
    Inherits System.Windows.Forms.Form
	Implements IPSRecordListForm


#Region " Windows 窗体设计器生成的代码 "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool46 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool
        Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool
        Dim PopupControlContainerTool8 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool9 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool10 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool11 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool12 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool13 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool14 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool15 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool16 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool17 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool18 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool19 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool8 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool9 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim PopupMenuTool10 As Infragistics.Win.UltraWinToolbars.PopupMenuTool
        Dim resources As System.Resources.ResourceManager
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
        PopupMenuTool1 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        PopupMenuTool2 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        PopupMenuTool3 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        PopupMenuTool4 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        PopupMenuTool5 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Toolbar")
        ButtonTool2 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        ButtonTool5 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        ButtonTool8 = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        ButtonTool11 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        ButtonTool17 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        ButtonTool18 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        ButtonTool19 = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        PopupControlContainerTool8 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        PopupControlContainerTool12 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        PopupControlContainerTool13 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        PopupControlContainerTool14 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        LabelTool1 = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        ButtonTool20 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        LabelTool2 = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        ButtonTool21 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        ButtonTool1 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Appearance2 = New Infragistics.Win.Appearance()
        resources = New System.Resources.ResourceManager(GetType(frmPrepayCardToSupplyListForm))
        ButtonTool3 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Appearance3 = New Infragistics.Win.Appearance()
        ButtonTool4 = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Appearance4 = New Infragistics.Win.Appearance()
        ButtonTool6 = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        ButtonTool7 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Appearance5 = New Infragistics.Win.Appearance()
        ButtonTool9 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Appearance6 = New Infragistics.Win.Appearance()
        ButtonTool10 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Appearance7 = New Infragistics.Win.Appearance()
        ButtonTool12 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Appearance8 = New Infragistics.Win.Appearance()
        ButtonTool13 = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Appearance9 = New Infragistics.Win.Appearance()
        ButtonTool14 = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        ButtonTool16 = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        ButtonTool22 = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindNext")
        Appearance10 = New Infragistics.Win.Appearance()
        ButtonTool23 = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindPrevious")
        Appearance11 = New Infragistics.Win.Appearance()
        ButtonTool24 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Appearance12 = New Infragistics.Win.Appearance()
        ButtonTool25 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        ButtonTool26 = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        ButtonTool27 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Appearance13 = New Infragistics.Win.Appearance()
        ButtonTool28 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Appearance14 = New Infragistics.Win.Appearance()
        ButtonTool29 = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        PopupMenuTool6 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        ButtonTool30 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        ButtonTool31 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        ButtonTool32 = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        PopupControlContainerTool16 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        ButtonTool33 = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        ButtonTool34 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        PopupMenuTool7 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        ButtonTool35 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        ButtonTool36 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        ButtonTool37 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        ButtonTool38 = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        ButtonTool39 = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        ButtonTool40 = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        PopupMenuTool8 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        PopupControlContainerTool15 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        PopupControlContainerTool17 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        PopupControlContainerTool18 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        ButtonTool41 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        PopupMenuTool9 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        ButtonTool42 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        ButtonTool43 = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        PopupMenuTool10 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        ButtonTool44 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        ButtonTool45 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        ButtonTool46 = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        LabelTool3 = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        PopupControlContainerTool9 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Appearance15 = New Infragistics.Win.Appearance()
        PopupControlContainerTool10 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Appearance16 = New Infragistics.Win.Appearance()
        PopupControlContainerTool11 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Appearance17 = New Infragistics.Win.Appearance()
        PopupControlContainerTool19 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Appearance18 = New Infragistics.Win.Appearance()
        Appearance19 = New Infragistics.Win.Appearance()
        Appearance20 = New Infragistics.Win.Appearance()
        Appearance21 = New Infragistics.Win.Appearance()
        Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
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
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Me.uMenu.Appearance = Appearance1
        Me.uMenu.DesignerFlags = 1
        Me.uMenu.DockWithinContainer = Me
        Me.uMenu.ImageTransparentColor = System.Drawing.Color.Silver
        Me.uMenu.ShowFullMenusDelay = 500
        Me.uMenu.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2000
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.IsMainMenuBar = True
        UltraToolbar1.Text = "菜单"
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool2, PopupMenuTool3, PopupMenuTool4, PopupMenuTool5})
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 1
        UltraToolbar2.Text = "工具条"
        ButtonTool8.InstanceProps.IsFirstInGroup = True
        ButtonTool11.InstanceProps.IsFirstInGroup = True
        ButtonTool19.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool12.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool13.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool14.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.Width = 25
        LabelTool2.InstanceProps.Width = 25
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, ButtonTool5, ButtonTool8, ButtonTool11, ButtonTool17, ButtonTool18, ButtonTool19, PopupControlContainerTool8, PopupControlContainerTool12, PopupControlContainerTool13, PopupControlContainerTool14, LabelTool1, ButtonTool20, LabelTool2, ButtonTool21})
        Me.uMenu.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar2})
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        ButtonTool1.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool1.SharedProps.Caption = "打印(&P)"
        ButtonTool1.SharedProps.Category = "mnuFile"
        ButtonTool1.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        ButtonTool1.SharedProps.ToolTipText = "打印"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        ButtonTool3.SharedProps.AppearancesSmall.Appearance = Appearance3
        ButtonTool3.SharedProps.Caption = "打印预览(&V)"
        ButtonTool3.SharedProps.Category = "mnuFile"
        ButtonTool3.SharedProps.ToolTipText = "打印预览"
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance4
        ButtonTool4.SharedProps.Caption = "页面设置"
        ButtonTool4.SharedProps.Category = "mnuFile"
        ButtonTool4.SharedProps.ToolTipText = "页面设置"
        ButtonTool6.SharedProps.Caption = "导出数据"
        ButtonTool6.SharedProps.Category = "mnuFile"
        ButtonTool6.SharedProps.ToolTipText = "导出数据"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        ButtonTool7.SharedProps.AppearancesSmall.Appearance = Appearance5
        ButtonTool7.SharedProps.Caption = "关闭(&C)"
        ButtonTool7.SharedProps.Category = "mnuFile"
        ButtonTool7.SharedProps.Shortcut = System.Windows.Forms.Shortcut.AltF4
        ButtonTool7.SharedProps.ToolTipText = "关闭"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        ButtonTool9.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool9.SharedProps.Caption = "新增(&N)"
        ButtonTool9.SharedProps.Category = "mnuEdit"
        ButtonTool9.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        ButtonTool9.SharedProps.ToolTipText = "新增"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        ButtonTool10.SharedProps.AppearancesSmall.Appearance = Appearance7
        ButtonTool10.SharedProps.Caption = "修改(&M)"
        ButtonTool10.SharedProps.Category = "mnuEdit"
        ButtonTool10.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        ButtonTool10.SharedProps.ToolTipText = "修改"
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        ButtonTool12.SharedProps.AppearancesSmall.Appearance = Appearance8
        ButtonTool12.SharedProps.Caption = "删除(&D)"
        ButtonTool12.SharedProps.Category = "mnuEdit"
        ButtonTool12.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        ButtonTool12.SharedProps.ToolTipText = "删除"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        ButtonTool13.SharedProps.AppearancesSmall.Appearance = Appearance9
        ButtonTool13.SharedProps.Caption = "查看(&V)"
        ButtonTool13.SharedProps.Category = "mnuEdit"
        ButtonTool13.SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
        ButtonTool13.SharedProps.ToolTipText = "查看"
        ButtonTool14.SharedProps.Caption = "全选(&A)"
        ButtonTool14.SharedProps.Category = "mnuEdit"
        ButtonTool14.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        ButtonTool14.SharedProps.ToolTipText = "全选"
        ButtonTool16.SharedProps.Caption = "复制选择区域(C)"
        ButtonTool16.SharedProps.Category = "mnuEdit"
        ButtonTool16.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        ButtonTool16.SharedProps.ToolTipText = "复制选择区域"
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        ButtonTool22.SharedProps.AppearancesSmall.Appearance = Appearance10
        ButtonTool22.SharedProps.Caption = "查找下一个(&N)"
        ButtonTool22.SharedProps.Category = "mnuView"
        ButtonTool22.SharedProps.ToolTipText = "查找下一个"
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        ButtonTool23.SharedProps.AppearancesSmall.Appearance = Appearance11
        ButtonTool23.SharedProps.Caption = "查找上一个(&P)"
        ButtonTool23.SharedProps.Category = "mnuView"
        ButtonTool23.SharedProps.ToolTipText = "查找上一个"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        ButtonTool24.SharedProps.AppearancesSmall.Appearance = Appearance12
        ButtonTool24.SharedProps.Caption = "刷新(&R)"
        ButtonTool24.SharedProps.Category = "mnuView"
        ButtonTool24.SharedProps.Shortcut = System.Windows.Forms.Shortcut.F5
        ButtonTool24.SharedProps.ToolTipText = "刷新"
        ButtonTool25.SharedProps.Caption = "自动调整列宽(&W)..."
        ButtonTool25.SharedProps.Category = "mnuFormat"
        ButtonTool25.SharedProps.ToolTipText = "自动调整列宽"
        ButtonTool26.SharedProps.Caption = "所有格式恢复工厂设置"
        ButtonTool26.SharedProps.Category = "mnuFormat"
        ButtonTool26.SharedProps.ToolTipText = "所有格式恢复工厂设置"
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        ButtonTool27.SharedProps.AppearancesSmall.Appearance = Appearance13
        ButtonTool27.SharedProps.Caption = "目录(&C)"
        ButtonTool27.SharedProps.Category = "mnuHelp"
        ButtonTool27.SharedProps.ToolTipText = "目录"
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        ButtonTool28.SharedProps.AppearancesSmall.Appearance = Appearance14
        ButtonTool28.SharedProps.Caption = "索引(&I)"
        ButtonTool28.SharedProps.Category = "mnuHelp"
        ButtonTool28.SharedProps.ToolTipText = "索引"
        ButtonTool29.SharedProps.Caption = "关于(&A)..."
        ButtonTool29.SharedProps.Category = "mnuHelp"
        ButtonTool29.SharedProps.ToolTipText = "关于..."
        PopupMenuTool6.SharedProps.Caption = "文件(&F)"
        PopupMenuTool6.SharedProps.Category = "mnuMain"
        ButtonTool32.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool16.InstanceProps.IsFirstInGroup = True
        ButtonTool33.InstanceProps.IsFirstInGroup = True
        ButtonTool34.InstanceProps.IsFirstInGroup = True
        PopupMenuTool6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool30, ButtonTool31, ButtonTool32, PopupControlContainerTool16, ButtonTool33, ButtonTool34})
        PopupMenuTool7.SharedProps.Caption = "编辑(&E)"
        PopupMenuTool7.SharedProps.Category = "mnuMain"
        ButtonTool38.InstanceProps.IsFirstInGroup = True
        ButtonTool39.InstanceProps.IsFirstInGroup = True
        PopupMenuTool7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool35, ButtonTool36, ButtonTool37, ButtonTool38, ButtonTool39, ButtonTool40})
        PopupMenuTool8.SharedProps.Caption = "视图(&V)"
        PopupMenuTool8.SharedProps.Category = "mnuMain"
        PopupControlContainerTool17.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool18.InstanceProps.IsFirstInGroup = True
        ButtonTool41.InstanceProps.IsFirstInGroup = True
        PopupMenuTool8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupControlContainerTool15, PopupControlContainerTool17, PopupControlContainerTool18, ButtonTool41})
        PopupMenuTool9.SharedProps.Caption = "格式(&T)"
        PopupMenuTool9.SharedProps.Category = "mnuMain"
        ButtonTool43.InstanceProps.IsFirstInGroup = True
        PopupMenuTool9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool42, ButtonTool43})
        PopupMenuTool10.SharedProps.Caption = "帮助(&H)"
        PopupMenuTool10.SharedProps.Category = "mnuMain"
        ButtonTool46.InstanceProps.IsFirstInGroup = True
        PopupMenuTool10.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool44, ButtonTool45, ButtonTool46})
        LabelTool3.SharedProps.Spring = True
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        PopupControlContainerTool9.SharedProps.AppearancesSmall.Appearance = Appearance15
        PopupControlContainerTool9.SharedProps.Caption = "报表格式"
        PopupControlContainerTool9.SharedProps.Category = "mnuFile"
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        PopupControlContainerTool10.SharedProps.AppearancesSmall.Appearance = Appearance16
        PopupControlContainerTool10.SharedProps.Caption = "查找(&F)"
        PopupControlContainerTool10.SharedProps.Category = "mnuView"
        PopupControlContainerTool10.SharedProps.ToolTipText = "查找"
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        PopupControlContainerTool11.SharedProps.AppearancesSmall.Appearance = Appearance17
        PopupControlContainerTool11.SharedProps.Caption = "过滤(&L)"
        PopupControlContainerTool11.SharedProps.Category = "mnuView"
        PopupControlContainerTool11.SharedProps.ToolTipText = "过滤"
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        PopupControlContainerTool19.SharedProps.AppearancesSmall.Appearance = Appearance18
        PopupControlContainerTool19.SharedProps.Caption = "排序(&S)"
        PopupControlContainerTool19.SharedProps.Category = "mnuView"
        PopupControlContainerTool19.SharedProps.ToolTipText = "排序"
        Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool3, ButtonTool4, ButtonTool6, ButtonTool7, ButtonTool9, ButtonTool10, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool16, ButtonTool22, ButtonTool23, ButtonTool24, ButtonTool25, ButtonTool26, ButtonTool27, ButtonTool28, ButtonTool29, PopupMenuTool6, PopupMenuTool7, PopupMenuTool8, PopupMenuTool9, PopupMenuTool10, LabelTool3, PopupControlContainerTool9, PopupControlContainerTool10, PopupControlContainerTool11, PopupControlContainerTool19})
        '
        '_frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left
        '
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left.Name = "_frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left"
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 371)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right
        '
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(784, 50)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right.Name = "_frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right"
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 371)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top
        '
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top.Name = "_frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top"
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(784, 50)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom
        '
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 421)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom.Name = "_frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom"
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(784, 0)
        Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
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
        Appearance19.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance19.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.ueSupplyForDays.Appearance = Appearance19
        Me.ueSupplyForDays.AutoSize = False
        Me.ueSupplyForDays.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.ueSupplyForDays.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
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
        Appearance20.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance20.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.ueToSupplyLower.Appearance = Appearance20
        Me.ueToSupplyLower.AutoSize = False
        Me.ueToSupplyLower.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.ueToSupplyLower.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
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
        Appearance21.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance21.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.ueToSupplyUpper.Appearance = Appearance21
        Me.ueToSupplyUpper.AutoSize = False
        Me.ueToSupplyUpper.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.ueToSupplyUpper.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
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
        Me.TabPage1.Text = "待充值预付费卡列表"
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
        Me.vsStatus.ColumnInfo = "9,0,0,0,0,75,Columns:0{Caption:""订单编号"";TextAlign:LeftCenter;TextAlignFixed:Cen" & _
        "terCenter;}" & Global.Microsoft.VisualBasic.vbTab & "1{Caption:""签单日期"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & Global.Microsoft.VisualBasic.vbTab & "2{Caption:""订单状态"";TextAlign:LeftCenter;TextAlignFixed" & _
        ":CenterCenter;}" & Global.Microsoft.VisualBasic.vbTab & "3{Caption:""客户代码"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & Global.Microsoft.VisualBasic.vbTab & "4{Caption:""客户名称"";TextAlign:LeftCenter;" & _
        "TextAlignFixed:CenterCenter;}" & Global.Microsoft.VisualBasic.vbTab & "5{Caption:""约洽员"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & Global.Microsoft.VisualBasic.vbTab & "6{Caption:""跟单员"";TextAlign:Lef" & _
        "tCenter;TextAlignFixed:CenterCenter;}" & Global.Microsoft.VisualBasic.vbTab & "7{Caption:""业务员"";TextAlign:LeftCenter;TextAlignFixed:CenterCenter;}" & Global.Microsoft.VisualBasic.vbTab & "8{Caption:""主叫电话"";TextAli" & _
        "gn:LeftCenter;TextAlignFixed:CenterCenter;}" & Global.Microsoft.VisualBasic.vbTab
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
        'frmPrepayCardToSupplyListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(784, 421)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmPrepayCardToSupplyListForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "待充值预付费卡计算表"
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

#End Region


End Class
