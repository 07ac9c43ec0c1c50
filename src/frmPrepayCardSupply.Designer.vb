<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPrepayCardSupply
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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

    Friend WithEvents uStatusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar

    Friend WithEvents pnlAll As System.Windows.Forms.Panel
    Friend WithEvents _frmPrepayCardSupply_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardSupply_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardSupply_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardSupply_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblPreparer As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPrepayCardNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSupplyID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents udtSupplyDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents ueBeginAvgAmount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkIsNoEndAmount As System.Windows.Forms.CheckBox
    Friend WithEvents txtHandler As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnLookupHandler As System.Windows.Forms.Button
    Friend WithEvents ueToSupplyAmount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents ueSupplyForDays As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents ueEndAmount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents ueMonthAvgAmount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents ueSupplyAmount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents btnNewID As System.Windows.Forms.Button
    Friend WithEvents lblHandler As System.Windows.Forms.Label
    Public WithEvents vslst As ReportSetup.PSFlexGrid
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblTotalConsumeAmount As System.Windows.Forms.Label
    Friend WithEvents lblValidUseDays As System.Windows.Forms.Label
    Friend WithEvents txtPrepayCardPwd As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnCalcEndAmount As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnGetSuppliedAmount As System.Windows.Forms.Button
    Friend WithEvents ueSuppliedAmount As Infragistics.Win.UltraWinEditors.UltraNumericEditor

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
        Dim PopupMenuTool1 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim PopupMenuTool2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim PopupMenuTool3 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim UltraToolbar2 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Toolbar")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("First")
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Previous")
        Dim TextBoxTool1 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("RecID")
        Dim ButtonTool7 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Next")
        Dim ButtonTool8 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Last")
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim ButtonTool9 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim ButtonTool10 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrepayCardSupply))
        Dim ButtonTool11 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool12 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool13 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool14 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool15 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool16 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim PopupMenuTool4 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim ButtonTool17 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim ButtonTool18 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim ButtonTool19 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim ButtonTool20 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim ButtonTool21 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim PopupMenuTool5 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim ButtonTool22 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("First")
        Dim ButtonTool23 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Previous")
        Dim ButtonTool24 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Next")
        Dim ButtonTool25 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Last")
        Dim ButtonTool26 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ViewHistory")
        Dim PopupMenuTool6 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim ButtonTool27 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim ButtonTool28 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim ButtonTool29 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim ButtonTool30 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("First")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool31 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Previous")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool32 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Next")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool33 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Last")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim TextBoxTool2 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("RecID")
        Dim ButtonTool34 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ButtonTool35 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ViewHistory")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel1 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim UltraStatusPanel2 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel3 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel4 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraStatusPanel5 As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me.vslst = New ReportSetup.PSFlexGrid(Me.components)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.uStatusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.pnlAll = New System.Windows.Forms.Panel
        Me.btnNewID = New System.Windows.Forms.Button
        Me.chkIsNoEndAmount = New System.Windows.Forms.CheckBox
        Me.btnCalc = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblPreparer = New System.Windows.Forms.Label
        Me.txtHandler = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnLookupHandler = New System.Windows.Forms.Button
        Me.lblHandler = New System.Windows.Forms.Label
        Me.ueToSupplyAmount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtPrepayCardNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.udtSupplyDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSupplyID = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.ueSupplyForDays = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ueEndAmount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.ueMonthAvgAmount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.ueBeginAvgAmount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.ueSupplyAmount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtRemark = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblTotalConsumeAmount = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblValidUseDays = New System.Windows.Forms.Label
        Me.txtPrepayCardPwd = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnCalcEndAmount = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.ueSuppliedAmount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.btnGetSuppliedAmount = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAll.SuspendLayout()
        CType(Me.txtHandler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueToSupplyAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtSupplyDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupplyID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueSupplyForDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueEndAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueMonthAvgAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueBeginAvgAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueSupplyAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrepayCardPwd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueSuppliedAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {PopupMenuTool1, PopupMenuTool2, PopupMenuTool3})
        UltraToolbar2.DockedColumn = 0
        UltraToolbar2.DockedRow = 1
        UltraToolbar2.Text = "工具条"
        ButtonTool2.InstanceProps.IsFirstInGroup = True
        ButtonTool4.InstanceProps.IsFirstInGroup = True
        ButtonTool5.InstanceProps.IsFirstInGroup = True
        TextBoxTool1.InstanceProps.Width = 96
        LabelTool1.InstanceProps.IsFirstInGroup = True
        LabelTool1.InstanceProps.Width = 300
        UltraToolbar2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool1, ButtonTool2, ButtonTool3, ButtonTool4, ButtonTool5, ButtonTool6, TextBoxTool1, ButtonTool7, ButtonTool8, LabelTool1, ButtonTool9})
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
        ButtonTool12.SharedProps.Caption = "打印设置"
        ButtonTool12.SharedProps.Category = "mnuFile"
        ButtonTool12.SharedProps.ToolTipText = "打印设置"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        ButtonTool13.SharedProps.AppearancesSmall.Appearance = Appearance5
        ButtonTool13.SharedProps.Caption = "关闭(&C)"
        ButtonTool13.SharedProps.Category = "mnuFile"
        ButtonTool13.SharedProps.Shortcut = System.Windows.Forms.Shortcut.AltF4
        ButtonTool13.SharedProps.ToolTipText = "关闭"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        ButtonTool14.SharedProps.AppearancesSmall.Appearance = Appearance6
        ButtonTool14.SharedProps.Caption = "目录(&C)"
        ButtonTool14.SharedProps.Category = "mnuHelp"
        ButtonTool14.SharedProps.ToolTipText = "目录"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        ButtonTool15.SharedProps.AppearancesSmall.Appearance = Appearance7
        ButtonTool15.SharedProps.Caption = "索引(&I)"
        ButtonTool15.SharedProps.Category = "mnuHelp"
        ButtonTool15.SharedProps.ToolTipText = "索引"
        ButtonTool16.SharedProps.Caption = "关于(&A)..."
        ButtonTool16.SharedProps.Category = "mnuHelp"
        ButtonTool16.SharedProps.ToolTipText = "关于"
        PopupMenuTool4.SharedProps.Caption = "文件(&F)"
        PopupMenuTool4.SharedProps.Category = "mnuMain"
        ButtonTool18.InstanceProps.IsFirstInGroup = True
        ButtonTool20.InstanceProps.IsFirstInGroup = True
        ButtonTool21.InstanceProps.IsFirstInGroup = True
        PopupMenuTool4.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool17, ButtonTool18, ButtonTool19, ButtonTool20, ButtonTool21})
        PopupMenuTool5.SharedProps.Caption = "视图(&V)"
        PopupMenuTool5.SharedProps.Category = "mnuMain"
        ButtonTool22.InstanceProps.IsFirstInGroup = True
        ButtonTool26.InstanceProps.IsFirstInGroup = True
        PopupMenuTool5.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool22, ButtonTool23, ButtonTool24, ButtonTool25, ButtonTool26})
        PopupMenuTool6.SharedProps.Caption = "帮助(&H)"
        PopupMenuTool6.SharedProps.Category = "mnuMain"
        ButtonTool29.InstanceProps.IsFirstInGroup = True
        PopupMenuTool6.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool27, ButtonTool28, ButtonTool29})
        LabelTool2.SharedProps.Spring = True
        Appearance8.Image = CType(resources.GetObject("Appearance8.Image"), Object)
        ButtonTool30.SharedProps.AppearancesSmall.Appearance = Appearance8
        ButtonTool30.SharedProps.Caption = "第一条记录"
        ButtonTool30.SharedProps.Category = "mnuView"
        ButtonTool30.SharedProps.ToolTipText = "第一条记录"
        Appearance9.Image = CType(resources.GetObject("Appearance9.Image"), Object)
        ButtonTool31.SharedProps.AppearancesSmall.Appearance = Appearance9
        ButtonTool31.SharedProps.Caption = "上一条记录(&P)"
        ButtonTool31.SharedProps.Category = "mnuView"
        ButtonTool31.SharedProps.ToolTipText = "上一条记录"
        Appearance10.Image = CType(resources.GetObject("Appearance10.Image"), Object)
        ButtonTool32.SharedProps.AppearancesSmall.Appearance = Appearance10
        ButtonTool32.SharedProps.Caption = "下一条记录(&N)"
        ButtonTool32.SharedProps.Category = "mnuView"
        ButtonTool32.SharedProps.ToolTipText = "下一条记录"
        Appearance11.Image = CType(resources.GetObject("Appearance11.Image"), Object)
        ButtonTool33.SharedProps.AppearancesSmall.Appearance = Appearance11
        ButtonTool33.SharedProps.Caption = "最后一条记录(&L)"
        ButtonTool33.SharedProps.Category = "mnuView"
        ButtonTool33.SharedProps.ToolTipText = "最后一条记录"
        TextBoxTool2.SharedProps.Caption = "记录代码"
        TextBoxTool2.SharedProps.Category = "mnuView"
        TextBoxTool2.SharedProps.ToolTipText = "指定要显示的记录代码"
        Appearance12.Image = CType(resources.GetObject("Appearance12.Image"), Object)
        ButtonTool34.SharedProps.AppearancesSmall.Appearance = Appearance12
        ButtonTool34.SharedProps.Caption = "保存(&S)"
        ButtonTool34.SharedProps.Category = "mnuFile"
        ButtonTool34.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Appearance13.Image = CType(resources.GetObject("Appearance13.Image"), Object)
        ButtonTool35.SharedProps.AppearancesSmall.Appearance = Appearance13
        ButtonTool35.SharedProps.Caption = "查看历史记录"
        ButtonTool35.SharedProps.Category = "mnuView"
        ButtonTool35.SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
        ButtonTool35.SharedProps.ToolTipText = "查看历史记录"
        Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {ButtonTool10, ButtonTool11, ButtonTool12, ButtonTool13, ButtonTool14, ButtonTool15, ButtonTool16, PopupMenuTool4, PopupMenuTool5, PopupMenuTool6, LabelTool2, ButtonTool30, ButtonTool31, ButtonTool32, ButtonTool33, TextBoxTool2, ButtonTool34, ButtonTool35})
        '
        'vslst
        '
        Me.vslst.AllowEditing = False
        Me.vslst.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Both
        Me.vslst.AllowSorting = CType(2, C1.Win.C1FlexGrid.AllowSortingEnum)
        Me.vslst.BackColor = System.Drawing.Color.White
        Me.vslst.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.vslst.ColumnInfo = "4,0,0,0,0,75,Columns:0{Width:98;Caption:""日期"";TextAlign:RightCenter;TextAlignFix" & _
            "ed:CenterCenter;ImageAlign:CenterCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:82;Capti" & _
            "on:""充值金额"";TextAlign:CenterCenter;TextAlignFixed:CenterCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:81;" & _
            "Caption:""消费金额"";TextAlign:CenterCenter;TextAlignFixed:CenterCenter;ImageAlign:Ce" & _
            "nterCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:87;Caption:""余额"";TextAlign:CenterCenter;TextAlignFixed" & _
            ":CenterCenter;ImageAlign:CenterCenter;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.uMenu.SetContextMenuUltra(Me.vslst, "MainEdit")
        Me.vslst.ExtendLastCol = True
        Me.vslst.ForeColor = System.Drawing.Color.Black
        Me.vslst.Location = New System.Drawing.Point(288, 32)
        Me.vslst.Name = "vslst"
        Me.vslst.Rows.Count = 1
        Me.vslst.Size = New System.Drawing.Size(384, 360)
        Me.vslst.TabIndex = 39
        '
        '_frmPrepayCardSupply_Toolbars_Dock_Area_Left
        '
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 99)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left.Name = "_frmPrepayCardSupply_Toolbars_Dock_Area_Left"
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 386)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardSupply_Toolbars_Dock_Area_Right
        '
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(680, 99)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right.Name = "_frmPrepayCardSupply_Toolbars_Dock_Area_Right"
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 386)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardSupply_Toolbars_Dock_Area_Top
        '
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top.Name = "_frmPrepayCardSupply_Toolbars_Dock_Area_Top"
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(680, 99)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardSupply_Toolbars_Dock_Area_Bottom
        '
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 485)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom.Name = "_frmPrepayCardSupply_Toolbars_Dock_Area_Bottom"
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(680, 0)
        Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
        '
        'uStatusBar
        '
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.White
        Appearance14.BackGradientStyle = CType(4, Infragistics.Win.GradientStyle)
        Me.uStatusBar.Appearance = Appearance14
        Me.uStatusBar.BorderStyle = CType(1, Infragistics.Win.UIElementBorderStyle)
        Me.uStatusBar.BorderStylePanel = CType(1, Infragistics.Win.UIElementBorderStyle)
        Me.uStatusBar.ButtonStyle = CType(15, Infragistics.Win.UIElementButtonStyle)
        Me.uStatusBar.Location = New System.Drawing.Point(0, 485)
        Me.uStatusBar.Name = "uStatusBar"
        UltraStatusPanel1.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        UltraStatusPanel1.Key = "Status"
        UltraStatusPanel1.SizingMode = CType(3, Infragistics.Win.UltraWinStatusBar.PanelSizingMode)
        UltraStatusPanel1.Style = CType(0, Infragistics.Win.UltraWinStatusBar.PanelStyle)
        UltraStatusPanel1.Text = "就绪"
        UltraStatusPanel1.ToolTipText = "状态"
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.White
        Appearance15.BackGradientStyle = CType(4, Infragistics.Win.GradientStyle)
        UltraStatusPanel2.Appearance = Appearance15
        UltraStatusPanel2.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        UltraStatusPanel2.Key = "Progress"
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.White
        Appearance16.BackGradientStyle = CType(4, Infragistics.Win.GradientStyle)
        UltraStatusPanel2.ProgressBarInfo.Appearance = Appearance16
        UltraStatusPanel2.SizingMode = CType(3, Infragistics.Win.UltraWinStatusBar.PanelSizingMode)
        UltraStatusPanel2.Style = CType(9, Infragistics.Win.UltraWinStatusBar.PanelStyle)
        UltraStatusPanel2.ToolTipText = "进度条"
        UltraStatusPanel2.Visible = False
        Appearance17.TextHAlign = Infragistics.Win.HAlign.Center
        UltraStatusPanel3.Appearance = Appearance17
        UltraStatusPanel3.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        UltraStatusPanel3.DateTimeFormat = "yyyy年MM月dd日"
        UltraStatusPanel3.Key = "Date"
        UltraStatusPanel3.Style = CType(5, Infragistics.Win.UltraWinStatusBar.PanelStyle)
        Appearance18.TextHAlign = Infragistics.Win.HAlign.Center
        UltraStatusPanel4.Appearance = Appearance18
        UltraStatusPanel4.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        UltraStatusPanel4.DateTimeFormat = "HH:mm:ss"
        UltraStatusPanel4.Key = "Time"
        UltraStatusPanel4.Style = CType(12, Infragistics.Win.UltraWinStatusBar.PanelStyle)
        UltraStatusPanel4.Width = 60
        Appearance19.TextHAlign = Infragistics.Win.HAlign.Center
        UltraStatusPanel5.Appearance = Appearance19
        UltraStatusPanel5.BorderStyle = CType(7, Infragistics.Win.UIElementBorderStyle)
        UltraStatusPanel5.Key = "CurUser"
        Appearance20.TextHAlign = Infragistics.Win.HAlign.Center
        UltraStatusPanel5.ProgressBarInfo.FillAppearance = Appearance20
        Me.uStatusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {UltraStatusPanel1, UltraStatusPanel2, UltraStatusPanel3, UltraStatusPanel4, UltraStatusPanel5})
        Me.uStatusBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.uStatusBar.Size = New System.Drawing.Size(680, 24)
        Me.uStatusBar.TabIndex = 13
        Me.uStatusBar.Text = "就绪"
        '
        'pnlAll
        '
        Me.pnlAll.Controls.Add(Me.btnNewID)
        Me.pnlAll.Controls.Add(Me.chkIsNoEndAmount)
        Me.pnlAll.Controls.Add(Me.btnCalc)
        Me.pnlAll.Controls.Add(Me.vslst)
        Me.pnlAll.Controls.Add(Me.Label15)
        Me.pnlAll.Controls.Add(Me.lblPreparer)
        Me.pnlAll.Controls.Add(Me.txtHandler)
        Me.pnlAll.Controls.Add(Me.Label8)
        Me.pnlAll.Controls.Add(Me.btnLookupHandler)
        Me.pnlAll.Controls.Add(Me.lblHandler)
        Me.pnlAll.Controls.Add(Me.ueToSupplyAmount)
        Me.pnlAll.Controls.Add(Me.txtPrepayCardNo)
        Me.pnlAll.Controls.Add(Me.ucmbBusiType)
        Me.pnlAll.Controls.Add(Me.Label1)
        Me.pnlAll.Controls.Add(Me.Label2)
        Me.pnlAll.Controls.Add(Me.Label3)
        Me.pnlAll.Controls.Add(Me.Label4)
        Me.pnlAll.Controls.Add(Me.udtSupplyDate)
        Me.pnlAll.Controls.Add(Me.Label5)
        Me.pnlAll.Controls.Add(Me.txtSupplyID)
        Me.pnlAll.Controls.Add(Me.Label6)
        Me.pnlAll.Controls.Add(Me.btnRefresh)
        Me.pnlAll.Controls.Add(Me.Label7)
        Me.pnlAll.Controls.Add(Me.ueSupplyForDays)
        Me.pnlAll.Controls.Add(Me.Label9)
        Me.pnlAll.Controls.Add(Me.Label10)
        Me.pnlAll.Controls.Add(Me.ueEndAmount)
        Me.pnlAll.Controls.Add(Me.ueMonthAvgAmount)
        Me.pnlAll.Controls.Add(Me.ueBeginAvgAmount)
        Me.pnlAll.Controls.Add(Me.ueSupplyAmount)
        Me.pnlAll.Controls.Add(Me.Label12)
        Me.pnlAll.Controls.Add(Me.Label13)
        Me.pnlAll.Controls.Add(Me.txtRemark)
        Me.pnlAll.Controls.Add(Me.Label14)
        Me.pnlAll.Controls.Add(Me.lblTotalConsumeAmount)
        Me.pnlAll.Controls.Add(Me.Label17)
        Me.pnlAll.Controls.Add(Me.lblValidUseDays)
        Me.pnlAll.Controls.Add(Me.txtPrepayCardPwd)
        Me.pnlAll.Controls.Add(Me.Label16)
        Me.pnlAll.Controls.Add(Me.btnCalcEndAmount)
        Me.pnlAll.Controls.Add(Me.Label11)
        Me.pnlAll.Controls.Add(Me.Label18)
        Me.pnlAll.Controls.Add(Me.ueSuppliedAmount)
        Me.pnlAll.Controls.Add(Me.btnGetSuppliedAmount)
        Me.pnlAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAll.DockPadding.All = 4
        Me.pnlAll.Location = New System.Drawing.Point(0, 99)
        Me.pnlAll.Name = "pnlAll"
        Me.pnlAll.Size = New System.Drawing.Size(680, 386)
        Me.pnlAll.TabIndex = 19
        '
        'btnNewID
        '
        Me.btnNewID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNewID.Image = CType(resources.GetObject("btnNewID.Image"), System.Drawing.Image)
        Me.btnNewID.Location = New System.Drawing.Point(248, 8)
        Me.btnNewID.Name = "btnNewID"
        Me.btnNewID.Size = New System.Drawing.Size(21, 21)
        Me.btnNewID.TabIndex = 2
        Me.btnNewID.TabStop = False
        '
        'chkIsNoEndAmount
        '
        Me.chkIsNoEndAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIsNoEndAmount.Location = New System.Drawing.Point(232, 200)
        Me.chkIsNoEndAmount.Name = "chkIsNoEndAmount"
        Me.chkIsNoEndAmount.Size = New System.Drawing.Size(48, 24)
        Me.chkIsNoEndAmount.TabIndex = 18
        Me.chkIsNoEndAmount.Text = "未知"
        '
        'btnCalc
        '
        Me.btnCalc.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCalc.Image = CType(resources.GetObject("btnCalc.Image"), System.Drawing.Image)
        Me.btnCalc.Location = New System.Drawing.Point(248, 248)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(21, 21)
        Me.btnCalc.TabIndex = 23
        Me.btnCalc.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnCalc, "计算待充金额")
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 400)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 21)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "编制："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreparer
        '
        Me.lblPreparer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPreparer.Location = New System.Drawing.Point(112, 400)
        Me.lblPreparer.Name = "lblPreparer"
        Me.lblPreparer.Size = New System.Drawing.Size(160, 21)
        Me.lblPreparer.TabIndex = 36
        Me.lblPreparer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHandler
        '
        Me.txtHandler.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtHandler.Location = New System.Drawing.Point(112, 368)
        Me.txtHandler.Name = "txtHandler"
        Me.txtHandler.Size = New System.Drawing.Size(80, 21)
        Me.txtHandler.TabIndex = 32
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 368)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 21)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "充值人(&H)："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLookupHandler
        '
        Me.btnLookupHandler.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLookupHandler.Image = CType(resources.GetObject("btnLookupHandler.Image"), System.Drawing.Image)
        Me.btnLookupHandler.Location = New System.Drawing.Point(192, 368)
        Me.btnLookupHandler.Name = "btnLookupHandler"
        Me.btnLookupHandler.Size = New System.Drawing.Size(21, 21)
        Me.btnLookupHandler.TabIndex = 33
        Me.btnLookupHandler.TabStop = False
        '
        'lblHandler
        '
        Me.lblHandler.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHandler.Location = New System.Drawing.Point(216, 368)
        Me.lblHandler.Name = "lblHandler"
        Me.lblHandler.Size = New System.Drawing.Size(56, 21)
        Me.lblHandler.TabIndex = 34
        Me.lblHandler.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ueToSupplyAmount
        '
        Me.ueToSupplyAmount.AutoSize = False
        Me.ueToSupplyAmount.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueToSupplyAmount.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.ueToSupplyAmount.FormatString = "0.00"
        Me.ueToSupplyAmount.Location = New System.Drawing.Point(136, 248)
        Me.ueToSupplyAmount.MinValue = -9999999.99
        Me.ueToSupplyAmount.Name = "ueToSupplyAmount"
        Me.ueToSupplyAmount.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueToSupplyAmount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueToSupplyAmount.Size = New System.Drawing.Size(112, 21)
        Me.ueToSupplyAmount.TabIndex = 22
        '
        'txtPrepayCardNo
        '
        Me.txtPrepayCardNo.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtPrepayCardNo.Location = New System.Drawing.Point(112, 56)
        Me.txtPrepayCardNo.Name = "txtPrepayCardNo"
        Me.txtPrepayCardNo.Size = New System.Drawing.Size(160, 21)
        Me.txtPrepayCardNo.TabIndex = 6
        '
        'ucmbBusiType
        '
        Me.ucmbBusiType.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ucmbBusiType.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.ucmbBusiType.Location = New System.Drawing.Point(112, 32)
        Me.ucmbBusiType.Name = "ucmbBusiType"
        Me.ucmbBusiType.Size = New System.Drawing.Size(160, 21)
        Me.ucmbBusiType.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "业务种类(&B)："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "卡号(&C)："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "充值日期(&D)："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "今日待充金额(&T)："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'udtSupplyDate
        '
        Me.udtSupplyDate.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.udtSupplyDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.udtSupplyDate.FormatString = "yyyy-MM-dd HH:mm:ss"
        Me.udtSupplyDate.Location = New System.Drawing.Point(112, 112)
        Me.udtSupplyDate.MaskInput = "yyyy-mm-dd hh:mm:ss"
        Me.udtSupplyDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtSupplyDate.Name = "udtSupplyDate"
        Me.udtSupplyDate.Nullable = False
        Me.udtSupplyDate.Size = New System.Drawing.Size(160, 19)
        Me.udtSupplyDate.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.udtSupplyDate.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "记录编号(&I)："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSupplyID
        '
        Me.txtSupplyID.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtSupplyID.Location = New System.Drawing.Point(112, 8)
        Me.txtSupplyID.Name = "txtSupplyID"
        Me.txtSupplyID.Size = New System.Drawing.Size(136, 21)
        Me.txtSupplyID.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(288, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 21)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "本月话费充值、消费列表："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(648, 8)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(21, 21)
        Me.btnRefresh.TabIndex = 38
        Me.btnRefresh.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "刷新本月话费充值、消费列表")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 224)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "充值天数(&D)："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ueSupplyForDays
        '
        Me.ueSupplyForDays.AutoSize = False
        Me.ueSupplyForDays.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueSupplyForDays.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.ueSupplyForDays.FormatString = "0"
        Me.ueSupplyForDays.Location = New System.Drawing.Point(136, 224)
        Me.ueSupplyForDays.MinValue = 0
        Me.ueSupplyForDays.Name = "ueSupplyForDays"
        Me.ueSupplyForDays.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueSupplyForDays.Size = New System.Drawing.Size(136, 21)
        Me.ueSupplyForDays.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.ueSupplyForDays.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "月初话费平均值(&A)："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 176)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "本月话费平均值(&A)："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ueEndAmount
        '
        Me.ueEndAmount.AlwaysInEditMode = True
        Me.ueEndAmount.AutoSize = False
        Me.ueEndAmount.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueEndAmount.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.ueEndAmount.FormatString = "0.00"
        Me.ueEndAmount.Location = New System.Drawing.Point(136, 200)
        Me.ueEndAmount.MinValue = -9999999.99
        Me.ueEndAmount.Name = "ueEndAmount"
        Me.ueEndAmount.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueEndAmount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueEndAmount.Size = New System.Drawing.Size(72, 21)
        Me.ueEndAmount.TabIndex = 16
        '
        'ueMonthAvgAmount
        '
        Me.ueMonthAvgAmount.AutoSize = False
        Me.ueMonthAvgAmount.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueMonthAvgAmount.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.ueMonthAvgAmount.FormatString = "0.00"
        Me.ueMonthAvgAmount.Location = New System.Drawing.Point(136, 176)
        Me.ueMonthAvgAmount.MinValue = -9999999.99
        Me.ueMonthAvgAmount.Name = "ueMonthAvgAmount"
        Me.ueMonthAvgAmount.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueMonthAvgAmount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueMonthAvgAmount.Size = New System.Drawing.Size(136, 21)
        Me.ueMonthAvgAmount.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.ueMonthAvgAmount.TabIndex = 14
        '
        'ueBeginAvgAmount
        '
        Me.ueBeginAvgAmount.AutoSize = False
        Me.ueBeginAvgAmount.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueBeginAvgAmount.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.ueBeginAvgAmount.FormatString = "0.00"
        Me.ueBeginAvgAmount.Location = New System.Drawing.Point(136, 152)
        Me.ueBeginAvgAmount.MinValue = -9999999.99
        Me.ueBeginAvgAmount.Name = "ueBeginAvgAmount"
        Me.ueBeginAvgAmount.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueBeginAvgAmount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueBeginAvgAmount.Size = New System.Drawing.Size(136, 21)
        Me.ueBeginAvgAmount.SpinButtonDisplayStyle = CType(1, Infragistics.Win.ButtonDisplayStyle)
        Me.ueBeginAvgAmount.TabIndex = 12
        '
        'ueSupplyAmount
        '
        Me.ueSupplyAmount.AlwaysInEditMode = True
        Me.ueSupplyAmount.AutoSize = False
        Me.ueSupplyAmount.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueSupplyAmount.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.ueSupplyAmount.FormatString = "0.00"
        Me.ueSupplyAmount.Location = New System.Drawing.Point(136, 296)
        Me.ueSupplyAmount.MinValue = -9999999.99
        Me.ueSupplyAmount.Name = "ueSupplyAmount"
        Me.ueSupplyAmount.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueSupplyAmount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueSupplyAmount.Size = New System.Drawing.Size(136, 21)
        Me.ueSupplyAmount.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 296)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 16)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "今日实充金额(&S)："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 336)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "备注(&R)："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRemark
        '
        Me.txtRemark.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtRemark.Location = New System.Drawing.Point(112, 336)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(160, 21)
        Me.txtRemark.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(488, 400)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 21)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "本月累计话费："
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalConsumeAmount
        '
        Me.lblTotalConsumeAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalConsumeAmount.Location = New System.Drawing.Point(584, 400)
        Me.lblTotalConsumeAmount.Name = "lblTotalConsumeAmount"
        Me.lblTotalConsumeAmount.Size = New System.Drawing.Size(88, 21)
        Me.lblTotalConsumeAmount.TabIndex = 43
        Me.lblTotalConsumeAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(288, 400)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 21)
        Me.Label17.TabIndex = 40
        Me.Label17.Text = "本月累计话费："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblValidUseDays
        '
        Me.lblValidUseDays.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblValidUseDays.Location = New System.Drawing.Point(384, 400)
        Me.lblValidUseDays.Name = "lblValidUseDays"
        Me.lblValidUseDays.Size = New System.Drawing.Size(88, 21)
        Me.lblValidUseDays.TabIndex = 41
        Me.lblValidUseDays.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrepayCardPwd
        '
        Me.txtPrepayCardPwd.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.txtPrepayCardPwd.Enabled = False
        Me.txtPrepayCardPwd.Location = New System.Drawing.Point(112, 80)
        Me.txtPrepayCardPwd.Name = "txtPrepayCardPwd"
        Me.txtPrepayCardPwd.Size = New System.Drawing.Size(160, 21)
        Me.txtPrepayCardPwd.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 16)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "密码(&P)："
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCalcEndAmount
        '
        Me.btnCalcEndAmount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCalcEndAmount.Image = CType(resources.GetObject("btnCalcEndAmount.Image"), System.Drawing.Image)
        Me.btnCalcEndAmount.Location = New System.Drawing.Point(208, 200)
        Me.btnCalcEndAmount.Name = "btnCalcEndAmount"
        Me.btnCalcEndAmount.Size = New System.Drawing.Size(21, 21)
        Me.btnCalcEndAmount.TabIndex = 17
        Me.btnCalcEndAmount.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnCalcEndAmount, "获取今日话费余额")
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 200)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "上日话费余额(&E)："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 272)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 16)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "今日已充金额(&A)："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ueSuppliedAmount
        '
        Me.ueSuppliedAmount.AutoSize = False
        Me.ueSuppliedAmount.DisplayStyle = CType(3, Infragistics.Win.EmbeddableElementDisplayStyle)
        Me.ueSuppliedAmount.Enabled = False
        Me.ueSuppliedAmount.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        Me.ueSuppliedAmount.FormatString = "0.00"
        Me.ueSuppliedAmount.Location = New System.Drawing.Point(136, 272)
        Me.ueSuppliedAmount.MinValue = -9999999.99
        Me.ueSuppliedAmount.Name = "ueSuppliedAmount"
        Me.ueSuppliedAmount.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueSuppliedAmount.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ueSuppliedAmount.Size = New System.Drawing.Size(112, 21)
        Me.ueSuppliedAmount.TabIndex = 25
        '
        'btnGetSuppliedAmount
        '
        Me.btnGetSuppliedAmount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnGetSuppliedAmount.Image = CType(resources.GetObject("btnGetSuppliedAmount.Image"), System.Drawing.Image)
        Me.btnGetSuppliedAmount.Location = New System.Drawing.Point(248, 272)
        Me.btnGetSuppliedAmount.Name = "btnGetSuppliedAmount"
        Me.btnGetSuppliedAmount.Size = New System.Drawing.Size(21, 21)
        Me.btnGetSuppliedAmount.TabIndex = 26
        Me.btnGetSuppliedAmount.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnGetSuppliedAmount, "获取今日累计充值金额")
        '
        'frmPrepayCardSupply
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(680, 509)
        Me.Controls.Add(Me.pnlAll)
        Me.Controls.Add(Me._frmPrepayCardSupply_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmPrepayCardSupply_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmPrepayCardSupply_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmPrepayCardSupply_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.uStatusBar)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrepayCardSupply"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预付卡充值记录"
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vslst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAll.ResumeLayout(False)
        CType(Me.txtHandler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueToSupplyAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtSupplyDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupplyID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueSupplyForDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueEndAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueMonthAvgAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueBeginAvgAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueSupplyAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrepayCardPwd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueSuppliedAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
