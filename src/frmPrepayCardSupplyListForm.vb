Imports System.Collections.generic
Imports ReportSetup.ReportSetup
Imports User.CType
Imports User.PSNote
Imports Order.Order
Partial Public Class frmPrepayCardSupplyListForm
    Inherits System.Windows.Forms.Form
    Implements IPSRecordListForm

    ''' <summary>
    ''' The container for components the form owns. Dispose releases it only on the explicit-dispose
    ''' path and only when it has been assigned, so leaving it Nothing is allowed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Reassigning any WithEvents field here moves its Handles-clause handlers to the new object,
	''' so controls should be replaced by assignment rather than by creating a separate field.
	''' </summary>
	Friend WithEvents uMenu As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    ''' <summary>
    ''' vslst is the only Public control field, so code outside this class can reach the grid
    ''' directly; narrowing its access can break those callers.
    ''' </summary>
    Public WithEvents vslst As C1.Win.C1FlexGrid.C1FlexGrid
	''' <summary>
	''' Like every control field here, ToolTip1 is Friend, so any code in the same assembly can read
	''' or replace it. Replacing it rebinds its Handles-clause handlers to the new object.
	''' </summary>
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents pnlRight As System.Windows.Forms.Panel
	Friend WithEvents pnlRBottom As System.Windows.Forms.Panel
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	''' <summary>
	''' The form has four UltraToolbarsManager dock areas, one for each edge: left, right, top and
	''' bottom. They come from the same UltraWinToolbars library as uMenu.
	''' </summary>
	Friend WithEvents _frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents _frmPrepayCardSupplyListForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
	Friend WithEvents pnlRTop As System.Windows.Forms.Panel
	Friend WithEvents Label27 As System.Windows.Forms.Label
	''' <summary>
	''' The Infragistics UltraWinEditors text, combo and numeric editors hold the form's input
	''' values. Each one is read through its own field, not by searching the control tree.
	''' </summary>
	Friend WithEvents txtTelCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtCustomerName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents txtDocSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents txtTelSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents txtOrderID As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnRefreshvsEnd As System.Windows.Forms.Button
    Friend WithEvents btnRefreshToSupply As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
	''' <summary>
	''' The fields ending in 2 reuse names from the earlier set (txtTelCode, ucmbBusiType,
	''' txtCustomerName, txtSalesName, txtDocSalesName, txtTelSalesName and txtOrderID). Each copy
	''' is a separate control, so code must read the one with the matching suffix.
	''' </summary>
	Friend WithEvents txtTelCode2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ucmbBusiType2 As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents txtPrepayCardNo2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents txtCustomerName2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents txtSalesName2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents txtDocSalesName2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents txtTelSalesName2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents txtOrderID2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ueSupplyForDays2 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	''' <summary>
	''' The fields ending in 3 form a third group. udtDispDate3 is the only date-time editor among
	''' all the control fields.
	''' </summary>
	Friend WithEvents ucmbBusiType3 As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents udtDispDate3 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
	Friend WithEvents ueStartDay3 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents ueEndDay3 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents txtPrepayCardNo3 As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents btnImportEndAmount As System.Windows.Forms.Button
	Friend WithEvents btnRefresh As System.Windows.Forms.Button
	Friend WithEvents btnEndToDay As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblPrepayCardPeriod As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' ueToSupplyLower2 and ueToSupplyUpper2 are paired numeric editors declared next to
    ''' chkIsLimitToSupplyAmount, which is a plain WinForms CheckBox and not an Infragistics editor.
    ''' </summary>
    Friend WithEvents ueToSupplyLower2 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents ueToSupplyUpper2 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkIsLimitToSupplyAmount As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' None of the state fields below is initialized where it is declared. Strings start as
    ''' Nothing, Booleans as False and Integers as 0 until other code assigns them, so code that
    ''' reads a string field before assignment must allow for Nothing.
    ''' </summary>
    Private mCaptionString As String
    ''' <summary>
    ''' clsColumns is written with its full ReportSetup namespace even though
    ''' ReportSetup.ReportSetup is imported at the top of the file.
    ''' </summary>
    Private mColumns As ReportSetup.clsColumns
    ''' <summary>
    ''' mDisp is typed clsPrepayCardSupplyEdit and stays Nothing until some code assigns it.
    ''' </summary>
    Private mDisp As clsPrepayCardSupplyEdit
    Private mIsSplitPage As Boolean
    ''' <summary>
    ''' mLookup, mLookupID and mLookupNo start as False, Nothing and 0.
    ''' </summary>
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
#Region " 修改vslst的Style "
    ''' <summary>
    ''' The fields in this region start as False for the three Booleans and 0 for LastFindRow and
    ''' LastFindCol. Because 0 is also a real row and column index in a C1FlexGrid, a value of 0
    ''' here does not by itself mean that no earlier position was stored.
    ''' </summary>
    Private bFormLoading As Boolean
    Private bMouseDown As Boolean
    Private bColumnSelected As Boolean
    Private LastFindRow As Integer
    Private LastFindCol As Integer
#End Region

    ''' <summary>
    ''' InitializeComponent creates every WithEvents control declared below; until it runs they are
    ''' Nothing and any Handles-clause handler is unattached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only when disposing is True; on the finalizer path they may
    ''' already have been collected. MyBase.Dispose runs on both paths so the base Form still frees
    ''' its window handle.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when Dispose is called explicitly and False when the finalizer runs.
        If disposing Then
            ' components stays Nothing when the form has no container-owned components, so it must
            ' be checked before disposing.
            If Not (components Is Nothing) Then
                ' Disposing the container also disposes every component registered in it.
                components.Dispose()
            End If
        End If
        ' This call comes after the form's own cleanup, so the base class's release runs last on
        ' both paths.
        MyBase.Dispose(disposing)
    End Sub
End Class
