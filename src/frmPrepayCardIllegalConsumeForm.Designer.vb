Partial Class frmPrepayCardIllegalConsumeForm
#Region " Windows 窗体设计器生成的代码 "

    '窗体重写 Dispose，以清理组件列表。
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
    Friend WithEvents pnlRTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents pnlRBottom As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPrepayCardNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtTelCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents udtBeginDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents udtEndDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents _frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents chkIsLimitDate As System.Windows.Forms.CheckBox
    Friend WithEvents optIllegalType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrepayCardIllegalConsumeForm))
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindNext")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("FindPrevious")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim PopupControlContainerTool11 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ExportData")
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim PopupMenuTool7 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainEdit")
        Dim ButtonTool36 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AddNew")
        Dim ButtonTool37 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Modify")
        Dim ButtonTool38 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Delete")
        Dim ButtonTool39 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("View")
        Dim ButtonTool40 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("SelectAll")
        Dim ButtonTool41 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("CopyVS")
        Dim PopupMenuTool8 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim PopupControlContainerTool8 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim PopupControlContainerTool9 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim PopupControlContainerTool10 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Refresh")
        Dim PopupMenuTool9 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFormat")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("AutoSizeColWidth")
        Dim ButtonTool42 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ResetFormat")
        Dim PopupMenuTool10 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim ButtonTool43 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim ButtonTool44 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim ButtonTool45 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim LabelTool3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim PopupControlContainerTool15 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("FormatList")
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupControlContainerTool12 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Find")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupControlContainerTool13 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Filter")
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim PopupControlContainerTool14 As Infragistics.Win.UltraWinToolbars.PopupControlContainerTool = New Infragistics.Win.UltraWinToolbars.PopupControlContainerTool("Sort")
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlRTop = New System.Windows.Forms.Panel()
        Me.udtBeginDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.chkIsLimitDate = New System.Windows.Forms.CheckBox()
        Me.optIllegalType = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtTelCode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtPrepayCardNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.txtSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.udtEndDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.pnlRBottom = New System.Windows.Forms.Panel()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRTop.SuspendLayout()
        CType(Me.udtBeginDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optIllegalType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRight.SuspendLayout()
        Me.pnlRBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'vslst
        '
        Me.vslst.AllowEditing = False
        Me.vslst.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vslst.AllowSorting = CType(2, C1.Win.C1FlexGrid.AllowSortingEnum)
        Me.vslst.ColumnInfo = "3,0,0,0,0,75,Columns:"
        Me.uMenu.SetContextMenuUltra(Me.vslst, "MainEdit")
        Me.vslst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vslst.Location = New System.Drawing.Point(0, 0)
        Me.vslst.Name = "vslst"
        Me.vslst.Rows.Count = 1
        Me.vslst.Size = New System.Drawing.Size(792, 239)
        Me.vslst.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.vslst, "选择行双击鼠标，显示相关订单日话费分析表")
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
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7, PopupControlContainerTool1, PopupControlContainerTool2, PopupControlContainerTool3, PopupControlContainerTool4, LabelTool1, ButtonTool10, LabelTool2, ButtonTool11})
        Me.uMenu.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar2})
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        ButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        ButtonTool8.SharedPropsInternal.Caption = "打印(&P)"
        ButtonTool8.SharedPropsInternal.Category = "mnuFile"
        ButtonTool8.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        ButtonTool8.SharedPropsInternal.ToolTipText = "打印"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        ButtonTool9.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool9.SharedPropsInternal.Caption = "打印预览(&V)"
        ButtonTool9.SharedPropsInternal.Category = "mnuFile"
        ButtonTool9.SharedPropsInternal.ToolTipText = "打印预览"
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        ButtonTool17.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        ButtonTool17.SharedPropsInternal.Caption = "页面设置"
        ButtonTool17.SharedPropsInternal.Category = "mnuFile"
        ButtonTool17.SharedPropsInternal.ToolTipText = "页面设置"
        ButtonTool16.SharedPropsInternal.Caption = "导出数据"
        ButtonTool16.SharedPropsInternal.Category = "mnuFile"
        ButtonTool16.SharedPropsInternal.ToolTipText = "导出数据"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        ButtonTool15.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        ButtonTool15.SharedPropsInternal.Caption = "关闭(&C)"
        ButtonTool15.SharedPropsInternal.Category = "mnuFile"
        ButtonTool15.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.AltF4
        ButtonTool15.SharedPropsInternal.ToolTipText = "关闭"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        ButtonTool23.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool23.SharedPropsInternal.Caption = "新增(&N)"
        ButtonTool23.SharedPropsInternal.Category = "mnuEdit"
        ButtonTool23.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        ButtonTool23.SharedPropsInternal.ToolTipText = "新增"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        ButtonTool22.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool22.SharedPropsInternal.Caption = "修改(&M)"
        ButtonTool22.SharedPropsInternal.Category = "mnuEdit"
        ButtonTool22.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        ButtonTool22.SharedPropsInternal.ToolTipText = "修改"
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        ButtonTool21.SharedPropsInternal.AppearancesSmall.Appearance = Appearance8
        ButtonTool21.SharedPropsInternal.Caption = "删除(&D)"
        ButtonTool21.SharedPropsInternal.Category = "mnuEdit"
        ButtonTool21.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        ButtonTool21.SharedPropsInternal.ToolTipText = "删除"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        ButtonTool20.SharedPropsInternal.AppearancesSmall.Appearance = Appearance9
        ButtonTool20.SharedPropsInternal.Caption = "查看(&V)"
        ButtonTool20.SharedPropsInternal.Category = "mnuEdit"
        ButtonTool20.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.None
        ButtonTool20.SharedPropsInternal.ToolTipText = "查看"
        ButtonTool19.SharedPropsInternal.Caption = "全选(&A)"
        ButtonTool19.SharedPropsInternal.Category = "mnuEdit"
        ButtonTool19.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        ButtonTool19.SharedPropsInternal.ToolTipText = "全选"
        ButtonTool14.SharedPropsInternal.Caption = "复制选择区域(C)"
        ButtonTool14.SharedPropsInternal.Category = "mnuEdit"
        ButtonTool14.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        ButtonTool14.SharedPropsInternal.ToolTipText = "复制选择区域"
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        ButtonTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance10
        ButtonTool13.SharedPropsInternal.Caption = "查找下一个(&N)"
        ButtonTool13.SharedPropsInternal.Category = "mnuView"
        ButtonTool13.SharedPropsInternal.ToolTipText = "查找下一个"
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        ButtonTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance11
        ButtonTool12.SharedPropsInternal.Caption = "查找上一个(&P)"
        ButtonTool12.SharedPropsInternal.Category = "mnuView"
        ButtonTool12.SharedPropsInternal.ToolTipText = "查找上一个"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        ButtonTool18.SharedPropsInternal.AppearancesSmall.Appearance = Appearance12
        ButtonTool18.SharedPropsInternal.Caption = "刷新(&R)"
        ButtonTool18.SharedPropsInternal.Category = "mnuView"
        ButtonTool18.SharedPropsInternal.Shortcut = System.Windows.Forms.Shortcut.F5
        ButtonTool18.SharedPropsInternal.ToolTipText = "刷新"
        ButtonTool26.SharedPropsInternal.Caption = "自动调整列宽(&W)..."
        ButtonTool26.SharedPropsInternal.Category = "mnuFormat"
        ButtonTool26.SharedPropsInternal.ToolTipText = "自动调整列宽"
        ButtonTool27.SharedPropsInternal.Caption = "所有格式恢复工厂设置"
        ButtonTool27.SharedPropsInternal.Category = "mnuFormat"
        ButtonTool27.SharedPropsInternal.ToolTipText = "所有格式恢复工厂设置"
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        ButtonTool28.SharedPropsInternal.AppearancesSmall.Appearance = Appearance13
        ButtonTool28.SharedPropsInternal.Caption = "目录(&C)"
        ButtonTool28.SharedPropsInternal.Category = "mnuHelp"
        ButtonTool28.SharedPropsInternal.ToolTipText = "目录"
        Appearance14.Image = CType(resources.GetObject("Appearance14.Image"), Object)
        ButtonTool29.SharedPropsInternal.AppearancesSmall.Appearance = Appearance14
        ButtonTool29.SharedPropsInternal.Caption = "索引(&I)"
        ButtonTool29.SharedPropsInternal.Category = "mnuHelp"
        ButtonTool29.SharedPropsInternal.ToolTipText = "索引"
        ButtonTool30.SharedPropsInternal.Caption = "关于(&A)..."
        ButtonTool30.SharedPropsInternal.Category = "mnuHelp"
        ButtonTool30.SharedPropsInternal.ToolTipText = "关于..."
        PopupMenuTool6.SharedPropsInternal.Caption = "文件(&F)"
        PopupMenuTool6.SharedPropsInternal.Category = "mnuMain"
        ButtonTool33.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool11.InstanceProps.IsFirstInGroup = True
        ButtonTool34.InstanceProps.IsFirstInGroup = True
        ButtonTool35.InstanceProps.IsFirstInGroup = True
        PopupMenuTool6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool31, ButtonTool32, ButtonTool33, PopupControlContainerTool11, ButtonTool34, ButtonTool35})
        PopupMenuTool7.SharedPropsInternal.Caption = "编辑(&E)"
        PopupMenuTool7.SharedPropsInternal.Category = "mnuMain"
        ButtonTool39.InstanceProps.IsFirstInGroup = True
        ButtonTool40.InstanceProps.IsFirstInGroup = True
        PopupMenuTool7.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool36, ButtonTool37, ButtonTool38, ButtonTool39, ButtonTool40, ButtonTool41})
        PopupMenuTool8.SharedPropsInternal.Caption = "视图(&V)"
        PopupMenuTool8.SharedPropsInternal.Category = "mnuMain"
        PopupControlContainerTool9.InstanceProps.IsFirstInGroup = True
        PopupControlContainerTool10.InstanceProps.IsFirstInGroup = True
        ButtonTool25.InstanceProps.IsFirstInGroup = True
        PopupMenuTool8.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupControlContainerTool8, PopupControlContainerTool9, PopupControlContainerTool10, ButtonTool25})
        PopupMenuTool9.SharedPropsInternal.Caption = "格式(&T)"
        PopupMenuTool9.SharedPropsInternal.Category = "mnuMain"
        ButtonTool42.InstanceProps.IsFirstInGroup = True
        PopupMenuTool9.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool24, ButtonTool42})
        PopupMenuTool10.SharedPropsInternal.Caption = "帮助(&H)"
        PopupMenuTool10.SharedPropsInternal.Category = "mnuMain"
        ButtonTool45.InstanceProps.IsFirstInGroup = True
        PopupMenuTool10.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool43, ButtonTool44, ButtonTool45})
        LabelTool3.SharedProps.Spring = True
        Appearance15.Image = CType(resources.GetObject("Appearance15.Image"), Object)
        PopupControlContainerTool15.SharedPropsInternal.AppearancesSmall.Appearance = Appearance15
        PopupControlContainerTool15.SharedPropsInternal.Caption = "报表格式"
        PopupControlContainerTool15.SharedPropsInternal.Category = "mnuFile"
        Appearance16.Image = CType(resources.GetObject("Appearance16.Image"), Object)
        PopupControlContainerTool12.SharedPropsInternal.AppearancesSmall.Appearance = Appearance16
        PopupControlContainerTool12.SharedPropsInternal.Caption = "查找(&F)"
        PopupControlContainerTool12.SharedPropsInternal.Category = "mnuView"
        PopupControlContainerTool12.SharedPropsInternal.ToolTipText = "查找"
        Appearance17.Image = CType(resources.GetObject("Appearance17.Image"), Object)
        PopupControlContainerTool13.SharedPropsInternal.AppearancesSmall.Appearance = Appearance17
        PopupControlContainerTool13.SharedPropsInternal.Caption = "过滤(&L)"
        PopupControlContainerTool13.SharedPropsInternal.Category = "mnuView"
        PopupControlContainerTool13.SharedPropsInternal.ToolTipText = "过滤"
        Appearance18.Image = CType(resources.GetObject("Appearance18.Image"), Object)
        PopupControlContainerTool14.SharedPropsInternal.AppearancesSmall.Appearance = Appearance18
        PopupControlContainerTool14.SharedPropsInternal.Caption = "排序(&S)"
        PopupControlContainerTool14.SharedPropsInternal.Category = "mnuView"
        PopupControlContainerTool14.SharedPropsInternal.ToolTipText = "排序"
        Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool8, ButtonTool9, ButtonTool17, ButtonTool16, ButtonTool15, ButtonTool23, ButtonTool22, ButtonTool21, ButtonTool20, ButtonTool19, ButtonTool14, ButtonTool13, ButtonTool12, ButtonTool18, ButtonTool26, ButtonTool27, ButtonTool28, ButtonTool29, ButtonTool30, PopupMenuTool6, PopupMenuTool7, PopupMenuTool8, PopupMenuTool9, PopupMenuTool10, LabelTool3, PopupControlContainerTool15, PopupControlContainerTool12, PopupControlContainerTool13, PopupControlContainerTool14})
        '
        '_frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left
        '
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 50)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left.Name = "_frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left"
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 307)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right
        '
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(792, 50)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right.Name = "_frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right"
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 307)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top
        '
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top.Name = "_frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top"
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(792, 50)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom
        '
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 357)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom.Name = "_frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom"
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(792, 0)
        Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
        '
        'pnlRTop
        '
        Me.pnlRTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlRTop.Controls.Add(Me.udtBeginDate)
        Me.pnlRTop.Controls.Add(Me.chkIsLimitDate)
        Me.pnlRTop.Controls.Add(Me.optIllegalType)
        Me.pnlRTop.Controls.Add(Me.Label27)
        Me.pnlRTop.Controls.Add(Me.txtTelCode)
        Me.pnlRTop.Controls.Add(Me.txtPrepayCardNo)
        Me.pnlRTop.Controls.Add(Me.Label19)
        Me.pnlRTop.Controls.Add(Me.Label15)
        Me.pnlRTop.Controls.Add(Me.btnRefresh)
        Me.pnlRTop.Controls.Add(Me.ucmbBusiType)
        Me.pnlRTop.Controls.Add(Me.txtSalesName)
        Me.pnlRTop.Controls.Add(Me.Label3)
        Me.pnlRTop.Controls.Add(Me.Label4)
        Me.pnlRTop.Controls.Add(Me.udtEndDate)
        Me.pnlRTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlRTop.Name = "pnlRTop"
        Me.pnlRTop.Size = New System.Drawing.Size(792, 64)
        Me.pnlRTop.TabIndex = 0
        '
        'udtBeginDate
        '
        Me.udtBeginDate.AutoSize = False
        Me.udtBeginDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.udtBeginDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtBeginDate.FormatString = "yyyy-MM-dd"
        Me.udtBeginDate.Location = New System.Drawing.Point(528, 8)
        Me.udtBeginDate.MaskInput = "yyyy-mm-dd"
        Me.udtBeginDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtBeginDate.Name = "udtBeginDate"
        Me.udtBeginDate.Nullable = False
        Me.udtBeginDate.Size = New System.Drawing.Size(104, 21)
        Me.udtBeginDate.TabIndex = 3
        '
        'chkIsLimitDate
        '
        Me.chkIsLimitDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsLimitDate.Location = New System.Drawing.Point(432, 8)
        Me.chkIsLimitDate.Name = "chkIsLimitDate"
        Me.chkIsLimitDate.Size = New System.Drawing.Size(112, 24)
        Me.chkIsLimitDate.TabIndex = 28
        Me.chkIsLimitDate.Text = "消费日期(&M)："
        '
        'optIllegalType
        '
        Me.optIllegalType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optIllegalType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.optIllegalType.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.optIllegalType.ItemAppearance = Appearance19
        ValueListItem1.DisplayText = "主叫没有登记"
        ValueListItem2.DisplayText = "主叫绑错卡号"
        ValueListItem3.DisplayText = "订单已经销户"
        Me.optIllegalType.Items.Add(ValueListItem1)
        Me.optIllegalType.Items.Add(ValueListItem2)
        Me.optIllegalType.Items.Add(ValueListItem3)
        Me.optIllegalType.Location = New System.Drawing.Point(656, 8)
        Me.optIllegalType.Name = "optIllegalType"
        Me.optIllegalType.Size = New System.Drawing.Size(96, 48)
        Me.optIllegalType.TabIndex = 27
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(224, 32)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(88, 21)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "主叫号码(&T)："
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTelCode
        '
        Me.txtTelCode.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.txtTelCode.Location = New System.Drawing.Point(312, 32)
        Me.txtTelCode.Name = "txtTelCode"
        Me.txtTelCode.Size = New System.Drawing.Size(104, 21)
        Me.txtTelCode.TabIndex = 11
        '
        'txtPrepayCardNo
        '
        Me.txtPrepayCardNo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.txtPrepayCardNo.Location = New System.Drawing.Point(312, 8)
        Me.txtPrepayCardNo.Name = "txtPrepayCardNo"
        Me.txtPrepayCardNo.Size = New System.Drawing.Size(104, 21)
        Me.txtPrepayCardNo.TabIndex = 9
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(224, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 21)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "预付费卡号&N："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(472, 32)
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
        Me.btnRefresh.Location = New System.Drawing.Point(768, 8)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(21, 21)
        Me.btnRefresh.TabIndex = 18
        Me.btnRefresh.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "刷新预付费卡资料列表")
        '
        'ucmbBusiType
        '
        Me.ucmbBusiType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.ucmbBusiType.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.ucmbBusiType.Location = New System.Drawing.Point(104, 8)
        Me.ucmbBusiType.Name = "ucmbBusiType"
        Me.ucmbBusiType.Size = New System.Drawing.Size(104, 21)
        Me.ucmbBusiType.TabIndex = 1
        '
        'txtSalesName
        '
        Me.txtSalesName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.txtSalesName.Location = New System.Drawing.Point(104, 32)
        Me.txtSalesName.Name = "txtSalesName"
        Me.txtSalesName.Size = New System.Drawing.Size(104, 21)
        Me.txtSalesName.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 32)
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
        'udtEndDate
        '
        Me.udtEndDate.AutoSize = False
        Me.udtEndDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.udtEndDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtEndDate.FormatString = "yyyy-MM-dd"
        Me.udtEndDate.Location = New System.Drawing.Point(528, 32)
        Me.udtEndDate.MaskInput = "yyyy-mm-dd"
        Me.udtEndDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtEndDate.Name = "udtEndDate"
        Me.udtEndDate.Nullable = False
        Me.udtEndDate.Size = New System.Drawing.Size(104, 21)
        Me.udtEndDate.TabIndex = 5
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
        Me.pnlRBottom.Controls.Add(Me.vslst)
        Me.pnlRBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRBottom.Location = New System.Drawing.Point(0, 68)
        Me.pnlRBottom.Name = "pnlRBottom"
        Me.pnlRBottom.Size = New System.Drawing.Size(792, 239)
        Me.pnlRBottom.TabIndex = 1
        '
        'Splitter3
        '
        Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter3.Location = New System.Drawing.Point(0, 64)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(792, 4)
        Me.Splitter3.TabIndex = 8
        Me.Splitter3.TabStop = False
        '
        'frmPrepayCardIllegalConsumeForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(792, 357)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmPrepayCardIllegalConsumeForm_Toolbars_Dock_Area_Bottom)
        Me.Name = "frmPrepayCardIllegalConsumeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预付费卡非法消费统计表"
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRTop.ResumeLayout(False)
        CType(Me.udtBeginDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optIllegalType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTelCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtEndDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRight.ResumeLayout(False)
        Me.pnlRBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
