' Declares the designer side of a Windows Forms list form for prepay card records that also
' implements User.PSNote.IPSRecordListForm. The constructor builds the base form and then calls
' InitializeComponent before the form is used. Dispose releases the owned component container and
' then hands off to the base form. The fields hold the toolbar, grids and filter inputs, plus
' form-wide state: caption, column set, lookup mode, select, filter and sort strings, and the last
' search position.
Imports PrepayCard.PrepayCard
Imports Order.Order
Imports ReportSetup.ReportSetup
Imports User
Imports ComFun.ComFunction
Imports ComFun
Imports ComFun.ComFunction.PublicFunction
Imports ReportSetup.PSReportStruct
Imports ReportSetup.PSReportDisplay

Partial Public Class frmPrepayCardDCSForm
    Inherits System.Windows.Forms.Form
    Implements User.PSNote.IPSRecordListForm

#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' The base Form is constructed first, and then InitializeComponent runs so the controls
    ''' declared below are set up before any caller touches them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Windows 窗体设计器要求以上方法
    Private components As System.ComponentModel.IContainer
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The container is disposed only on an explicit dispose call, when disposing is True,
            ' and only if it was created; otherwise the step is skipped.
            If Not (components Is Nothing) Then components.Dispose()
        End If
        ' The base Dispose runs last on both paths, so the form itself is released after the
        ' components it owns.
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents uMenu As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    ''' <summary>
    ''' vslst, vsTelCode and vsOrder are Public rather than Friend, so code outside this assembly
    ''' can reach these grids directly.
    ''' </summary>
    Public WithEvents vslst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlRTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents pnlRBottom As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPrepayCardNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents _frmPrepayCardDCSForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardDCSForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardDCSForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmPrepayCardDCSForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtTelCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCustomerName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtDocSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTelSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOrderID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents vsTelCode As ReportSetup.PSFlexGrid
    Public WithEvents vsOrder As ReportSetup.PSFlexGrid
    Friend WithEvents udtBeginDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents udtEndDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor

#End Region
#Region " System Variable "

    ''' <summary>
    ''' Shared list state. Until assigned, the strings are Nothing, the Booleans are False and
    ''' mLookupNo is 0.
    ''' </summary>
    Dim mCaptionString As String
    Dim mColumns As ReportSetup.clsColumns
    Dim mDisp As clsPrepayCardDCSReport
    Dim mIsSplitPage As Boolean
    Dim mLookup As Boolean
    Dim mLookupID As String
    Dim mLookupNo As Integer
    Dim mSelectString As String
    Dim mShowTypeList As Boolean
    Dim mFilterString As String
    Dim mSortString As String
    Dim mTitle As String
    Dim mTypeNoFieldName As String
    Dim mTypeSelectString As String

#End Region

    ''' <summary>
    ''' bFormLoading, bMouseDown and bColumnSelected all start as False.
    ''' </summary>
    Dim bFormLoading As Boolean
    Dim bMouseDown As Boolean
    Dim bColumnSelected As Boolean
    ''' <summary>
    ''' This is the only field with an initial value. It names crBillDetailNew as the detail table
    ''' until it is reassigned.
    ''' </summary>
    Dim mDetailTableName As String = "crBillDetailNew"
    ''' <summary>
    ''' Both names share one As Integer clause, so each is an Integer, and each starts at 0 until a
    ''' search stores a cell position.
    ''' </summary>
    Dim LastFindRow, LastFindCol As Integer  ' 查找目的单元格行列
End Class
