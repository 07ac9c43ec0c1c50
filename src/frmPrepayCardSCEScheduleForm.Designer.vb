Partial Class frmPrepayCardSCEScheduleForm
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub

	'窗体重写 dispose 以清理组件列表。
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

	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
	Friend WithEvents uMenu As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
	Public WithEvents vslst As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents pnlRTop As System.Windows.Forms.Panel
	Friend WithEvents pnlRight As System.Windows.Forms.Panel
	Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents pnlRBottom As System.Windows.Forms.Panel
	Friend WithEvents _frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents txtPrepayCardNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ueStartDay As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents udtDispDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
	Friend WithEvents ueEndDay As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor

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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrepayCardSCEScheduleForm))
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
		Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Me.vslst = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
		Me.pnlRTop = New System.Windows.Forms.Panel
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtSalesName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
		Me.txtPrepayCardNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
		Me.Label19 = New System.Windows.Forms.Label
		Me.ueStartDay = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
		Me.udtDispDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.ueEndDay = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.pnlRight = New System.Windows.Forms.Panel
		Me.pnlRBottom = New System.Windows.Forms.Panel
		Me.Splitter3 = New System.Windows.Forms.Splitter
		CType(Me.vslst, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlRTop.SuspendLayout()
		CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ueStartDay, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udtDispDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ueEndDay, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnlRight.SuspendLayout()
		Me.pnlRBottom.SuspendLayout()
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
		Me.vslst.Size = New System.Drawing.Size(792, 161)
		Me.vslst.TabIndex = 0
		'
		'uMenu
		'
		Appearance1.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
		Appearance1.BackColor2 = System.Drawing.Color.White
		Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
		Me.uMenu.Appearance = Appearance1
		Me.uMenu.DesignerFlags = 1
		Me.uMenu.DockWithinContainer = Me
		Me.uMenu.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
		Me.uMenu.ImageTransparentColor = System.Drawing.Color.Silver
		Me.uMenu.ShowFullMenusDelay = 500
		Me.uMenu.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.OfficeXP
		UltraToolbar1.DockedColumn = 0
		UltraToolbar1.DockedRow = 0
		UltraToolbar1.IsMainMenuBar = True
		UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool2, PopupMenuTool3, PopupMenuTool4, PopupMenuTool5})
		UltraToolbar1.Text = "菜单"
		UltraToolbar2.DockedColumn = 0
		UltraToolbar2.DockedRow = 1
		ButtonTool3.InstanceProps.IsFirstInGroup = True
		ButtonTool4.InstanceProps.IsFirstInGroup = True
		ButtonTool7.InstanceProps.IsFirstInGroup = True
		PopupControlContainerTool2.InstanceProps.IsFirstInGroup = True
		PopupControlContainerTool3.InstanceProps.IsFirstInGroup = True
		PopupControlContainerTool4.InstanceProps.IsFirstInGroup = True
		LabelTool1.InstanceProps.IsFirstInGroup = True
		LabelTool1.InstanceProps.Width = 25
		LabelTool2.InstanceProps.Width = 25
		UltraToolbar2.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, ButtonTool7, PopupControlContainerTool1, PopupControlContainerTool2, PopupControlContainerTool3, PopupControlContainerTool4, LabelTool1, ButtonTool8, LabelTool2, ButtonTool9})
		UltraToolbar2.Text = "工具条"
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
		'_frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left
		'
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 48)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left.Name = "_frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left"
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 229)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
		'
		'_frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right
		'
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(792, 48)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right.Name = "_frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right"
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 229)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
		'
		'_frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top
		'
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top.Name = "_frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top"
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(792, 48)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
		'
		'_frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom
		'
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 277)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom.Name = "_frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom"
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(792, 0)
		Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
		'
		'pnlRTop
		'
		Me.pnlRTop.BackColor = System.Drawing.Color.FromArgb(255, 224, 192)
		Me.pnlRTop.Controls.Add(Me.Label3)
		Me.pnlRTop.Controls.Add(Me.txtSalesName)
		Me.pnlRTop.Controls.Add(Me.txtPrepayCardNo)
		Me.pnlRTop.Controls.Add(Me.Label19)
		Me.pnlRTop.Controls.Add(Me.ueStartDay)
		Me.pnlRTop.Controls.Add(Me.udtDispDate)
		Me.pnlRTop.Controls.Add(Me.Label17)
		Me.pnlRTop.Controls.Add(Me.Label15)
		Me.pnlRTop.Controls.Add(Me.ueEndDay)
		Me.pnlRTop.Controls.Add(Me.Label16)
		Me.pnlRTop.Controls.Add(Me.Label4)
		Me.pnlRTop.Controls.Add(Me.ucmbBusiType)
		Me.pnlRTop.Dock = System.Windows.Forms.DockStyle.Top
		Me.pnlRTop.Location = New System.Drawing.Point(0, 0)
		Me.pnlRTop.Name = "pnlRTop"
		Me.pnlRTop.Size = New System.Drawing.Size(792, 64)
		Me.pnlRTop.TabIndex = 0
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(528, 8)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(104, 21)
		Me.Label3.TabIndex = 26
		Me.Label3.Text = "业务员名称(&S)："
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtSalesName
		'
		Me.txtSalesName.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.txtSalesName.Location = New System.Drawing.Point(632, 8)
		Me.txtSalesName.Name = "txtSalesName"
		Me.txtSalesName.Size = New System.Drawing.Size(120, 21)
		Me.txtSalesName.TabIndex = 27
		'
		'txtPrepayCardNo
		'
		Me.txtPrepayCardNo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.txtPrepayCardNo.Location = New System.Drawing.Point(120, 32)
		Me.txtPrepayCardNo.Name = "txtPrepayCardNo"
		Me.txtPrepayCardNo.Size = New System.Drawing.Size(120, 21)
		Me.txtPrepayCardNo.TabIndex = 25
		'
		'Label19
		'
		Me.Label19.Location = New System.Drawing.Point(8, 32)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(104, 21)
		Me.Label19.TabIndex = 24
		Me.Label19.Text = "预付费卡号(&N)："
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ueStartDay
		'
		Appearance19.TextHAlignAsString = "Center"
		Appearance19.TextVAlignAsString = "Middle"
		Me.ueStartDay.Appearance = Appearance19
		Me.ueStartDay.AutoSize = False
		Me.ueStartDay.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.ueStartDay.FormatString = "0"
		Me.ueStartDay.Location = New System.Drawing.Point(344, 32)
		Me.ueStartDay.MaxValue = 31
		Me.ueStartDay.MinValue = 1
		Me.ueStartDay.Name = "ueStartDay"
		Me.ueStartDay.PromptChar = " "c
		Me.ueStartDay.Size = New System.Drawing.Size(56, 21)
		Me.ueStartDay.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
		Me.ueStartDay.TabIndex = 22
		Me.ueStartDay.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
		Me.ueStartDay.Value = 1
		'
		'udtDispDate
		'
		Me.udtDispDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.udtDispDate.FormatString = "yyyy年MM月"
		Me.udtDispDate.Location = New System.Drawing.Point(344, 8)
		Me.udtDispDate.MaskInput = "yyyy-mm"
		Me.udtDispDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
		Me.udtDispDate.Name = "udtDispDate"
		Me.udtDispDate.Nullable = False
		Me.udtDispDate.Size = New System.Drawing.Size(160, 19)
		Me.udtDispDate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
		Me.udtDispDate.TabIndex = 21
		Me.udtDispDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
		'
		'Label17
		'
		Me.Label17.Location = New System.Drawing.Point(248, 8)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(88, 21)
		Me.Label17.TabIndex = 20
		Me.Label17.Text = "日期范围(&M)："
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label15
		'
		Me.Label15.Location = New System.Drawing.Point(400, 32)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(32, 21)
		Me.Label15.TabIndex = 18
		Me.Label15.Text = "日至"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ueEndDay
		'
		Appearance20.TextHAlignAsString = "Center"
		Appearance20.TextVAlignAsString = "Middle"
		Me.ueEndDay.Appearance = Appearance20
		Me.ueEndDay.AutoSize = False
		Me.ueEndDay.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.ueEndDay.FormatString = "0"
		Me.ueEndDay.Location = New System.Drawing.Point(432, 32)
		Me.ueEndDay.MaxValue = 31
		Me.ueEndDay.MinValue = 1
		Me.ueEndDay.Name = "ueEndDay"
		Me.ueEndDay.PromptChar = " "c
		Me.ueEndDay.Size = New System.Drawing.Size(56, 21)
		Me.ueEndDay.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
		Me.ueEndDay.TabIndex = 23
		Me.ueEndDay.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
		Me.ueEndDay.Value = 31
		'
		'Label16
		'
		Me.Label16.Location = New System.Drawing.Point(488, 32)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(16, 21)
		Me.Label16.TabIndex = 19
		Me.Label16.Text = "日"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
		Me.ucmbBusiType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.OfficeXP
		Me.ucmbBusiType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
		Me.ucmbBusiType.Location = New System.Drawing.Point(120, 8)
		Me.ucmbBusiType.Name = "ucmbBusiType"
		Me.ucmbBusiType.Size = New System.Drawing.Size(120, 21)
		Me.ucmbBusiType.TabIndex = 1
		'
		'pnlRight
		'
		Me.pnlRight.Controls.Add(Me.pnlRBottom)
		Me.pnlRight.Controls.Add(Me.Splitter3)
		Me.pnlRight.Controls.Add(Me.pnlRTop)
		Me.pnlRight.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlRight.Location = New System.Drawing.Point(0, 48)
		Me.pnlRight.Name = "pnlRight"
		Me.pnlRight.Size = New System.Drawing.Size(792, 229)
		Me.pnlRight.TabIndex = 14
		'
		'pnlRBottom
		'
		Me.pnlRBottom.Controls.Add(Me.vslst)
		Me.pnlRBottom.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnlRBottom.Location = New System.Drawing.Point(0, 68)
		Me.pnlRBottom.Name = "pnlRBottom"
		Me.pnlRBottom.Size = New System.Drawing.Size(792, 161)
		Me.pnlRBottom.TabIndex = 1
		'
		'Splitter3
		'
		Me.Splitter3.BackColor = System.Drawing.Color.FromArgb(192, 192, 255)
		Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Top
		Me.Splitter3.Location = New System.Drawing.Point(0, 64)
		Me.Splitter3.Name = "Splitter3"
		Me.Splitter3.Size = New System.Drawing.Size(792, 4)
		Me.Splitter3.TabIndex = 8
		Me.Splitter3.TabStop = False
		'
		'frmPrepayCardSCEScheduleForm
		'
		Me.ClientSize = New System.Drawing.Size(792, 277)
		Me.Controls.Add(Me.pnlRight)
		Me.Controls.Add(Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Left)
		Me.Controls.Add(Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Right)
		Me.Controls.Add(Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Top)
		Me.Controls.Add(Me._frmPrepayCardSCEScheduleForm_Toolbars_Dock_Area_Bottom)
		Me.Name = "frmPrepayCardSCEScheduleForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "预付费卡充值、消费、余额一览表"
		CType(Me.vslst, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlRTop.ResumeLayout(False)
		Me.pnlRTop.PerformLayout()
		CType(Me.txtSalesName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ueStartDay, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udtDispDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ueEndDay, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnlRight.ResumeLayout(False)
		Me.pnlRBottom.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
