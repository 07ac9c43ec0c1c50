Partial Public Class frmPrepayCardTransfer
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents uMenu As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents uStatusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents pnlAll As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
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
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtRemark As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtHandler As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnLookupHandler As System.Windows.Forms.Button
    Friend WithEvents ueEndAmount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents btnNewID As System.Windows.Forms.Button
    Friend WithEvents lblHandler As System.Windows.Forms.Label
    Friend WithEvents btnCalcEndAmount As System.Windows.Forms.Button
    Friend WithEvents _frmPrepayCardTransfer_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardTransfer_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardTransfer_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ueNewEndAmount As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents udtTransferDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents txtTransferID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtNewPrepayCardNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTransferStatus As System.Windows.Forms.Label
    Friend WithEvents chkNewInsteadOld As System.Windows.Forms.CheckBox
    Friend WithEvents chkNewCombineOld As System.Windows.Forms.CheckBox
    Friend WithEvents btnTransfer As System.Windows.Forms.Button

    '注意:以下过程是 Windows 窗体设计器所必需的
    '可以在 Windows 窗体设计器中修改它
    '不要在代码编辑器中修改它
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("MainMenu")
        Dim mnuMainFile As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim mnuMainView As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim mnuMainHelp As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim UltraToolbar3 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("Toolbar")
        Dim Save2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim Print2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Preview2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim PageSetup2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim ViewHistory2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ViewHistory")
        Dim First2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("First")
        Dim Previous2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Previous")
        Dim RecID2 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("RecID")
        Dim Next2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Next")
        Dim Last2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Last")
        Dim Spring2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim Close2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim Print5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrepayCardTransfer))
        Dim Preview5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PageSetup5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Close5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Content As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Index As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim About As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim mnuMainFile2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainFile")
        Dim Save4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim Print4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Print")
        Dim Preview4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Preview")
        Dim PageSetup4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("PageSetup")
        Dim Close4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Close")
        Dim mnuMainView2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainView")
        Dim First4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("First")
        Dim Previous4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Previous")
        Dim Next4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Next")
        Dim Last4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Last")
        Dim ViewHistory4 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ViewHistory")
        Dim mnuMainHelp2 As Infragistics.Win.UltraWinToolbars.PopupMenuTool = New Infragistics.Win.UltraWinToolbars.PopupMenuTool("MainHelp")
        Dim Content2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Content")
        Dim Index2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Index")
        Dim About2 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("About")
        Dim Spring3 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Spring")
        Dim First3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("First")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Previous3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Previous")
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Next3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Next")
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Last3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Last")
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RecID3 As Infragistics.Win.UltraWinToolbars.TextBoxTool = New Infragistics.Win.UltraWinToolbars.TextBoxTool("RecID")
        Dim Save3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("Save")
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ViewHistory3 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("ViewHistory")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim StatusPanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim ProgressPanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DatePanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim TimePanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim CurUserPanel As Infragistics.Win.UltraWinStatusBar.UltraStatusPanel = New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.uMenu = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.uStatusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Me.pnlAll = New System.Windows.Forms.Panel
        Me.btnTransfer = New System.Windows.Forms.Button
        Me.chkNewInsteadOld = New System.Windows.Forms.CheckBox
        Me.btnNewID = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblPreparer = New System.Windows.Forms.Label
        Me.txtHandler = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnLookupHandler = New System.Windows.Forms.Button
        Me.lblHandler = New System.Windows.Forms.Label
        Me.ueNewEndAmount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.txtPrepayCardNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ucmbBusiType = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.udtTransferDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTransferID = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ueEndAmount = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtRemark = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.btnCalcEndAmount = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtNewPrepayCardNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblTransferStatus = New System.Windows.Forms.Label
        Me.chkNewCombineOld = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAll.SuspendLayout()
        CType(Me.txtHandler, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueNewEndAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udtTransferDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransferID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ueEndAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNewPrepayCardNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'uMenu
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.White
        Appearance1.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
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
        UltraToolbar1.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {mnuMainFile, mnuMainView, mnuMainHelp})
        UltraToolbar3.DockedColumn = 0
        UltraToolbar3.DockedRow = 1
        UltraToolbar3.Text = "工具条"
        Print2.InstanceProps.IsFirstInGroup = True
        PageSetup2.InstanceProps.IsFirstInGroup = True
        ViewHistory2.InstanceProps.IsFirstInGroup = True
        First2.InstanceProps.IsFirstInGroup = True
        RecID2.InstanceProps.Width = 96
        Spring2.InstanceProps.IsFirstInGroup = True
        Spring2.InstanceProps.Width = 163
        UltraToolbar3.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Save2, Print2, Preview2, PageSetup2, ViewHistory2, First2, Previous2, RecID2, Next2, Last2, Spring2, Close2})
        Me.uMenu.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1, UltraToolbar3})
        Appearance2.Image = resources.GetObject("Appearance2.Image")
        Print5.SharedProps.AppearancesSmall.Appearance = Appearance2
        Print5.SharedProps.Caption = "打印(&P)"
        Print5.SharedProps.Category = "mnuFile"
        Print5.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Print5.SharedProps.ToolTipText = "打印"
        Appearance3.Image = resources.GetObject("Appearance3.Image")
        Preview5.SharedProps.AppearancesSmall.Appearance = Appearance3
        Preview5.SharedProps.Caption = "打印预览(&V)"
        Preview5.SharedProps.Category = "mnuFile"
        Preview5.SharedProps.ToolTipText = "打印预览"
        Appearance4.Image = resources.GetObject("Appearance4.Image")
        PageSetup5.SharedProps.AppearancesSmall.Appearance = Appearance4
        PageSetup5.SharedProps.Caption = "打印设置"
        PageSetup5.SharedProps.Category = "mnuFile"
        PageSetup5.SharedProps.ToolTipText = "打印设置"
        Appearance5.Image = resources.GetObject("Appearance5.Image")
        Close5.SharedProps.AppearancesSmall.Appearance = Appearance5
        Close5.SharedProps.Caption = "关闭(&C)"
        Close5.SharedProps.Category = "mnuFile"
        Close5.SharedProps.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Close5.SharedProps.ToolTipText = "关闭"
        Appearance6.Image = resources.GetObject("Appearance6.Image")
        Content.SharedProps.AppearancesSmall.Appearance = Appearance6
        Content.SharedProps.Caption = "目录(&C)"
        Content.SharedProps.Category = "mnuHelp"
        Content.SharedProps.ToolTipText = "目录"
        Appearance7.Image = resources.GetObject("Appearance7.Image")
        Index.SharedProps.AppearancesSmall.Appearance = Appearance7
        Index.SharedProps.Caption = "索引(&I)"
        Index.SharedProps.Category = "mnuHelp"
        Index.SharedProps.ToolTipText = "索引"
        About.SharedProps.Caption = "关于(&A)..."
        About.SharedProps.Category = "mnuHelp"
        About.SharedProps.ToolTipText = "关于"
        mnuMainFile2.SharedProps.Caption = "文件(&F)"
        mnuMainFile2.SharedProps.Category = "mnuMain"
        Print4.InstanceProps.IsFirstInGroup = True
        PageSetup4.InstanceProps.IsFirstInGroup = True
        Close4.InstanceProps.IsFirstInGroup = True
        mnuMainFile2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Save4, Print4, Preview4, PageSetup4, Close4})
        mnuMainView2.SharedProps.Caption = "视图(&V)"
        mnuMainView2.SharedProps.Category = "mnuMain"
        First4.InstanceProps.IsFirstInGroup = True
        ViewHistory4.InstanceProps.IsFirstInGroup = True
        mnuMainView2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {First4, Previous4, Next4, Last4, ViewHistory4})
        mnuMainHelp2.SharedProps.Caption = "帮助(&H)"
        mnuMainHelp2.SharedProps.Category = "mnuMain"
        About2.InstanceProps.IsFirstInGroup = True
        mnuMainHelp2.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Content2, Index2, About2})
        Spring3.SharedProps.Spring = True
        Appearance8.Image = resources.GetObject("Appearance8.Image")
        First3.SharedProps.AppearancesSmall.Appearance = Appearance8
        First3.SharedProps.Caption = "第一条记录"
        First3.SharedProps.Category = "mnuView"
        First3.SharedProps.ToolTipText = "第一条记录"
        Appearance9.Image = resources.GetObject("Appearance9.Image")
        Previous3.SharedProps.AppearancesSmall.Appearance = Appearance9
        Previous3.SharedProps.Caption = "上一条记录(&P)"
        Previous3.SharedProps.Category = "mnuView"
        Previous3.SharedProps.ToolTipText = "上一条记录"
        Appearance10.Image = resources.GetObject("Appearance10.Image")
        Next3.SharedProps.AppearancesSmall.Appearance = Appearance10
        Next3.SharedProps.Caption = "下一条记录(&N)"
        Next3.SharedProps.Category = "mnuView"
        Next3.SharedProps.ToolTipText = "下一条记录"
        Appearance11.Image = resources.GetObject("Appearance11.Image")
        Last3.SharedProps.AppearancesSmall.Appearance = Appearance11
        Last3.SharedProps.Caption = "最后一条记录(&L)"
        Last3.SharedProps.Category = "mnuView"
        Last3.SharedProps.ToolTipText = "最后一条记录"
        RecID3.SharedProps.Caption = "记录代码"
        RecID3.SharedProps.Category = "mnuView"
        RecID3.SharedProps.ToolTipText = "指定要显示的记录代码"
        Appearance12.Image = resources.GetObject("Appearance12.Image")
        Save3.SharedProps.AppearancesSmall.Appearance = Appearance12
        Save3.SharedProps.Caption = "保存(&S)"
        Save3.SharedProps.Category = "mnuFile"
        Save3.SharedProps.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Appearance13.Image = resources.GetObject("Appearance13.Image")
        ViewHistory3.SharedProps.AppearancesSmall.Appearance = Appearance13
        ViewHistory3.SharedProps.Caption = "查看历史记录"
        ViewHistory3.SharedProps.Category = "mnuView"
        ViewHistory3.SharedProps.Shortcut = System.Windows.Forms.Shortcut.None
        ViewHistory3.SharedProps.ToolTipText = "查看历史记录"
        Me.uMenu.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {Print5, Preview5, PageSetup5, Close5, Content, Index, About, mnuMainFile2, mnuMainView2, mnuMainHelp2, Spring3, First3, Previous3, Next3, Last3, RecID3, Save3, ViewHistory3})
        '
        '_frmPrepayCardTransfer_Toolbars_Dock_Area_Left
        '
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 99)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left.Name = "_frmPrepayCardTransfer_Toolbars_Dock_Area_Left"
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 194)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardTransfer_Toolbars_Dock_Area_Right
        '
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(536, 99)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right.Name = "_frmPrepayCardTransfer_Toolbars_Dock_Area_Right"
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 194)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardTransfer_Toolbars_Dock_Area_Top
        '
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top.Name = "_frmPrepayCardTransfer_Toolbars_Dock_Area_Top"
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(536, 99)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top.ToolbarsManager = Me.uMenu
        '
        '_frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom
        '
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 293)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom.Name = "_frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom"
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(536, 0)
        Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.uMenu
        '
        'uStatusBar
        '
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.White
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Me.uStatusBar.Appearance = Appearance14
        Me.uStatusBar.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.uStatusBar.BorderStylePanel = Infragistics.Win.UIElementBorderStyle.None
        Me.uStatusBar.ButtonStyle = CType(15, Infragistics.Win.UIElementButtonStyle)
        Me.uStatusBar.Location = New System.Drawing.Point(0, 293)
        Me.uStatusBar.Name = "uStatusBar"
        StatusPanel.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        StatusPanel.Key = "Status"
        StatusPanel.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        StatusPanel.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Default
        StatusPanel.Text = "就绪"
        StatusPanel.ToolTipText = "状态"
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.White
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        ProgressPanel.Appearance = Appearance15
        ProgressPanel.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        ProgressPanel.Key = "Progress"
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.White
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        ProgressPanel.ProgressBarInfo.Appearance = Appearance16
        ProgressPanel.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        ProgressPanel.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.ProgressBar
        ProgressPanel.ToolTipText = "进度条"
        ProgressPanel.Visible = False
        Appearance17.TextHAlign = Infragistics.Win.HAlign.Center
        DatePanel.Appearance = Appearance17
        DatePanel.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        DatePanel.DateTimeFormat = "yyyy年MM月dd日"
        DatePanel.Key = "Date"
        DatePanel.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Date
        Appearance18.TextHAlign = Infragistics.Win.HAlign.Center
        TimePanel.Appearance = Appearance18
        TimePanel.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        TimePanel.DateTimeFormat = "HH:mm:ss"
        TimePanel.Key = "Time"
        TimePanel.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.Time
        TimePanel.Width = 60
        Appearance19.TextHAlign = Infragistics.Win.HAlign.Center
        CurUserPanel.Appearance = Appearance19
        CurUserPanel.BorderStyle = Infragistics.Win.UIElementBorderStyle.InsetSoft
        CurUserPanel.Key = "CurUser"
        Appearance20.TextHAlign = Infragistics.Win.HAlign.Center
        CurUserPanel.ProgressBarInfo.FillAppearance = Appearance20
        Me.uStatusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {StatusPanel, ProgressPanel, DatePanel, TimePanel, CurUserPanel})
        Me.uStatusBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.uStatusBar.Size = New System.Drawing.Size(536, 24)
        Me.uStatusBar.TabIndex = 13
        Me.uStatusBar.Text = "就绪"
        '
        'pnlAll
        '
        Me.pnlAll.Controls.Add(Me.btnTransfer)
        Me.pnlAll.Controls.Add(Me.chkNewInsteadOld)
        Me.pnlAll.Controls.Add(Me.btnNewID)
        Me.pnlAll.Controls.Add(Me.Label15)
        Me.pnlAll.Controls.Add(Me.lblPreparer)
        Me.pnlAll.Controls.Add(Me.txtHandler)
        Me.pnlAll.Controls.Add(Me.Label8)
        Me.pnlAll.Controls.Add(Me.btnLookupHandler)
        Me.pnlAll.Controls.Add(Me.lblHandler)
        Me.pnlAll.Controls.Add(Me.ueNewEndAmount)
        Me.pnlAll.Controls.Add(Me.txtPrepayCardNo)
        Me.pnlAll.Controls.Add(Me.ucmbBusiType)
        Me.pnlAll.Controls.Add(Me.Label1)
        Me.pnlAll.Controls.Add(Me.Label2)
        Me.pnlAll.Controls.Add(Me.Label3)
        Me.pnlAll.Controls.Add(Me.Label4)
        Me.pnlAll.Controls.Add(Me.udtTransferDate)
        Me.pnlAll.Controls.Add(Me.Label5)
        Me.pnlAll.Controls.Add(Me.txtTransferID)
        Me.pnlAll.Controls.Add(Me.ueEndAmount)
        Me.pnlAll.Controls.Add(Me.Label13)
        Me.pnlAll.Controls.Add(Me.txtRemark)
        Me.pnlAll.Controls.Add(Me.btnCalcEndAmount)
        Me.pnlAll.Controls.Add(Me.Label11)
        Me.pnlAll.Controls.Add(Me.txtNewPrepayCardNo)
        Me.pnlAll.Controls.Add(Me.Label6)
        Me.pnlAll.Controls.Add(Me.Label7)
        Me.pnlAll.Controls.Add(Me.lblTransferStatus)
        Me.pnlAll.Controls.Add(Me.chkNewCombineOld)
        Me.pnlAll.AutoScroll = True
        Me.pnlAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAll.DockPadding.All = 4
        Me.pnlAll.Location = New System.Drawing.Point(0, 99)
        Me.pnlAll.Name = "pnlAll"
        Me.pnlAll.Size = New System.Drawing.Size(536, 194)
        Me.pnlAll.TabIndex = 19
        '
        'btnTransfer
        '
        Me.btnTransfer.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTransfer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTransfer.Location = New System.Drawing.Point(8, 136)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(88, 24)
        Me.btnTransfer.TabIndex = 20
        Me.btnTransfer.Text = "执行转卡"
        '
        'chkNewInsteadOld
        '
        Me.chkNewInsteadOld.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNewInsteadOld.Location = New System.Drawing.Point(112, 136)
        Me.chkNewInsteadOld.Name = "chkNewInsteadOld"
        Me.chkNewInsteadOld.Size = New System.Drawing.Size(136, 24)
        Me.chkNewInsteadOld.TabIndex = 21
        Me.chkNewInsteadOld.Text = "(&S)旧卡被新卡代替"
        '
        'btnNewID
        '
        Me.btnNewID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNewID.Image = CType(resources.GetObject("btnNewID.Image"), System.Drawing.Image)
        Me.btnNewID.Location = New System.Drawing.Point(232, 8)
        Me.btnNewID.Name = "btnNewID"
        Me.btnNewID.Size = New System.Drawing.Size(21, 21)
        Me.btnNewID.TabIndex = 2
        Me.btnNewID.TabStop = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(280, 200)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 21)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "编制："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreparer
        '
        Me.lblPreparer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPreparer.Location = New System.Drawing.Point(384, 200)
        Me.lblPreparer.Name = "lblPreparer"
        Me.lblPreparer.Size = New System.Drawing.Size(144, 21)
        Me.lblPreparer.TabIndex = 28
        Me.lblPreparer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHandler
        '
        Me.txtHandler.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.txtHandler.Location = New System.Drawing.Point(112, 104)
        Me.txtHandler.Name = "txtHandler"
        Me.txtHandler.Size = New System.Drawing.Size(64, 21)
        Me.txtHandler.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 21)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "转卡操作人(&H)："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLookupHandler
        '
        Me.btnLookupHandler.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLookupHandler.Image = CType(resources.GetObject("btnLookupHandler.Image"), System.Drawing.Image)
        Me.btnLookupHandler.Location = New System.Drawing.Point(176, 104)
        Me.btnLookupHandler.Name = "btnLookupHandler"
        Me.btnLookupHandler.Size = New System.Drawing.Size(21, 21)
        Me.btnLookupHandler.TabIndex = 18
        Me.btnLookupHandler.TabStop = False
        '
        'lblHandler
        '
        Me.lblHandler.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHandler.Location = New System.Drawing.Point(200, 104)
        Me.lblHandler.Name = "lblHandler"
        Me.lblHandler.Size = New System.Drawing.Size(56, 21)
        Me.lblHandler.TabIndex = 19
        Me.lblHandler.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ueNewEndAmount
        '
        Me.ueNewEndAmount.AutoSize = False
        Me.ueNewEndAmount.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.ueNewEndAmount.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.ueNewEndAmount.FormatString = "0.00"
        Me.ueNewEndAmount.Location = New System.Drawing.Point(392, 104)
        Me.ueNewEndAmount.MinValue = -9999999.99
        Me.ueNewEndAmount.Name = "ueNewEndAmount"
        Me.ueNewEndAmount.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueNewEndAmount.PromptChar = " "c
        Me.ueNewEndAmount.Size = New System.Drawing.Size(136, 21)
        Me.ueNewEndAmount.TabIndex = 15
        '
        'txtPrepayCardNo
        '
        Me.txtPrepayCardNo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.txtPrepayCardNo.Location = New System.Drawing.Point(392, 8)
        Me.txtPrepayCardNo.Name = "txtPrepayCardNo"
        Me.txtPrepayCardNo.Size = New System.Drawing.Size(136, 21)
        Me.txtPrepayCardNo.TabIndex = 8
        '
        'ucmbBusiType
        '
        Me.ucmbBusiType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.ucmbBusiType.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ucmbBusiType.Location = New System.Drawing.Point(112, 72)
        Me.ucmbBusiType.Name = "ucmbBusiType"
        Me.ucmbBusiType.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "业务种类(&B)："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(272, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "原卡号(&C)："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "转卡日期(&D)："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(272, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "新卡号话费余额(&E)："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'udtTransferDate
        '
        Me.udtTransferDate.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.udtTransferDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.udtTransferDate.FormatString = "yyyy-MM-dd"
        Me.udtTransferDate.Location = New System.Drawing.Point(112, 40)
        Me.udtTransferDate.MaskInput = "yyyy-mm-dd hh:mm:ss"
        Me.udtTransferDate.MinDate = New Date(1950, 1, 1, 0, 0, 0, 0)
        Me.udtTransferDate.Name = "udtTransferDate"
        Me.udtTransferDate.Nullable = False
        Me.udtTransferDate.Size = New System.Drawing.Size(144, 19)
        Me.udtTransferDate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
        Me.udtTransferDate.TabIndex = 4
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
        'txtTransferID
        '
        Me.txtTransferID.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.txtTransferID.Location = New System.Drawing.Point(112, 8)
        Me.txtTransferID.Name = "txtTransferID"
        Me.txtTransferID.Size = New System.Drawing.Size(120, 21)
        Me.txtTransferID.TabIndex = 1
        '
        'ueEndAmount
        '
        Me.ueEndAmount.AlwaysInEditMode = True
        Me.ueEndAmount.AutoSize = False
        Me.ueEndAmount.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.ueEndAmount.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.ueEndAmount.FormatString = "0.00"
        Me.ueEndAmount.Location = New System.Drawing.Point(392, 40)
        Me.ueEndAmount.MinValue = -9999999.99
        Me.ueEndAmount.Name = "ueEndAmount"
        Me.ueEndAmount.NumericType = Infragistics.Win.UltraWinEditors.NumericType.[Double]
        Me.ueEndAmount.PromptChar = " "c
        Me.ueEndAmount.Size = New System.Drawing.Size(112, 21)
        Me.ueEndAmount.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 168)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "备注(&R)："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRemark
        '
        Me.txtRemark.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.txtRemark.Location = New System.Drawing.Point(112, 168)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(416, 21)
        Me.txtRemark.TabIndex = 24
        '
        'btnCalcEndAmount
        '
        Me.btnCalcEndAmount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCalcEndAmount.Image = CType(resources.GetObject("btnCalcEndAmount.Image"), System.Drawing.Image)
        Me.btnCalcEndAmount.Location = New System.Drawing.Point(504, 40)
        Me.btnCalcEndAmount.Name = "btnCalcEndAmount"
        Me.btnCalcEndAmount.Size = New System.Drawing.Size(21, 21)
        Me.btnCalcEndAmount.TabIndex = 11
        Me.btnCalcEndAmount.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnCalcEndAmount, "获取今日话费余额")
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(272, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 16)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "原卡号话费余额(&E)："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNewPrepayCardNo
        '
        Me.txtNewPrepayCardNo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2003
        Me.txtNewPrepayCardNo.Location = New System.Drawing.Point(392, 72)
        Me.txtNewPrepayCardNo.Name = "txtNewPrepayCardNo"
        Me.txtNewPrepayCardNo.Size = New System.Drawing.Size(136, 21)
        Me.txtNewPrepayCardNo.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(272, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 21)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "新卡号(&C)："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 21)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "转卡状态："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTransferStatus
        '
        Me.lblTransferStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTransferStatus.Location = New System.Drawing.Point(112, 200)
        Me.lblTransferStatus.Name = "lblTransferStatus"
        Me.lblTransferStatus.Size = New System.Drawing.Size(152, 21)
        Me.lblTransferStatus.TabIndex = 26
        Me.lblTransferStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkNewCombineOld
        '
        Me.chkNewCombineOld.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNewCombineOld.Location = New System.Drawing.Point(272, 136)
        Me.chkNewCombineOld.Name = "chkNewCombineOld"
        Me.chkNewCombineOld.Size = New System.Drawing.Size(152, 24)
        Me.chkNewCombineOld.TabIndex = 22
        Me.chkNewCombineOld.Text = "(&C)旧卡被合并到新卡"
        '
        'frmPrepayCardTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(536, 317)
        Me.Controls.Add(Me.pnlAll)
        Me.Controls.Add(Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmPrepayCardTransfer_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me.uStatusBar)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrepayCardTransfer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预付费卡转卡记录"
        CType(Me.uMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAll.ResumeLayout(False)
        CType(Me.txtHandler, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueNewEndAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrepayCardNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ucmbBusiType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udtTransferDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransferID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ueEndAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewPrepayCardNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
