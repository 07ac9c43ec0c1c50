Option Strict Off
Option Explicit On

Partial Class frmPrepayCardDCSForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool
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
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool
        Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool
        Dim PopupControlContainerTool1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool2 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool3 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool4 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool5 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool6 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool7 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool8 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool9 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool10 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool11 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
        Dim PopupControlContainerTool12 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool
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
        PopupMenuTool3 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        PopupMenuTool4 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        PopupMenuTool5 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        PopupMenuTool6 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Toolbar")
        ButtonTool1 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        ButtonTool12 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        ButtonTool23 = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        ButtonTool34 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        ButtonTool41 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        ButtonTool42 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        ButtonTool43 = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        PopupControlContainerTool1 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        PopupControlContainerTool5 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        PopupControlContainerTool6 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        PopupControlContainerTool7 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        LabelTool1 = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        ButtonTool44 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        LabelTool2 = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        ButtonTool45 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        ButtonTool2 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Appearance11 = New Infragistics.Win.Appearance
        resources = New System.Resources.ResourceManager(GetType(frmPrepayCardDCSForm))
        ButtonTool3 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Appearance12 = New Infragistics.Win.Appearance
        ButtonTool4 = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Appearance13 = New Infragistics.Win.Appearance
        ButtonTool5 = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        ButtonTool6 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Appearance14 = New Infragistics.Win.Appearance
        ButtonTool7 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Appearance15 = New Infragistics.Win.Appearance
        ButtonTool8 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Appearance16 = New Infragistics.Win.Appearance
        ButtonTool9 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Appearance17 = New Infragistics.Win.Appearance
        ButtonTool10 = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Appearance18 = New Infragistics.Win.Appearance
        ButtonTool11 = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        ButtonTool13 = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        ButtonTool14 = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindNext")
        Appearance2 = New Infragistics.Win.Appearance
        ButtonTool15 = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindPrevious")
        Appearance3 = New Infragistics.Win.Appearance
        ButtonTool16 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Appearance4 = New Infragistics.Win.Appearance
        ButtonTool17 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        ButtonTool18 = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        ButtonTool19 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Appearance5 = New Infragistics.Win.Appearance
        ButtonTool20 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Appearance6 = New Infragistics.Win.Appearance
        ButtonTool21 = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        PopupMenuTool7 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        ButtonTool22 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        ButtonTool24 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        ButtonTool25 = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        PopupControlContainerTool8 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        ButtonTool26 = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        ButtonTool27 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        PopupMenuTool8 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        ButtonTool28 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        ButtonTool29 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        ButtonTool30 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        ButtonTool31 = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        ButtonTool32 = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        ButtonTool33 = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        PopupMenuTool9 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        PopupControlContainerTool9 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        PopupControlContainerTool10 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        PopupControlContainerTool11 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        ButtonTool35 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        PopupMenuTool10 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        ButtonTool36 = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        ButtonTool37 = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        PopupMenuTool2 = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        ButtonTool38 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        ButtonTool39 = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        ButtonTool40 = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        LabelTool3 = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        PopupControlContainerTool12 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Appearance7 = New Infragistics.Win.Appearance
        PopupControlContainerTool2 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Appearance8 = New Infragistics.Win.Appearance
        PopupControlContainerTool3 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Appearance9 = New Infragistics.Win.Appearance
        PopupControlContainerTool4 = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Appearance10 = New Infragistics.Win.Appearance
        Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.vsOrder = New ReportSetup.PSFlexGrid(Me.components)
        Me.vsTelCode = New ReportSetup.PSFlexGrid(Me.components)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlRTop = New System.Windows.Forms.Panel
        Me.txtOrderID = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtTelCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCustomerName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtDocSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTelSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPrepayCardNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label19 = New System.Windows.Forms.Label
        Me.udtBeginDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.txtSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.udtEndDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.pnlRBottom = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Splitter3 = New System.Windows.Forms.Splitter
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsTelCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRTop.SuspendLayout()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtBeginDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlRBottom.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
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
        Me.vslst.Location = New System.Drawing.Point(0, 0)
        Me.vslst.Name = "vslst"
        Me.vslst.Rows.Count = 1
        Me.vslst.Size = New System.Drawing.Size(792, 174)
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
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.IsMainMenuBar = True
        UltraToolbar1.Text = "菜单"
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool3, PopupMenuTool4, PopupMenuTool5, PopupMenuTool6})
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 1
        UltraToolbar2.Text = "工具条"
        ButtonTool23.InstanceProps.IsFirstInGroup = True
        ButtonTool34.InstanceProps.IsFirstInGroup = True
        ButtonTool43.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool5.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool6.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool7.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.Width = 25
        LabelTool2.InstanceProps.Width = 25
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool12, ButtonTool23, ButtonTool34, ButtonTool41, ButtonTool42, ButtonTool43, PopupControlContainerTool1, PopupControlContainerTool5, PopupControlContainerTool6, PopupControlContainerTool7, LabelTool1, ButtonTool44, LabelTool2, ButtonTool45})
        Me.uMenu.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar2})
        Appearance11.Image = resources.GetObject("Appearance2.Image")
        ButtonTool2.SharedProps.AppearancesSmall.Appearance = Appearance11
        ButtonTool2.SharedProps.Caption = "打印(&P)"
        ButtonTool2.SharedProps.Category = "mnuFile"
        ButtonTool2.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        ButtonTool2.SharedProps.ToolTipText = "打印"
        Appearance12.Image = resources.GetObject("Appearance3.Image")
        ButtonTool3.SharedProps.AppearancesSmall.Appearance = Appearance12
        ButtonTool3.SharedProps.Caption = "打印预览(&V)"
        ButtonTool3.SharedProps.Category = "mnuFile"
        ButtonTool3.SharedProps.ToolTipText = "打印预览"
        Appearance13.Image = resources.GetObject("Appearance4.Image")
        ButtonTool4.SharedProps.AppearancesSmall.Appearance = Appearance13
        ButtonTool4.SharedProps.Caption = "页面设置"
        ButtonTool4.SharedProps.Category = "mnuFile"
        ButtonTool4.SharedProps.ToolTipText = "页面设置"
        ButtonTool5.SharedProps.Caption = "导出数据"
        ButtonTool5.SharedProps.Category = "mnuFile"
        ButtonTool5.SharedProps.ToolTipText = "导出数据"
        Appearance14.Image = resources.GetObject("Appearance5.Image")
        ButtonTool6.SharedProps.AppearancesSmall.Appearance = Appearance14
        ButtonTool6.SharedProps.Caption = "关闭(&C)"
        ButtonTool6.SharedProps.Category = "mnuFile"
        ButtonTool6.SharedProps.Shortcut = System.Windows.Forms.Shortcut.AltF4
        ButtonTool6.SharedProps.ToolTipText = "关闭"
        Appearance15.Image = resources.GetObject("Appearance6.Image")
        ButtonTool7.SharedProps.AppearancesSmall.Appearance = Appearance15
        ButtonTool7.SharedProps.Caption = "新增(&N)"
        ButtonTool7.SharedProps.Category = "mnuEdit"
        ButtonTool7.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        ButtonTool7.SharedProps.ToolTipText = "新增"
        Appearance16.Image = resources.GetObject("Appearance7.Image")
        ButtonTool8.SharedProps.AppearancesSmall.Appearance = Appearance16
        ButtonTool8.SharedProps.Caption = "修改(&M)"
        ButtonTool8.SharedProps.Category = "mnuEdit"
        ButtonTool8.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        ButtonTool8.SharedProps.ToolTipText = "修改"
        Appearance17.Image = resources.GetObject("Appearance8.Image")
        ButtonTool9.SharedProps.AppearancesSmall.Appearance = Appearance17
        ButtonTool9.SharedProps.Caption = "删除(&D)"
        ButtonTool9.SharedProps.Category = "mnuEdit"
        ButtonTool9.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        ButtonTool9.SharedProps.ToolTipText = "删除"
        Appearance18.Image = resources.GetObject("Appearance9.Image")
        ButtonTool10.SharedProps.AppearancesSmall.Appearance = Appearance18
        ButtonTool10.SharedProps.Caption = "查看(&V)"
        ButtonTool10.SharedProps.Category = "mnuEdit"
        ButtonTool10.SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
        ButtonTool10.SharedProps.ToolTipText = "查看"
        ButtonTool11.SharedProps.Caption = "全选(&A)"
        ButtonTool11.SharedProps.Category = "mnuEdit"
        ButtonTool11.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        ButtonTool11.SharedProps.ToolTipText = "全选"
        ButtonTool13.SharedProps.Caption = "复制选择区域(C)"
        ButtonTool13.SharedProps.Category = "mnuEdit"
        ButtonTool13.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        ButtonTool13.SharedProps.ToolTipText = "复制选择区域"
        Appearance2.Image = resources.GetObject("Appearance10.Image")
        ButtonTool14.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool14.SharedProps.Caption = "查找下一个(&N)"
        ButtonTool14.SharedProps.Category = "mnuView"
        ButtonTool14.SharedProps.ToolTipText = "查找下一个"
        Appearance3.Image = resources.GetObject("Appearance11.Image")
        ButtonTool15.SharedProps.AppearancesSmall.Appearance = Appearance3
        ButtonTool15.SharedProps.Caption = "查找上一个(&P)"
        ButtonTool15.SharedProps.Category = "mnuView"
        ButtonTool15.SharedProps.ToolTipText = "查找上一个"
        Appearance4.Image = resources.GetObject("Appearance12.Image")
        ButtonTool16.SharedProps.AppearancesSmall.Appearance = Appearance4
        ButtonTool16.SharedProps.Caption = "刷新(&R)"
        ButtonTool16.SharedProps.Category = "mnuView"
        ButtonTool16.SharedProps.Shortcut = System.Windows.Forms.Shortcut.F5
        ButtonTool16.SharedProps.ToolTipText = "刷新"
        ButtonTool17.SharedProps.Caption = "自动调整列宽(&W)..."
        ButtonTool17.SharedProps.Category = "mnuFormat"
        ButtonTool17.SharedProps.ToolTipText = "自动调整列宽"
        ButtonTool18.SharedProps.Caption = "所有格式恢复工厂设置"
        ButtonTool18.SharedProps.Category = "mnuFormat"
        ButtonTool18.SharedProps.ToolTipText = "所有格式恢复工厂设置"
        Appearance5.Image = resources.GetObject("Appearance13.Image")
        ButtonTool19.SharedProps.AppearancesSmall.Appearance = Appearance5
        ButtonTool19.SharedProps.Caption = "目录(&C)"
        ButtonTool19.SharedProps.Category = "mnuHelp"
        ButtonTool19.SharedProps.ToolTipText = "目录"
        Appearance6.Image = resources.GetObject("Appearance14.Image")
        ButtonTool20.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool20.SharedProps.Caption = "索引(&I)"
        ButtonTool20.SharedProps.Category = "mnuHelp"
        ButtonTool20.SharedProps.ToolTipText = "索引"
        ButtonTool21.SharedProps.Caption = "关于(&A)..."
        ButtonTool21.SharedProps.Category = "mnuHelp"
        ButtonTool21.SharedProps.ToolTipText = "关于..."
        PopupMenuTool7.SharedProps.Caption = "文件(&F)"
        PopupMenuTool7.SharedProps.Category = "mnuMain"
        ButtonTool25.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool8.InstanceProps.IsFirstInGroup = True
        ButtonTool26.InstanceProps.IsFirstInGroup = True
        ButtonTool27.InstanceProps.IsFirstInGroup = True
        PopupMenuTool7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool22, ButtonTool24, ButtonTool25, PopupControlContainerTool8, ButtonTool26, ButtonTool27})
        PopupMenuTool8.SharedProps.Caption = "编辑(&E)"
        PopupMenuTool8.SharedProps.Category = "mnuMain"
        ButtonTool31.InstanceProps.IsFirstInGroup = True
        ButtonTool32.InstanceProps.IsFirstInGroup = True
        PopupMenuTool8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool28, ButtonTool29, ButtonTool30, ButtonTool31, ButtonTool32, ButtonTool33})
        PopupMenuTool9.SharedProps.Caption = "视图(&V)"
        PopupMenuTool9.SharedProps.Category = "mnuMain"
        PopupControlContainerTool10.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool11.InstanceProps.IsFirstInGroup = True
        ButtonTool35.InstanceProps.IsFirstInGroup = True
        PopupMenuTool9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupControlContainerTool9, PopupControlContainerTool10, PopupControlContainerTool11, ButtonTool35})
        PopupMenuTool10.SharedProps.Caption = "格式(&T)"
        PopupMenuTool10.SharedProps.Category = "mnuMain"
        ButtonTool37.InstanceProps.IsFirstInGroup = True
        PopupMenuTool10.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool36, ButtonTool37})
        PopupMenuTool2.SharedProps.Caption = "帮助(&H)"
        PopupMenuTool2.SharedProps.Category = "mnuMain"
        ButtonTool40.InstanceProps.IsFirstInGroup = True
        PopupMenuTool2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool38, ButtonTool39, ButtonTool40})
        LabelTool3.SharedProps.Spring = True
        Appearance7.Image = resources.GetObject("Appearance15.Image")
        PopupControlContainerTool12.SharedProps.AppearancesSmall.Appearance = Appearance7
        PopupControlContainerTool12.SharedProps.Caption = "报表格式"
        PopupControlContainerTool12.SharedProps.Category = "mnuFile"
        Appearance8.Image = resources.GetObject("Appearance16.Image")
        PopupControlContainerTool2.SharedProps.AppearancesSmall.Appearance = Appearance8
        PopupControlContainerTool2.SharedProps.Caption = "查找(&F)"
        PopupControlContainerTool2.SharedProps.Category = "mnuView"
        PopupControlContainerTool2.SharedProps.ToolTipText = "查找"
        Appearance9.Image = resources.GetObject("Appearance17.Image")
        PopupControlContainerTool3.SharedProps.AppearancesSmall.Appearance = Appearance9
        PopupControlContainerTool3.SharedProps.Caption = "过滤(&L)"
        PopupControlContainerTool3.SharedProps.Category = "mnuView"
        PopupControlContainerTool3.SharedProps.ToolTipText = "过滤"
        Appearance10.Image = resources.GetObject("Appearance18.Image")
        PopupControlContainerTool4.SharedProps.AppearancesSmall.Appearance = Appearance10
        PopupControlContainerTool4.SharedProps.Caption = "排序(&S)"
        PopupControlContainerTool4.SharedProps.Category = "mnuView"
        PopupControlContainerTool4.SharedProps.ToolTipText = "排序"
        Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7, ButtonTool8, ButtonTool9, ButtonTool10, ButtonTool11, ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16, ButtonTool17, ButtonTool18, ButtonTool19, ButtonTool20, ButtonTool21, PopupMenuTool7, PopupMenuTool8, PopupMenuTool9, PopupMenuTool10, PopupMenuTool2, LabelTool3, PopupControlContainerTool12, PopupControlContainerTool2, PopupControlContainerTool3, PopupControlContainerTool4})
        '
        'vsOrder
        '
        Me.vsOrder.AllowEditing = False
        Me.vsOrder.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vsOrder.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn
        Me.vsOrder.ColumnInfo = "3,0,0,0,0,75,Columns:"
        Me.uMenu.SetContextMenuUltra(Me.vsOrder, "MainEdit")
        Me.vsOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsOrder.Location = New System.Drawing.Point(0, 0)
        Me.vsOrder.Name = "vsOrder"
        Me.vsOrder.Rows.Count = 1
        Me.vsOrder.Size = New System.Drawing.Size(792, 194)
        Me.vsOrder.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.vsOrder, "选择行双击鼠标，显示相关主叫日话费分析表")
        '
        'vsTelCode
        '
        Me.vsTelCode.AllowEditing = False
        Me.vsTelCode.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vsTelCode.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn
        Me.vsTelCode.ColumnInfo = "3,0,0,0,0,75,Columns:"
        Me.uMenu.SetContextMenuUltra(Me.vsTelCode, "MainEdit")
        Me.vsTelCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsTelCode.Location = New System.Drawing.Point(0, 0)
        Me.vsTelCode.Name = "vsTelCode"
        Me.vsTelCode.Rows.Count = 1
        Me.vsTelCode.Size = New System.Drawing.Size(792, 194)
        Me.vsTelCode.TabIndex = 1
        '
        '_frmPrepayCardDCSForm_Toolbars_Dock_Area_Left
        '
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 74)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left.Name = "_frmPrepayCardDCSForm_Toolbars_Dock_Area_Left"
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 283)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardDCSForm_Toolbars_Dock_Area_Right
        '
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(800, 74)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right.Name = "_frmPrepayCardDCSForm_Toolbars_Dock_Area_Right"
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 283)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardDCSForm_Toolbars_Dock_Area_Top
        '
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top.Name = "_frmPrepayCardDCSForm_Toolbars_Dock_Area_Top"
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(800, 74)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom
        '
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 357)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom.Name = "_frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom"
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(800, 0)
        Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
        '
        'pnlRTop
        '
        Me.pnlRTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlRTop.Controls.Add(Me.txtOrderID)
        Me.pnlRTop.Controls.Add(Me.Label7)
        Me.pnlRTop.Controls.Add(Me.Label27)
        Me.pnlRTop.Controls.Add(Me.txtTelCode)
        Me.pnlRTop.Controls.Add(Me.Label2)
        Me.pnlRTop.Controls.Add(Me.txtCustomerName)
        Me.pnlRTop.Controls.Add(Me.txtDocSalesName)
        Me.pnlRTop.Controls.Add(Me.Label5)
        Me.pnlRTop.Controls.Add(Me.txtTelSalesName)
        Me.pnlRTop.Controls.Add(Me.Label6)
        Me.pnlRTop.Controls.Add(Me.txtPrepayCardNo)
        Me.pnlRTop.Controls.Add(Me.Label19)
        Me.pnlRTop.Controls.Add(Me.udtBeginDate)
        Me.pnlRTop.Controls.Add(Me.Label15)
        Me.pnlRTop.Controls.Add(Me.btnRefresh)
        Me.pnlRTop.Controls.Add(Me.ucmbBusiType)
        Me.pnlRTop.Controls.Add(Me.txtSalesName)
        Me.pnlRTop.Controls.Add(Me.Label3)
        Me.pnlRTop.Controls.Add(Me.Label4)
        Me.pnlRTop.Controls.Add(Me.Label17)
        Me.pnlRTop.Controls.Add(Me.udtEndDate)
        Me.pnlRTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlRTop.Name = "pnlRTop"
        Me.pnlRTop.Size = New System.Drawing.Size(800, 80)
        Me.pnlRTop.TabIndex = 0
        '
        'txtOrderID
        '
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
        Me.Label2.Size = New System.Drawing.Size(88, 21)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "客户名称(&T)："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCustomerName
        '
        Me.txtCustomerName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.txtCustomerName.Location = New System.Drawing.Point(496, 56)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(248, 21)
        Me.txtCustomerName.TabIndex = 20
        '
        'txtDocSalesName
        '
        Me.txtDocSalesName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.txtDocSalesName.Location = New System.Drawing.Point(672, 8)
        Me.txtDocSalesName.Name = "txtDocSalesName"
        Me.txtDocSalesName.Size = New System.Drawing.Size(72, 21)
        Me.txtDocSalesName.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(576, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 21)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "跟单员名称(&T)："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTelSalesName
        '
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
        'udtBeginDate
        '
        Me.udtBeginDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.udtBeginDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtBeginDate.FormatString = "yyyy-MM-dd"
        Me.udtBeginDate.Location = New System.Drawing.Point(296, 8)
        Me.udtBeginDate.MaskInput = "yyyy-mm-dd"
        Me.udtBeginDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtBeginDate.Name = "udtBeginDate"
        Me.udtBeginDate.Nullable = False
        Me.udtBeginDate.Size = New System.Drawing.Size(96, 19)
        Me.udtBeginDate.TabIndex = 3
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
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(744, 8)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(21, 21)
        Me.btnRefresh.TabIndex = 18
        Me.btnRefresh.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "刷新预付费卡资料列表")
        '
        'ucmbBusiType
        '
        Me.ucmbBusiType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.ucmbBusiType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ucmbBusiType.Location = New System.Drawing.Point(96, 8)
        Me.ucmbBusiType.Name = "ucmbBusiType"
        Me.ucmbBusiType.Size = New System.Drawing.Size(104, 21)
        Me.ucmbBusiType.TabIndex = 1
        '
        'txtSalesName
        '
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
        'udtEndDate
        '
        Me.udtEndDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
        Me.udtEndDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtEndDate.FormatString = "yyyy-MM-dd"
        Me.udtEndDate.Location = New System.Drawing.Point(296, 32)
        Me.udtEndDate.MaskInput = "yyyy-mm-dd"
        Me.udtEndDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtEndDate.Name = "udtEndDate"
        Me.udtEndDate.Nullable = False
        Me.udtEndDate.Size = New System.Drawing.Size(96, 19)
        Me.udtEndDate.TabIndex = 5
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlRBottom)
        Me.pnlRight.Controls.Add(Me.Splitter3)
        Me.pnlRight.Controls.Add(Me.pnlRTop)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(0, 74)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(800, 283)
        Me.pnlRight.TabIndex = 14
        '
        'pnlRBottom
        '
        Me.pnlRBottom.Controls.Add(Me.TabControl1)
        Me.pnlRBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRBottom.Location = New System.Drawing.Point(0, 84)
        Me.pnlRBottom.Name = "pnlRBottom"
        Me.pnlRBottom.Size = New System.Drawing.Size(800, 199)
        Me.pnlRBottom.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(800, 199)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.vslst)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(792, 174)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "预付卡日话费清单分析表"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.vsOrder)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(792, 194)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "订单日话费清单分析表"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.vsTelCode)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(792, 194)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "主叫电话日话费清单分析表"
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(0, 80)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(800, 4)
        Me.Splitter3.TabIndex = 8
        Me.Splitter3.TabStop = False
        '
        'frmPrepayCardDCSForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(800, 357)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmPrepayCardDCSForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预付费卡日话费清单分析表"
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsTelCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRTop.ResumeLayout(False)
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRBottom.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
