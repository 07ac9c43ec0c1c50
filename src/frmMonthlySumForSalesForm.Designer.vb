Partial Class frmMonthlySumForSalesForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents uMenu As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Public WithEvents vslst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    Friend WithEvents pnlRTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents pnlRBottom As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtTelSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents udtBeginDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents udtEndDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents uePeriodYear As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ucmbPeriod As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ucmbSalesType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents _frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents udtOrderEndDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents udtOrderBeginDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents chkIsLimitOrderDate As System.Windows.Forms.CheckBox

#Region "Windows Form Designer generated code"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Toolbar")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim PopupControlContainerTool1 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim PopupControlContainerTool2 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim PopupControlContainerTool3 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim PopupControlContainerTool4 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMonthlySumForSalesForm))
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindNext")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindPrevious")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim PopupControlContainerTool5 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        Dim PopupMenuTool8 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim PopupControlContainerTool6 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim PopupControlContainerTool7 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim PopupControlContainerTool8 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim PopupMenuTool9 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        Dim PopupMenuTool10 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim PopupControlContainerTool9 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupControlContainerTool10 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupControlContainerTool11 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PopupControlContainerTool12 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.pnlRTop = New System.Windows.Forms.Panel
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.uePeriodYear = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.udtBeginDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.udtEndDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtTelSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label6 = New System.Windows.Forms.Label
        Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ucmbPeriod = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ucmbSalesType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label3 = New System.Windows.Forms.Label
        Me.udtOrderEndDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label7 = New System.Windows.Forms.Label
        Me.udtOrderBeginDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.chkIsLimitOrderDate = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.pnlRBottom = New System.Windows.Forms.Panel
        Me.Splitter3 = New System.Windows.Forms.Splitter
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRTop.SuspendLayout()
        CType(Me.uePeriodYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtBeginDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbSalesType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtOrderEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtOrderBeginDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlRBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'vslst
        '
        Me.vslst.AllowEditing = False
        Me.vslst.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vslst.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.SingleColumn
        Me.vslst.ColumnInfo = "3,0,0,0,0,75,Columns:"
        Me.uMenu.SetContextMenuUltra(Me.vslst, "MainEdit")
        Me.vslst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vslst.Location = New System.Drawing.Point(0, 0)
        Me.vslst.Name = "vslst"
        Me.vslst.Rows.Count = 1
        Me.vslst.Size = New System.Drawing.Size(728, 223)
        Me.vslst.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.vslst, "选择行双击鼠标，显示相关订单日话费分析表")
        '
        'uMenu
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackGradientAlignment = CType(1, Infragistics.Win.GradientAlignment)
        Appearance1.BackGradientStyle = CType(4, Infragistics.Win.GradientStyle)
        Me.uMenu.Appearance = Appearance1
        Me.uMenu.DesignerFlags = 1
        Me.uMenu.DockWithinContainer = Me
        Me.uMenu.ImageTransparentColor = System.Drawing.Color.Silver
        Me.uMenu.ShowFullMenusDelay = 500
        Me.uMenu.Style = CType(2, Infragistics.Win.UltraWinToolbars.ToolbarStyle)
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.IsMainMenuBar = True
        UltraToolbar1.Text = "菜单"
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool2, PopupMenuTool3, PopupMenuTool4, PopupMenuTool5})
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 1
        UltraToolbar2.Text = "工具条"
        ButtonTool3.InstanceProps.IsFirstInGroup = True
        ButtonTool4.InstanceProps.IsFirstInGroup = True
        ButtonTool7.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool2.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool3.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool4.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.Width = 25
        LabelTool2.InstanceProps.Width = 25
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7, PopupControlContainerTool1, PopupControlContainerTool2, PopupControlContainerTool3, PopupControlContainerTool4, LabelTool1, ButtonTool8, LabelTool2, ButtonTool9})
        Me.uMenu.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar2})
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        ButtonTool10.SharedProps.AppearancesSmall.Appearance = Appearance2
        ButtonTool10.SharedProps.Caption = "打印(&P)"
        ButtonTool10.SharedProps.Category = "mnuFile"
        ButtonTool10.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        ButtonTool10.SharedProps.ToolTipText = "打印"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        ButtonTool11.SharedProps.AppearancesSmall.Appearance = Appearance3
        ButtonTool11.SharedProps.Caption = "打印预览(&V)"
        ButtonTool11.SharedProps.Category = "mnuFile"
        ButtonTool11.SharedProps.ToolTipText = "打印预览"
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        ButtonTool12.SharedProps.AppearancesSmall.Appearance = Appearance4
        ButtonTool12.SharedProps.Caption = "页面设置"
        ButtonTool12.SharedProps.Category = "mnuFile"
        ButtonTool12.SharedProps.ToolTipText = "页面设置"
        ButtonTool13.SharedProps.Caption = "导出数据"
        ButtonTool13.SharedProps.Category = "mnuFile"
        ButtonTool13.SharedProps.ToolTipText = "导出数据"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        ButtonTool14.SharedProps.AppearancesSmall.Appearance = Appearance5
        ButtonTool14.SharedProps.Caption = "关闭(&C)"
        ButtonTool14.SharedProps.Category = "mnuFile"
        ButtonTool14.SharedProps.Shortcut = System.Windows.Forms.Shortcut.AltF4
        ButtonTool14.SharedProps.ToolTipText = "关闭"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        ButtonTool15.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool15.SharedProps.Caption = "新增(&N)"
        ButtonTool15.SharedProps.Category = "mnuEdit"
        ButtonTool15.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        ButtonTool15.SharedProps.ToolTipText = "新增"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        ButtonTool16.SharedProps.AppearancesSmall.Appearance = Appearance7
        ButtonTool16.SharedProps.Caption = "修改(&M)"
        ButtonTool16.SharedProps.Category = "mnuEdit"
        ButtonTool16.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        ButtonTool16.SharedProps.ToolTipText = "修改"
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        ButtonTool17.SharedProps.AppearancesSmall.Appearance = Appearance8
        ButtonTool17.SharedProps.Caption = "删除(&D)"
        ButtonTool17.SharedProps.Category = "mnuEdit"
        ButtonTool17.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        ButtonTool17.SharedProps.ToolTipText = "删除"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        ButtonTool18.SharedProps.AppearancesSmall.Appearance = Appearance9
        ButtonTool18.SharedProps.Caption = "查看(&V)"
        ButtonTool18.SharedProps.Category = "mnuEdit"
        ButtonTool18.SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
        ButtonTool18.SharedProps.ToolTipText = "查看"
        ButtonTool19.SharedProps.Caption = "全选(&A)"
        ButtonTool19.SharedProps.Category = "mnuEdit"
        ButtonTool19.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        ButtonTool19.SharedProps.ToolTipText = "全选"
        ButtonTool20.SharedProps.Caption = "复制选择区域(C)"
        ButtonTool20.SharedProps.Category = "mnuEdit"
        ButtonTool20.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        ButtonTool20.SharedProps.ToolTipText = "复制选择区域"
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        ButtonTool21.SharedProps.AppearancesSmall.Appearance = Appearance10
        ButtonTool21.SharedProps.Caption = "查找下一个(&N)"
        ButtonTool21.SharedProps.Category = "mnuView"
        ButtonTool21.SharedProps.ToolTipText = "查找下一个"
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        ButtonTool22.SharedProps.AppearancesSmall.Appearance = Appearance11
        ButtonTool22.SharedProps.Caption = "查找上一个(&P)"
        ButtonTool22.SharedProps.Category = "mnuView"
        ButtonTool22.SharedProps.ToolTipText = "查找上一个"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        ButtonTool23.SharedProps.AppearancesSmall.Appearance = Appearance12
        ButtonTool23.SharedProps.Caption = "刷新(&R)"
        ButtonTool23.SharedProps.Category = "mnuView"
        ButtonTool23.SharedProps.Shortcut = System.Windows.Forms.Shortcut.F5
        ButtonTool23.SharedProps.ToolTipText = "刷新"
        ButtonTool24.SharedProps.Caption = "自动调整列宽(&W)..."
        ButtonTool24.SharedProps.Category = "mnuFormat"
        ButtonTool24.SharedProps.ToolTipText = "自动调整列宽"
        ButtonTool25.SharedProps.Caption = "所有格式恢复工厂设置"
        ButtonTool25.SharedProps.Category = "mnuFormat"
        ButtonTool25.SharedProps.ToolTipText = "所有格式恢复工厂设置"
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        ButtonTool26.SharedProps.AppearancesSmall.Appearance = Appearance13
        ButtonTool26.SharedProps.Caption = "目录(&C)"
        ButtonTool26.SharedProps.Category = "mnuHelp"
        ButtonTool26.SharedProps.ToolTipText = "目录"
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        ButtonTool27.SharedProps.AppearancesSmall.Appearance = Appearance14
        ButtonTool27.SharedProps.Caption = "索引(&I)"
        ButtonTool27.SharedProps.Category = "mnuHelp"
        ButtonTool27.SharedProps.ToolTipText = "索引"
        ButtonTool28.SharedProps.Caption = "关于(&A)..."
        ButtonTool28.SharedProps.Category = "mnuHelp"
        ButtonTool28.SharedProps.ToolTipText = "关于..."
        PopupMenuTool6.SharedProps.Caption = "文件(&F)"
        PopupMenuTool6.SharedProps.Category = "mnuMain"
        ButtonTool31.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool5.InstanceProps.IsFirstInGroup = True
        ButtonTool32.InstanceProps.IsFirstInGroup = True
        ButtonTool33.InstanceProps.IsFirstInGroup = True
        PopupMenuTool6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool29, ButtonTool30, ButtonTool31, PopupControlContainerTool5, ButtonTool32, ButtonTool33})
        PopupMenuTool7.SharedProps.Caption = "编辑(&E)"
        PopupMenuTool7.SharedProps.Category = "mnuMain"
        ButtonTool37.InstanceProps.IsFirstInGroup = True
        ButtonTool38.InstanceProps.IsFirstInGroup = True
        PopupMenuTool7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool34, ButtonTool35, ButtonTool36, ButtonTool37, ButtonTool38, ButtonTool39})
        PopupMenuTool8.SharedProps.Caption = "视图(&V)"
        PopupMenuTool8.SharedProps.Category = "mnuMain"
        PopupControlContainerTool7.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool8.InstanceProps.IsFirstInGroup = True
        ButtonTool40.InstanceProps.IsFirstInGroup = True
        PopupMenuTool8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupControlContainerTool6, PopupControlContainerTool7, PopupControlContainerTool8, ButtonTool40})
        PopupMenuTool9.SharedProps.Caption = "格式(&T)"
        PopupMenuTool9.SharedProps.Category = "mnuMain"
        ButtonTool42.InstanceProps.IsFirstInGroup = True
        PopupMenuTool9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool41, ButtonTool42})
        PopupMenuTool10.SharedProps.Caption = "帮助(&H)"
        PopupMenuTool10.SharedProps.Category = "mnuMain"
        ButtonTool45.InstanceProps.IsFirstInGroup = True
        PopupMenuTool10.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool43, ButtonTool44, ButtonTool45})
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
        PopupControlContainerTool12.SharedProps.AppearancesSmall.Appearance = Appearance18
        PopupControlContainerTool12.SharedProps.Caption = "排序(&S)"
        PopupControlContainerTool12.SharedProps.Category = "mnuView"
        PopupControlContainerTool12.SharedProps.ToolTipText = "排序"
        Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool10, ButtonTool11, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16, ButtonTool17, ButtonTool18, ButtonTool19, ButtonTool20, ButtonTool21, ButtonTool22, ButtonTool23, ButtonTool24, ButtonTool25, ButtonTool26, ButtonTool27, ButtonTool28, PopupMenuTool6, PopupMenuTool7, PopupMenuTool8, PopupMenuTool9, PopupMenuTool10, LabelTool3, PopupControlContainerTool9, PopupControlContainerTool10, PopupControlContainerTool11, PopupControlContainerTool12})
        '
        '_frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left
        '
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left.Name = "_frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left"
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 307)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
        '
        '_frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right
        '
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(728, 50)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right.Name = "_frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right"
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 307)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
        '
        '_frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top
        '
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top.Name = "_frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top"
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(728, 50)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
        '
        '_frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom
        '
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 357)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom.Name = "_frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom"
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(728, 0)
        Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
        '
        'pnlRTop
        '
        Me.pnlRTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlRTop.Controls.Add(Me.btnRefresh)
        Me.pnlRTop.Controls.Add(Me.uePeriodYear)
        Me.pnlRTop.Controls.Add(Me.udtBeginDate)
        Me.pnlRTop.Controls.Add(Me.udtEndDate)
        Me.pnlRTop.Controls.Add(Me.Label15)
        Me.pnlRTop.Controls.Add(Me.txtTelSalesName)
        Me.pnlRTop.Controls.Add(Me.Label6)
        Me.pnlRTop.Controls.Add(Me.ucmbBusiType)
        Me.pnlRTop.Controls.Add(Me.Label4)
        Me.pnlRTop.Controls.Add(Me.Label17)
        Me.pnlRTop.Controls.Add(Me.Label1)
        Me.pnlRTop.Controls.Add(Me.Label2)
        Me.pnlRTop.Controls.Add(Me.ucmbPeriod)
        Me.pnlRTop.Controls.Add(Me.ucmbSalesType)
        Me.pnlRTop.Controls.Add(Me.Label3)
        Me.pnlRTop.Controls.Add(Me.udtOrderEndDate)
        Me.pnlRTop.Controls.Add(Me.Label7)
        Me.pnlRTop.Controls.Add(Me.udtOrderBeginDate)
        Me.pnlRTop.Controls.Add(Me.chkIsLimitOrderDate)
        Me.pnlRTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlRTop.Name = "pnlRTop"
        Me.pnlRTop.Size = New System.Drawing.Size(728, 80)
        Me.pnlRTop.TabIndex = 0
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(363, 32)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(21, 21)
        Me.btnRefresh.TabIndex = 10
        Me.btnRefresh.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "刷新帐期")
        '
        'uePeriodYear
        '
        Me.uePeriodYear.AutoSize = False
        Me.uePeriodYear.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.uePeriodYear.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.uePeriodYear.FormatString = "0000"
        Me.uePeriodYear.Location = New System.Drawing.Point(280, 8)
        Me.uePeriodYear.MaxValue = 9999
        Me.uePeriodYear.MinValue = 1950
        Me.uePeriodYear.Name = "uePeriodYear"
        Me.uePeriodYear.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.uePeriodYear.Size = New System.Drawing.Size(104, 21)
        Me.uePeriodYear.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.uePeriodYear.TabIndex = 7
        Me.uePeriodYear.Value = 2004
        '
        'udtBeginDate
        '
        Me.udtBeginDate.AutoSize = False
        Me.udtBeginDate.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.udtBeginDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtBeginDate.FormatString = "yyyy-MM-dd"
        Me.udtBeginDate.Location = New System.Drawing.Point(488, 8)
        Me.udtBeginDate.MaskInput = "yyyy-mm-dd"
        Me.udtBeginDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtBeginDate.Name = "udtBeginDate"
        Me.udtBeginDate.Nullable = False
        Me.udtBeginDate.Size = New System.Drawing.Size(96, 21)
        Me.udtBeginDate.TabIndex = 12
        '
        'udtEndDate
        '
        Me.udtEndDate.AutoSize = False
        Me.udtEndDate.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.udtEndDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtEndDate.FormatString = "yyyy-MM-dd"
        Me.udtEndDate.Location = New System.Drawing.Point(616, 8)
        Me.udtEndDate.MaskInput = "yyyy-mm-dd"
        Me.udtEndDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtEndDate.Name = "udtEndDate"
        Me.udtEndDate.Nullable = False
        Me.udtEndDate.Size = New System.Drawing.Size(96, 21)
        Me.udtEndDate.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(584, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 21)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "到"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTelSalesName
        '
        Me.txtTelSalesName.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtTelSalesName.Location = New System.Drawing.Point(104, 32)
        Me.txtTelSalesName.Name = "txtTelSalesName"
        Me.txtTelSalesName.Size = New System.Drawing.Size(104, 21)
        Me.txtTelSalesName.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 21)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "营销员名称(&T)："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucmbBusiType
        '
        Me.ucmbBusiType.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ucmbBusiType.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.ucmbBusiType.Location = New System.Drawing.Point(104, 8)
        Me.ucmbBusiType.Name = "ucmbBusiType"
        Me.ucmbBusiType.Size = New System.Drawing.Size(104, 21)
        Me.ucmbBusiType.TabIndex = 1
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
        Me.Label17.Location = New System.Drawing.Point(392, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 21)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "消费日期(&C)："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(216, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 21)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "年度(&M)："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(216, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 21)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "帐期(&P)："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucmbPeriod
        '
        Me.ucmbPeriod.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ucmbPeriod.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.ucmbPeriod.Location = New System.Drawing.Point(280, 32)
        Me.ucmbPeriod.Name = "ucmbPeriod"
        Me.ucmbPeriod.Size = New System.Drawing.Size(83, 21)
        Me.ucmbPeriod.TabIndex = 9
        '
        'ucmbSalesType
        '
        Me.ucmbSalesType.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ucmbSalesType.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.ucmbSalesType.Location = New System.Drawing.Point(104, 56)
        Me.ucmbSalesType.Name = "ucmbSalesType"
        Me.ucmbSalesType.Size = New System.Drawing.Size(104, 21)
        Me.ucmbSalesType.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 21)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "营销员角色(&A)："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'udtOrderEndDate
        '
        Me.udtOrderEndDate.AutoSize = False
        Me.udtOrderEndDate.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.udtOrderEndDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtOrderEndDate.FormatString = "yyyy-MM-dd"
        Me.udtOrderEndDate.Location = New System.Drawing.Point(616, 32)
        Me.udtOrderEndDate.MaskInput = "yyyy-mm-dd"
        Me.udtOrderEndDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtOrderEndDate.Name = "udtOrderEndDate"
        Me.udtOrderEndDate.Nullable = False
        Me.udtOrderEndDate.Size = New System.Drawing.Size(96, 21)
        Me.udtOrderEndDate.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(584, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 21)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "到"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'udtOrderBeginDate
        '
        Me.udtOrderBeginDate.AutoSize = False
        Me.udtOrderBeginDate.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.udtOrderBeginDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtOrderBeginDate.FormatString = "yyyy-MM-dd"
        Me.udtOrderBeginDate.Location = New System.Drawing.Point(488, 32)
        Me.udtOrderBeginDate.MaskInput = "yyyy-mm-dd"
        Me.udtOrderBeginDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtOrderBeginDate.Name = "udtOrderBeginDate"
        Me.udtOrderBeginDate.Nullable = False
        Me.udtOrderBeginDate.Size = New System.Drawing.Size(96, 21)
        Me.udtOrderBeginDate.TabIndex = 16
        '
        'chkIsLimitOrderDate
        '
        Me.chkIsLimitOrderDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsLimitOrderDate.Location = New System.Drawing.Point(392, 32)
        Me.chkIsLimitOrderDate.Name = "chkIsLimitOrderDate"
        Me.chkIsLimitOrderDate.Size = New System.Drawing.Size(112, 24)
        Me.chkIsLimitOrderDate.TabIndex = 15
        Me.chkIsLimitOrderDate.Text = "订单日期(&O)："
        '
        'pnlRight
        '
        Me.pnlRight.Controls.Add(Me.pnlRBottom)
        Me.pnlRight.Controls.Add(Me.Splitter3)
        Me.pnlRight.Controls.Add(Me.pnlRTop)
        Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRight.Location = New System.Drawing.Point(0, 50)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(728, 307)
        Me.pnlRight.TabIndex = 14
        '
        'pnlRBottom
        '
        Me.pnlRBottom.Controls.Add(Me.vslst)
        Me.pnlRBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRBottom.Location = New System.Drawing.Point(0, 84)
        Me.pnlRBottom.Name = "pnlRBottom"
        Me.pnlRBottom.Size = New System.Drawing.Size(728, 223)
        Me.pnlRBottom.TabIndex = 1
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(0, 80)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(728, 4)
        Me.Splitter3.TabIndex = 8
        Me.Splitter3.TabStop = False
        '
        'frmMonthlySumForSalesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(728, 357)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmMonthlySumForSalesForm_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmMonthlySumForSalesForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "营销员日话费汇总表"
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRTop.ResumeLayout(False)
        CType(Me.uePeriodYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbSalesType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtOrderEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtOrderBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
