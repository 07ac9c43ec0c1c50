Partial Public Class frmPrepayCardSupplyListForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainMenuTool As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
        Dim MainMenu_FileTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim MainMenu_EditTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        Dim MainMenu_ViewTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim MainMenu_FormatTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        Dim MainMenu_HelpTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim ToolBar As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Toolbar")
        Dim PrintTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim PrintPreviewTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim Toolbar_PageSetupTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim AddTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim ModifyTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim DeleteTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ViewTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim FindTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim FilterTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim SortTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim Toolbar_FormatListTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim Spring1Tool As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim RefreshTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Spring2Tool As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim CloseTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim MainFileMenu_PrintTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainFileMenu_PrintPreviewTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainFileMenu_PageSetupTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainFileMenu_ExportDataTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        Dim MainFileMenu_CloseTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainEditMenu_AddTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainEditMenu_ModifyTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainEditMenu_DeleteTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainEditMenu_ViewTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainEditMenu_SelectAllTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim MainEditMenu_CopyTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        Dim MainEditMenu_FindNextTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindNext")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainEditMenu_FindPreviousTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindPrevious")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainViewMenu_RefreshTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainFormatMenu_AutoSizeColWidthTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        Dim MainFormatMenu_ResetFormatTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        Dim MainHelpMenu_ContentTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainHelpMenu_IndexTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainHelpMenu_AboutTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim MainFileMenuTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim MenuTools_PrintTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim MenuTools_PrintPreviewTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim MenuTools_PageSetupTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim MenuTools_FormatListTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim MenuTools_ExportDataTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        Dim MenuTools_CloseTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim MainEditMenuTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        Dim MenuTools_AddTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim MenuTools_ModifyTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim MenuTools_DeleteTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim MenuTools_ViewTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim MenuTools_SelectAllTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim MenuTools_CopyTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        Dim MainViewMenuTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim MenuTools_FindTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim MenuTools_FilterTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim MenuTools_SortTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim MenuTools_RefreshTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim MainFormatMenuTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        Dim MenuTools_AutoSizeColWidthTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        Dim MenuTools_ResetFormatTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        Dim MainHelpMenuTool As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim MenuTools_ContentTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim MenuTools_IndexTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim MenuTools_AboutTool As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim Spring3Tool As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim MainFileMenu_FormatListTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainViewMenu_FindTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainViewMenu_FilterTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim MainViewMenu_SortTool As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrepayCardSupplyListForm))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.vsCard = New ReportSetup.PSFlexGrid(Me.components)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnRefreshToSupply = New System.Windows.Forms.Button()
        Me.btnRefreshvsEnd = New System.Windows.Forms.Button()
        Me.btnImportEndAmount = New System.Windows.Forms.Button()
        Me.btnEndToDay = New System.Windows.Forms.Button()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlRBottom = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.pnlRTop = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTelCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCustomerName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtDocSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTelSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtOrderID = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkIsLimitToSupplyAmount = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ueSupplyForDays2 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtPrepayCardNo2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTelCode2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ucmbBusiType2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCustomerName2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSalesName2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtDocSalesName2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTelSalesName2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtOrderID2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ueToSupplyLower2 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.ueToSupplyUpper2 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.lblPrepayCardPeriod = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.vsEnd = New ReportSetup.PSFlexGrid(Me.components)
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtPrepayCardNo3 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ueStartDay3 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.udtDispDate3 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ucmbBusiType3 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ueEndDay3 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label16 = New System.Windows.Forms.Label()
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlRBottom.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlRTop.SuspendLayout()
        CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ueSupplyForDays2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrepayCardNo2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelCode2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomerName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocSalesName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelSalesName2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOrderID2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueToSupplyLower2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueToSupplyUpper2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.vsEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.txtPrepayCardNo3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueStartDay3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtDispDate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueEndDay3, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.vslst.Rows.DefaultSize = 18
        Me.vslst.Size = New System.Drawing.Size(792, 258)
        Me.vslst.TabIndex = 2
        '
        'uMenu
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.BackGradientStyle = CType(4, Infragistics.Win.GradientStyle)
        Me.uMenu.Appearance = Appearance1
        Me.uMenu.DesignerFlags = 1
        Me.uMenu.DockWithinContainer = Me
        Me.uMenu.ImageTransparentColor = System.Drawing.Color.Silver
        Me.uMenu.ShowFullMenusDelay = 500
        Me.uMenu.Style = CType(2, Infragistics.Win.UltraWinToolbars.ToolbarStyle)
        MainMenuTool.DockedColumn = 0
        MainMenuTool.DockedRow = 0
        MainMenuTool.IsMainMenuBar = True
        MainMenuTool.Text = "菜单"
        MainMenuTool.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MainMenu_FileTool, MainMenu_EditTool, MainMenu_ViewTool, MainMenu_FormatTool, MainMenu_HelpTool})
        ToolBar.DockedColumn = 0
        ToolBar.DockedRow = 1
        ToolBar.Text = "工具条"
        Toolbar_PageSetupTool.InstanceProps.IsFirstInGroup = True
        AddTool.InstanceProps.IsFirstInGroup = True
        ViewTool.InstanceProps.IsFirstInGroup = True
        FilterTool.InstanceProps.IsFirstInGroup = True
        SortTool.InstanceProps.IsFirstInGroup = True
        Toolbar_FormatListTool.InstanceProps.IsFirstInGroup = True
        Spring1Tool.InstanceProps.IsFirstInGroup = True
        Spring1Tool.InstanceProps.Width = 25
        Spring2Tool.InstanceProps.Width = 25
        ToolBar.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PrintTool, PrintPreviewTool, Toolbar_PageSetupTool, AddTool, ModifyTool, DeleteTool, ViewTool, FindTool, FilterTool, SortTool, Toolbar_FormatListTool, Spring1Tool, RefreshTool, Spring2Tool, CloseTool})
        Me.uMenu.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {MainMenuTool, ToolBar})
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        MainFileMenu_PrintTool.SharedProps.AppearancesSmall.Appearance = Appearance7
        MainFileMenu_PrintTool.SharedProps.Caption = "打印(&P)"
        MainFileMenu_PrintTool.SharedProps.Category = "mnuFile"
        MainFileMenu_PrintTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        MainFileMenu_PrintTool.SharedProps.ToolTipText = "打印"
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        MainFileMenu_PrintPreviewTool.SharedProps.AppearancesSmall.Appearance = Appearance8
        MainFileMenu_PrintPreviewTool.SharedProps.Caption = "打印预览(&V)"
        MainFileMenu_PrintPreviewTool.SharedProps.Category = "mnuFile"
        MainFileMenu_PrintPreviewTool.SharedProps.ToolTipText = "打印预览"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        MainFileMenu_PageSetupTool.SharedProps.AppearancesSmall.Appearance = Appearance9
        MainFileMenu_PageSetupTool.SharedProps.Caption = "页面设置"
        MainFileMenu_PageSetupTool.SharedProps.Category = "mnuFile"
        MainFileMenu_PageSetupTool.SharedProps.ToolTipText = "页面设置"
        MainFileMenu_ExportDataTool.SharedProps.Caption = "导出数据"
        MainFileMenu_ExportDataTool.SharedProps.Category = "mnuFile"
        MainFileMenu_ExportDataTool.SharedProps.ToolTipText = "导出数据"
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        MainFileMenu_CloseTool.SharedProps.AppearancesSmall.Appearance = Appearance10
        MainFileMenu_CloseTool.SharedProps.Caption = "关闭(&C)"
        MainFileMenu_CloseTool.SharedProps.Category = "mnuFile"
        MainFileMenu_CloseTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.AltF4
        MainFileMenu_CloseTool.SharedProps.ToolTipText = "关闭"
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        MainEditMenu_AddTool.SharedProps.AppearancesSmall.Appearance = Appearance11
        MainEditMenu_AddTool.SharedProps.Caption = "新增(&N)"
        MainEditMenu_AddTool.SharedProps.Category = "mnuEdit"
        MainEditMenu_AddTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        MainEditMenu_AddTool.SharedProps.ToolTipText = "新增"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        MainEditMenu_ModifyTool.SharedProps.AppearancesSmall.Appearance = Appearance12
        MainEditMenu_ModifyTool.SharedProps.Caption = "修改(&M)"
        MainEditMenu_ModifyTool.SharedProps.Category = "mnuEdit"
        MainEditMenu_ModifyTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        MainEditMenu_ModifyTool.SharedProps.ToolTipText = "修改"
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        MainEditMenu_DeleteTool.SharedProps.AppearancesSmall.Appearance = Appearance13
        MainEditMenu_DeleteTool.SharedProps.Caption = "删除(&D)"
        MainEditMenu_DeleteTool.SharedProps.Category = "mnuEdit"
        MainEditMenu_DeleteTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        MainEditMenu_DeleteTool.SharedProps.ToolTipText = "删除"
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        MainEditMenu_ViewTool.SharedProps.AppearancesSmall.Appearance = Appearance14
        MainEditMenu_ViewTool.SharedProps.Caption = "查看(&V)"
        MainEditMenu_ViewTool.SharedProps.Category = "mnuEdit"
        MainEditMenu_ViewTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
        MainEditMenu_ViewTool.SharedProps.ToolTipText = "查看"
        MainEditMenu_SelectAllTool.SharedProps.Caption = "全选(&A)"
        MainEditMenu_SelectAllTool.SharedProps.Category = "mnuEdit"
        MainEditMenu_SelectAllTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        MainEditMenu_SelectAllTool.SharedProps.ToolTipText = "全选"
        MainEditMenu_CopyTool.SharedProps.Caption = "复制选择区域(C)"
        MainEditMenu_CopyTool.SharedProps.Category = "mnuEdit"
        MainEditMenu_CopyTool.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        MainEditMenu_CopyTool.SharedProps.ToolTipText = "复制选择区域"
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        MainEditMenu_FindNextTool.SharedProps.AppearancesSmall.Appearance = Appearance15
        MainEditMenu_FindNextTool.SharedProps.Caption = "查找下一个(&N)"
        MainEditMenu_FindNextTool.SharedProps.Category = "mnuView"
        MainEditMenu_FindNextTool.SharedProps.ToolTipText = "查找下一个"
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        MainEditMenu_FindPreviousTool.SharedProps.AppearancesSmall.Appearance = Appearance16
        MainEditMenu_FindPreviousTool.SharedProps.Caption = "查找上一个(&P)"
        MainEditMenu_FindPreviousTool.SharedProps.Category = "mnuView"
        MainEditMenu_FindPreviousTool.SharedProps.ToolTipText = "查找上一个"
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        MainViewMenu_RefreshTool.SharedProps.AppearancesSmall.Appearance = Appearance17
        MainViewMenu_RefreshTool.SharedProps.Caption = "刷新(&R)"
        MainViewMenu_RefreshTool.SharedProps.Category = "mnuView"
        MainViewMenu_RefreshTool.SharedProps.ToolTipText = "刷新"
        MainFormatMenu_AutoSizeColWidthTool.SharedProps.Caption = "自动调整列宽(&W)..."
        MainFormatMenu_AutoSizeColWidthTool.SharedProps.Category = "mnuFormat"
        MainFormatMenu_AutoSizeColWidthTool.SharedProps.ToolTipText = "自动调整列宽"
        MainFormatMenu_ResetFormatTool.SharedProps.Caption = "所有格式恢复工厂设置"
        MainFormatMenu_ResetFormatTool.SharedProps.Category = "mnuFormat"
        MainFormatMenu_ResetFormatTool.SharedProps.ToolTipText = "所有格式恢复工厂设置"
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        MainHelpMenu_ContentTool.SharedProps.AppearancesSmall.Appearance = Appearance18
        MainHelpMenu_ContentTool.SharedProps.Caption = "目录(&C)"
        MainHelpMenu_ContentTool.SharedProps.Category = "mnuHelp"
        MainHelpMenu_ContentTool.SharedProps.ToolTipText = "目录"
        Appearance19.Image = CType(resources.GetObject("Appearance19.Image"), Object)
        MainHelpMenu_IndexTool.SharedProps.AppearancesSmall.Appearance = Appearance19
        MainHelpMenu_IndexTool.SharedProps.Caption = "索引(&I)"
        MainHelpMenu_IndexTool.SharedProps.Category = "mnuHelp"
        MainHelpMenu_IndexTool.SharedProps.ToolTipText = "索引"
        MainHelpMenu_AboutTool.SharedProps.Caption = "关于(&A)..."
        MainHelpMenu_AboutTool.SharedProps.Category = "mnuHelp"
        MainHelpMenu_AboutTool.SharedProps.ToolTipText = "关于..."
        MainFileMenuTool.SharedProps.Caption = "文件(&F)"
        MainFileMenuTool.SharedProps.Category = "mnuMain"
        MenuTools_PageSetupTool.InstanceProps.IsFirstInGroup = True
        MenuTools_FormatListTool.InstanceProps.IsFirstInGroup = True
        MenuTools_ExportDataTool.InstanceProps.IsFirstInGroup = True
        MenuTools_CloseTool.InstanceProps.IsFirstInGroup = True
        MainFileMenuTool.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MenuTools_PrintTool, MenuTools_PrintPreviewTool, MenuTools_PageSetupTool, MenuTools_FormatListTool, MenuTools_ExportDataTool, MenuTools_CloseTool})
        MainEditMenuTool.SharedProps.Caption = "编辑(&E)"
        MainEditMenuTool.SharedProps.Category = "mnuMain"
        MenuTools_ViewTool.InstanceProps.IsFirstInGroup = True
        MenuTools_SelectAllTool.InstanceProps.IsFirstInGroup = True
        MainEditMenuTool.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MenuTools_AddTool, MenuTools_ModifyTool, MenuTools_DeleteTool, MenuTools_ViewTool, MenuTools_SelectAllTool, MenuTools_CopyTool})
        MainViewMenuTool.SharedProps.Caption = "视图(&V)"
        MainViewMenuTool.SharedProps.Category = "mnuMain"
        MenuTools_FilterTool.InstanceProps.IsFirstInGroup = True
        MenuTools_SortTool.InstanceProps.IsFirstInGroup = True
        MenuTools_RefreshTool.InstanceProps.IsFirstInGroup = True
        MainViewMenuTool.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MenuTools_FindTool, MenuTools_FilterTool, MenuTools_SortTool, MenuTools_RefreshTool})
        MainFormatMenuTool.SharedProps.Caption = "格式(&T)"
        MainFormatMenuTool.SharedProps.Category = "mnuMain"
        MenuTools_ResetFormatTool.InstanceProps.IsFirstInGroup = True
        MainFormatMenuTool.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MenuTools_AutoSizeColWidthTool, MenuTools_ResetFormatTool})
        MainHelpMenuTool.SharedProps.Caption = "帮助(&H)"
        MainHelpMenuTool.SharedProps.Category = "mnuMain"
        MenuTools_AboutTool.InstanceProps.IsFirstInGroup = True
        MainHelpMenuTool.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MenuTools_ContentTool, MenuTools_IndexTool, MenuTools_AboutTool})
        Spring3Tool.SharedProps.Spring = True
        Appearance20.Image = CType(resources.GetObject("Appearance20.Image"), Object)
        MainFileMenu_FormatListTool.SharedProps.AppearancesSmall.Appearance = Appearance20
        MainFileMenu_FormatListTool.SharedProps.Caption = "报表格式"
        MainFileMenu_FormatListTool.SharedProps.Category = "mnuFile"
        Appearance21.Image = CType(resources.GetObject("Appearance21.Image"), Object)
        MainViewMenu_FindTool.SharedProps.AppearancesSmall.Appearance = Appearance21
        MainViewMenu_FindTool.SharedProps.Caption = "查找(&F)"
        MainViewMenu_FindTool.SharedProps.Category = "mnuView"
        MainViewMenu_FindTool.SharedProps.ToolTipText = "查找"
        Appearance22.Image = CType(resources.GetObject("Appearance22.Image"), Object)
        MainViewMenu_FilterTool.SharedProps.AppearancesSmall.Appearance = Appearance22
        MainViewMenu_FilterTool.SharedProps.Caption = "过滤(&L)"
        MainViewMenu_FilterTool.SharedProps.Category = "mnuView"
        MainViewMenu_FilterTool.SharedProps.ToolTipText = "过滤"
        Appearance23.Image = CType(resources.GetObject("Appearance23.Image"), Object)
        MainViewMenu_SortTool.SharedProps.AppearancesSmall.Appearance = Appearance23
        MainViewMenu_SortTool.SharedProps.Caption = "排序(&S)"
        MainViewMenu_SortTool.SharedProps.Category = "mnuView"
        MainViewMenu_SortTool.SharedProps.ToolTipText = "排序"
        Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {MainFileMenu_PrintTool, MainFileMenu_PrintPreviewTool, MainFileMenu_PageSetupTool, MainFileMenu_ExportDataTool, MainFileMenu_CloseTool, MainEditMenu_AddTool, MainEditMenu_ModifyTool, MainEditMenu_DeleteTool, MainEditMenu_ViewTool, MainEditMenu_SelectAllTool, MainEditMenu_CopyTool, MainEditMenu_FindNextTool, MainEditMenu_FindPreviousTool, MainViewMenu_RefreshTool, MainFormatMenu_AutoSizeColWidthTool, MainFormatMenu_ResetFormatTool, MainHelpMenu_ContentTool, MainHelpMenu_IndexTool, MainHelpMenu_AboutTool, MainFileMenuTool, MainEditMenuTool, MainViewMenuTool, MainFormatMenuTool, MainHelpMenuTool, Spring3Tool, MainFileMenu_FormatListTool, MainViewMenu_FindTool, MainViewMenu_FilterTool, MainViewMenu_SortTool})
        '
        'vsCard
        '
        Me.vsCard.AllowEditing = False
        Me.vsCard.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vsCard.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn
        Me.vsCard.CellButtonImage = CType(resources.GetObject("vsCard.CellButtonImage"), System.Drawing.Image)
        Me.vsCard.ColumnInfo = resources.GetString("vsCard.ColumnInfo")
        Me.vsCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsCard.ExtendLastCol = True
        Me.vsCard.Location = New System.Drawing.Point(0, 0)
        Me.vsCard.Name = "vsCard"
        Me.vsCard.Rows.Count = 2
        Me.vsCard.Rows.DefaultSize = 18
        Me.vsCard.Size = New System.Drawing.Size(792, 230)
        Me.vsCard.TabIndex = 1
        '
        '_frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left
        '
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left.Name = "_frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left"
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 371)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right
        '
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(800, 50)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right.Name = "_frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right"
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 371)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top
        '
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top.Name = "_frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top"
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(800, 50)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom
        '
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 421)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom.Name = "_frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom"
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(800, 0)
        Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(744, 8)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(21, 21)
        Me.btnRefresh.TabIndex = 4
        Me.btnRefresh.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "刷新预付费卡资料列表")
        '
        'btnRefreshToSupply
        '
        Me.btnRefreshToSupply.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefreshToSupply.Image = CType(resources.GetObject("btnRefreshToSupply.Image"), System.Drawing.Image)
        Me.btnRefreshToSupply.Location = New System.Drawing.Point(752, 8)
        Me.btnRefreshToSupply.Name = "btnRefreshToSupply"
        Me.btnRefreshToSupply.Size = New System.Drawing.Size(21, 21)
        Me.btnRefreshToSupply.TabIndex = 18
        Me.btnRefreshToSupply.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefreshToSupply, "刷新预付费卡资料列表")
        '
        'btnRefreshvsEnd
        '
        Me.btnRefreshvsEnd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefreshvsEnd.Image = CType(resources.GetObject("btnRefreshvsEnd.Image"), System.Drawing.Image)
        Me.btnRefreshvsEnd.Location = New System.Drawing.Point(744, 8)
        Me.btnRefreshvsEnd.Name = "btnRefreshvsEnd"
        Me.btnRefreshvsEnd.Size = New System.Drawing.Size(21, 21)
        Me.btnRefreshvsEnd.TabIndex = 4
        Me.btnRefreshvsEnd.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefreshvsEnd, "刷新预付费卡资料列表")
        '
        'btnImportEndAmount
        '
        Me.btnImportEndAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportEndAmount.Location = New System.Drawing.Point(568, 8)
        Me.btnImportEndAmount.Name = "btnImportEndAmount"
        Me.btnImportEndAmount.Size = New System.Drawing.Size(104, 24)
        Me.btnImportEndAmount.TabIndex = 4
        Me.btnImportEndAmount.TabStop = False
        Me.btnImportEndAmount.Text = "导入预付费卡余额数据"
        Me.ToolTip1.SetToolTip(Me.btnImportEndAmount, "导入预付费卡余额数据")
        '
        'btnEndToDay
        '
        Me.btnEndToDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEndToDay.Location = New System.Drawing.Point(568, 40)
        Me.btnEndToDay.Name = "btnEndToDay"
        Me.btnEndToDay.Size = New System.Drawing.Size(104, 24)
        Me.btnEndToDay.TabIndex = 4
        Me.btnEndToDay.TabStop = False
        Me.btnEndToDay.Text = "结转台帐日期"
        Me.ToolTip1.SetToolTip(Me.btnEndToDay, "结转台帐日期，重新计算当前台帐日期的消费金额")
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlRBottom)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(0, 50)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(800, 371)
        Me.pnlRight.TabIndex = 14
        '
        'pnlRBottom
        '
        Me.pnlRBottom.Controls.Add(Me.TabControl1)
        Me.pnlRBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRBottom.Location = New System.Drawing.Point(0, 0)
        Me.pnlRBottom.Name = "pnlRBottom"
        Me.pnlRBottom.Size = New System.Drawing.Size(800, 371)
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
        Me.TabControl1.Size = New System.Drawing.Size(800, 371)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.Splitter3)
        Me.TabPage1.Controls.Add(Me.pnlRTop)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(792, 346)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "预付费卡充值记录列表"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vslst)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 258)
        Me.Panel1.TabIndex = 3
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(0, 84)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(792, 4)
        Me.Splitter3.TabIndex = 1
        Me.Splitter3.TabStop = False
        '
        'pnlRTop
        '
        Me.pnlRTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlRTop.Controls.Add(Me.btnRefresh)
        Me.pnlRTop.Controls.Add(Me.Label27)
        Me.pnlRTop.Controls.Add(Me.txtTelCode)
        Me.pnlRTop.Controls.Add(Me.Label4)
        Me.pnlRTop.Controls.Add(Me.ucmbBusiType)
        Me.pnlRTop.Controls.Add(Me.Label2)
        Me.pnlRTop.Controls.Add(Me.txtCustomerName)
        Me.pnlRTop.Controls.Add(Me.txtSalesName)
        Me.pnlRTop.Controls.Add(Me.txtDocSalesName)
        Me.pnlRTop.Controls.Add(Me.Label5)
        Me.pnlRTop.Controls.Add(Me.txtTelSalesName)
        Me.pnlRTop.Controls.Add(Me.Label6)
        Me.pnlRTop.Controls.Add(Me.Label7)
        Me.pnlRTop.Controls.Add(Me.txtOrderID)
        Me.pnlRTop.Controls.Add(Me.Label3)
        Me.pnlRTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlRTop.Name = "pnlRTop"
        Me.pnlRTop.Size = New System.Drawing.Size(792, 84)
        Me.pnlRTop.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 32)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 21)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "主叫号码(&T)："
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTelCode
        '
        Me.txtTelCode.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtTelCode.Location = New System.Drawing.Point(120, 32)
        Me.txtTelCode.Name = "txtTelCode"
        Me.txtTelCode.Size = New System.Drawing.Size(120, 21)
        Me.txtTelCode.TabIndex = 3
        Me.txtTelCode.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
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
        'ucmbBusiType
        '
        Me.ucmbBusiType.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ucmbBusiType.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.ucmbBusiType.Location = New System.Drawing.Point(120, 8)
        Me.ucmbBusiType.Name = "ucmbBusiType"
        Me.ucmbBusiType.Size = New System.Drawing.Size(120, 21)
        Me.ucmbBusiType.TabIndex = 1
        Me.ucmbBusiType.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(272, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 21)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "客户名称(&T)："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCustomerName
        '
        Me.txtCustomerName.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtCustomerName.Location = New System.Drawing.Point(376, 32)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(392, 21)
        Me.txtCustomerName.TabIndex = 8
        Me.txtCustomerName.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'txtSalesName
        '
        Me.txtSalesName.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtSalesName.Location = New System.Drawing.Point(120, 56)
        Me.txtSalesName.Name = "txtSalesName"
        Me.txtSalesName.Size = New System.Drawing.Size(120, 21)
        Me.txtSalesName.TabIndex = 10
        Me.txtSalesName.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'txtDocSalesName
        '
        Me.txtDocSalesName.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtDocSalesName.Location = New System.Drawing.Point(376, 56)
        Me.txtDocSalesName.Name = "txtDocSalesName"
        Me.txtDocSalesName.Size = New System.Drawing.Size(120, 21)
        Me.txtDocSalesName.TabIndex = 12
        Me.txtDocSalesName.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(272, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 21)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "跟单员名称(&T)："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTelSalesName
        '
        Me.txtTelSalesName.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtTelSalesName.Location = New System.Drawing.Point(648, 56)
        Me.txtTelSalesName.Name = "txtTelSalesName"
        Me.txtTelSalesName.Size = New System.Drawing.Size(120, 21)
        Me.txtTelSalesName.TabIndex = 14
        Me.txtTelSalesName.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(536, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 21)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "约洽员名称(&T)："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(272, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 21)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "订单编号(&T)："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderID
        '
        Me.txtOrderID.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtOrderID.Location = New System.Drawing.Point(376, 8)
        Me.txtOrderID.Name = "txtOrderID"
        Me.txtOrderID.Size = New System.Drawing.Size(120, 21)
        Me.txtOrderID.TabIndex = 6
        Me.txtOrderID.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 21)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "业务员名称(&T)："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.Splitter1)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(792, 346)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "需要充值的客户预付费卡列表"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.vsCard)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 116)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(792, 230)
        Me.Panel3.TabIndex = 19
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 112)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(792, 4)
        Me.Splitter1.TabIndex = 18
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.chkIsLimitToSupplyAmount)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.ueSupplyForDays2)
        Me.Panel2.Controls.Add(Me.txtPrepayCardNo2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btnRefreshToSupply)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtTelCode2)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.ucmbBusiType2)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtCustomerName2)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtSalesName2)
        Me.Panel2.Controls.Add(Me.txtDocSalesName2)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtTelSalesName2)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtOrderID2)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.ueToSupplyLower2)
        Me.Panel2.Controls.Add(Me.ueToSupplyUpper2)
        Me.Panel2.Controls.Add(Me.lblPrepayCardPeriod)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(792, 112)
        Me.Panel2.TabIndex = 17
        '
        'chkIsLimitToSupplyAmount
        '
        Me.chkIsLimitToSupplyAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsLimitToSupplyAmount.Location = New System.Drawing.Point(536, 56)
        Me.chkIsLimitToSupplyAmount.Name = "chkIsLimitToSupplyAmount"
        Me.chkIsLimitToSupplyAmount.Size = New System.Drawing.Size(112, 24)
        Me.chkIsLimitToSupplyAmount.TabIndex = 21
        Me.chkIsLimitToSupplyAmount.Text = "待充金额范围："
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(536, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(88, 21)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "当前帐期(&P)："
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ueSupplyForDays2
        '
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        Me.ueSupplyForDays2.Appearance = Appearance2
        Me.ueSupplyForDays2.AutoSize = False
        Me.ueSupplyForDays2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueSupplyForDays2.FormatString = "0"
        Me.ueSupplyForDays2.Location = New System.Drawing.Point(656, 32)
        Me.ueSupplyForDays2.MaxValue = 30
        Me.ueSupplyForDays2.MinValue = 0
        Me.ueSupplyForDays2.Name = "ueSupplyForDays2"
        Me.ueSupplyForDays2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueSupplyForDays2.Size = New System.Drawing.Size(120, 21)
        Me.ueSupplyForDays2.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.ueSupplyForDays2.TabIndex = 20
        Me.ueSupplyForDays2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.ueSupplyForDays2.Value = 1
        '
        'txtPrepayCardNo2
        '
        Me.txtPrepayCardNo2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtPrepayCardNo2.Location = New System.Drawing.Point(384, 8)
        Me.txtPrepayCardNo2.Name = "txtPrepayCardNo2"
        Me.txtPrepayCardNo2.Size = New System.Drawing.Size(120, 21)
        Me.txtPrepayCardNo2.TabIndex = 9
        Me.txtPrepayCardNo2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(272, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 21)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "预付费卡号(&N)："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 21)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "主叫号码(&T)："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTelCode2
        '
        Me.txtTelCode2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtTelCode2.Location = New System.Drawing.Point(120, 56)
        Me.txtTelCode2.Name = "txtTelCode2"
        Me.txtTelCode2.Size = New System.Drawing.Size(120, 21)
        Me.txtTelCode2.TabIndex = 5
        Me.txtTelCode2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 21)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "业务种类(&B)："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucmbBusiType2
        '
        Me.ucmbBusiType2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ucmbBusiType2.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.ucmbBusiType2.Location = New System.Drawing.Point(120, 8)
        Me.ucmbBusiType2.Name = "ucmbBusiType2"
        Me.ucmbBusiType2.Size = New System.Drawing.Size(120, 21)
        Me.ucmbBusiType2.TabIndex = 1
        Me.ucmbBusiType2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 21)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "客户名称(&T)："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCustomerName2
        '
        Me.txtCustomerName2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtCustomerName2.Location = New System.Drawing.Point(120, 80)
        Me.txtCustomerName2.Name = "txtCustomerName2"
        Me.txtCustomerName2.Size = New System.Drawing.Size(120, 21)
        Me.txtCustomerName2.TabIndex = 7
        Me.txtCustomerName2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(272, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 21)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "业务员名称(&T)："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSalesName2
        '
        Me.txtSalesName2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtSalesName2.Location = New System.Drawing.Point(384, 32)
        Me.txtSalesName2.Name = "txtSalesName2"
        Me.txtSalesName2.Size = New System.Drawing.Size(120, 21)
        Me.txtSalesName2.TabIndex = 11
        Me.txtSalesName2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'txtDocSalesName2
        '
        Me.txtDocSalesName2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtDocSalesName2.Location = New System.Drawing.Point(384, 56)
        Me.txtDocSalesName2.Name = "txtDocSalesName2"
        Me.txtDocSalesName2.Size = New System.Drawing.Size(120, 21)
        Me.txtDocSalesName2.TabIndex = 13
        Me.txtDocSalesName2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(272, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 21)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "跟单员名称(&T)："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTelSalesName2
        '
        Me.txtTelSalesName2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtTelSalesName2.Location = New System.Drawing.Point(384, 80)
        Me.txtTelSalesName2.Name = "txtTelSalesName2"
        Me.txtTelSalesName2.Size = New System.Drawing.Size(120, 21)
        Me.txtTelSalesName2.TabIndex = 15
        Me.txtTelSalesName2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(272, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 21)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "约洽员名称(&T)："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 21)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "订单编号(&T)："
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderID2
        '
        Me.txtOrderID2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtOrderID2.Location = New System.Drawing.Point(120, 32)
        Me.txtOrderID2.Name = "txtOrderID2"
        Me.txtOrderID2.Size = New System.Drawing.Size(120, 21)
        Me.txtOrderID2.TabIndex = 3
        Me.txtOrderID2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(536, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(104, 21)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "充值天数(&S)："
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ueToSupplyLower2
        '
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextVAlignAsString = "Middle"
        Me.ueToSupplyLower2.Appearance = Appearance3
        Me.ueToSupplyLower2.AutoSize = False
        Me.ueToSupplyLower2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueToSupplyLower2.FormatString = ""
        Me.ueToSupplyLower2.Location = New System.Drawing.Point(656, 56)
        Me.ueToSupplyLower2.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
        Me.ueToSupplyLower2.MaskInput = "-nn,nnn.nn"
        Me.ueToSupplyLower2.MaxValue = 9999999.99R
        Me.ueToSupplyLower2.MinValue = -9999999.99R
        Me.ueToSupplyLower2.Name = "ueToSupplyLower2"
        Me.ueToSupplyLower2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueToSupplyLower2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueToSupplyLower2.Size = New System.Drawing.Size(120, 21)
        Me.ueToSupplyLower2.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.ueToSupplyLower2.TabIndex = 22
        Me.ueToSupplyLower2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'ueToSupplyUpper2
        '
        Appearance4.TextHAlignAsString = "Center"
        Appearance4.TextVAlignAsString = "Middle"
        Me.ueToSupplyUpper2.Appearance = Appearance4
        Me.ueToSupplyUpper2.AutoSize = False
        Me.ueToSupplyUpper2.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueToSupplyUpper2.FormatString = ""
        Me.ueToSupplyUpper2.Location = New System.Drawing.Point(656, 80)
        Me.ueToSupplyUpper2.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
        Me.ueToSupplyUpper2.MaskInput = "-nn,nnn.nn"
        Me.ueToSupplyUpper2.MaxValue = 9999999.99R
        Me.ueToSupplyUpper2.MinValue = -9999999.99R
        Me.ueToSupplyUpper2.Name = "ueToSupplyUpper2"
        Me.ueToSupplyUpper2.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueToSupplyUpper2.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueToSupplyUpper2.Size = New System.Drawing.Size(120, 21)
        Me.ueToSupplyUpper2.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.ueToSupplyUpper2.TabIndex = 24
        Me.ueToSupplyUpper2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'lblPrepayCardPeriod
        '
        Me.lblPrepayCardPeriod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPrepayCardPeriod.Location = New System.Drawing.Point(656, 8)
        Me.lblPrepayCardPeriod.Name = "lblPrepayCardPeriod"
        Me.lblPrepayCardPeriod.Size = New System.Drawing.Size(96, 21)
        Me.lblPrepayCardPeriod.TabIndex = 17
        Me.lblPrepayCardPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(536, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 21)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "至"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.vsEnd)
        Me.TabPage3.Controls.Add(Me.Splitter2)
        Me.TabPage3.Controls.Add(Me.Panel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(792, 346)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "预付费卡充值、消费、余额一览表"
        '
        'vsEnd
        '
        Me.vsEnd.AllowEditing = False
        Me.vsEnd.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vsEnd.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.MultiColumn
        Me.vsEnd.CellButtonImage = CType(resources.GetObject("vsEnd.CellButtonImage"), System.Drawing.Image)
        Me.vsEnd.ColumnInfo = resources.GetString("vsEnd.ColumnInfo")
        Me.vsEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsEnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsEnd.ExtendLastCol = True
        Me.vsEnd.Location = New System.Drawing.Point(0, 76)
        Me.vsEnd.Name = "vsEnd"
        Me.vsEnd.Rows.Count = 2
        Me.vsEnd.Rows.DefaultSize = 18
        Me.vsEnd.Size = New System.Drawing.Size(792, 270)
        Me.vsEnd.TabIndex = 20
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 72)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(792, 4)
        Me.Splitter2.TabIndex = 19
        Me.Splitter2.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.txtPrepayCardNo3)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.ueStartDay3)
        Me.Panel4.Controls.Add(Me.udtDispDate3)
        Me.Panel4.Controls.Add(Me.btnRefreshvsEnd)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.ucmbBusiType3)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.ueEndDay3)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.btnImportEndAmount)
        Me.Panel4.Controls.Add(Me.btnEndToDay)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(792, 72)
        Me.Panel4.TabIndex = 18
        '
        'txtPrepayCardNo3
        '
        Me.txtPrepayCardNo3.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtPrepayCardNo3.Location = New System.Drawing.Point(104, 40)
        Me.txtPrepayCardNo3.Name = "txtPrepayCardNo3"
        Me.txtPrepayCardNo3.Size = New System.Drawing.Size(120, 21)
        Me.txtPrepayCardNo3.TabIndex = 19
        Me.txtPrepayCardNo3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 21)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "预付费卡号(&N)："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ueStartDay3
        '
        Appearance5.TextHAlignAsString = "Center"
        Appearance5.TextVAlignAsString = "Middle"
        Me.ueStartDay3.Appearance = Appearance5
        Me.ueStartDay3.AutoSize = False
        Me.ueStartDay3.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueStartDay3.FormatString = "0"
        Me.ueStartDay3.Location = New System.Drawing.Point(344, 40)
        Me.ueStartDay3.MaxValue = 31
        Me.ueStartDay3.MinValue = 1
        Me.ueStartDay3.Name = "ueStartDay3"
        Me.ueStartDay3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueStartDay3.Size = New System.Drawing.Size(56, 21)
        Me.ueStartDay3.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.ueStartDay3.TabIndex = 17
        Me.ueStartDay3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.ueStartDay3.Value = 1
        '
        'udtDispDate3
        '
        Me.udtDispDate3.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.udtDispDate3.FormatString = "yyyy年MM月"
        Me.udtDispDate3.Location = New System.Drawing.Point(344, 8)
        Me.udtDispDate3.MaskInput = "yyyy-mm"
        Me.udtDispDate3.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtDispDate3.Name = "udtDispDate3"
        Me.udtDispDate3.Nullable = False
        Me.udtDispDate3.Size = New System.Drawing.Size(160, 21)
        Me.udtDispDate3.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.udtDispDate3.TabIndex = 8
        Me.udtDispDate3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(248, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 21)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "日期范围(&M)："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 21)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "业务种类(&B)："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucmbBusiType3
        '
        Me.ucmbBusiType3.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ucmbBusiType3.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.ucmbBusiType3.Location = New System.Drawing.Point(104, 8)
        Me.ucmbBusiType3.Name = "ucmbBusiType3"
        Me.ucmbBusiType3.Size = New System.Drawing.Size(120, 21)
        Me.ucmbBusiType3.TabIndex = 1
        Me.ucmbBusiType3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(400, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 21)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "日至"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ueEndDay3
        '
        Appearance6.TextHAlignAsString = "Center"
        Appearance6.TextVAlignAsString = "Middle"
        Me.ueEndDay3.Appearance = Appearance6
        Me.ueEndDay3.AutoSize = False
        Me.ueEndDay3.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueEndDay3.FormatString = "0"
        Me.ueEndDay3.Location = New System.Drawing.Point(432, 40)
        Me.ueEndDay3.MaxValue = 31
        Me.ueEndDay3.MinValue = 1
        Me.ueEndDay3.Name = "ueEndDay3"
        Me.ueEndDay3.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueEndDay3.Size = New System.Drawing.Size(56, 21)
        Me.ueEndDay3.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.ueEndDay3.TabIndex = 17
        Me.ueEndDay3.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.ueEndDay3.Value = 31
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(488, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 21)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "日"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPrepayCardSupplyListForm
        '
        Me.ClientSize = New System.Drawing.Size(800, 421)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmPrepayCardSupplyListForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预付费卡充值管理"
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRBottom.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlRTop.ResumeLayout(False)
        Me.pnlRTop.PerformLayout()
        CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrderID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.ueSupplyForDays2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrepayCardNo2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelCode2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomerName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocSalesName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelSalesName2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOrderID2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueToSupplyLower2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueToSupplyUpper2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.vsEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.txtPrepayCardNo3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueStartDay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtDispDate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueEndDay3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
