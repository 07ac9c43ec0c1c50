Partial Class frmPrepayCardToSupplyListForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

    Private components As System.ComponentModel.IContainer

    Private mCaptionString As String
    Private mColumns As ReportSetup.clsColumns
    Private mDisp As clsPrepayCardToSupplyEdit
    Private mIsSplitPage As Boolean
    Private mLookup As Boolean
    Private mLookupID As String
    Private mLookupNo As Integer
    Private mSelectString As String
    Private mShowTypeList As Boolean
    Private mFilterString As String
    Private mSortString As String
    Private mTitle As String
    Private mTypeNoFieldName As String
    Private mTypeSelectString As String
    Private bFormLoading As Boolean
    Private bMouseDown As Boolean
    Private bColumnSelected As Boolean
    Private LastFindRow As Integer
    Private LastFindCol As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents uMenu As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Public WithEvents vslst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlRTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents pnlRBottom As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardToSupplyListForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents chkIsLimitToSupplyAmount As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblPrepayCardPeriod As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtPrepayCardNo2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ueSupplyForDays As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtPrepayCardNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtTelCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents txtCustomerName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtDocSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtTelSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtOrderID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ueToSupplyLower As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents ueToSupplyUpper As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents btnRefreshPeriod As System.Windows.Forms.Button
    Friend WithEvents btnRefreshStatus As System.Windows.Forms.Button
    Friend WithEvents btnViewOrder As System.Windows.Forms.Button

End Class
