' Declares the controls and private state of a Windows Forms form that implements
' IPSRecordListForm, as one part of a partial class. The constructor runs the designer's
' InitializeComponent to create the controls. Dispose releases the designer's component container
' and then hands off to the base form. Four events come from the interface, and the remaining
' private fields hold strings, flags and counters shared by the class's methods.
Imports ReportSetup
Imports User.clsUser
Imports ComFun.Public
Imports User.PSNote
Imports ComFun.ComFunAbout
Imports ComFun.FindRecordForm
Imports ComFun.Public.ModualForControls
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Partial Public Class frmDailySumForOrderForm
    Inherits System.Windows.Forms.Form
    Implements IPSRecordListForm

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' MyBase.New builds the Form base first, so InitializeComponent can add controls to it;
    ''' without InitializeComponent every WithEvents control field would stay Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True on an explicit Dispose call and False from the finalizer, where other
        ' managed objects must not be touched, so the container is disposed only in the first
        ' case; the Nothing check covers a form whose designer created no container.
        ' MyBase.Dispose runs in both cases so the form's own window resources are released.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls; assigning a new instance to one of
    ''' these fields moves its handlers to that instance.
    ''' </summary>
    Friend WithEvents uMenu As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    ''' <summary>
    ''' Public, unlike most controls here, so code outside the form can reach this grid directly;
    ''' vsTelCode below is also Public.
    ''' </summary>
    Public WithEvents vslst As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlRTop As System.Windows.Forms.Panel
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ucmbBusiType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents pnlRBottom As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtPrepayCardNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtTelCode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCustomerName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtTelSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSalesName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOrderID As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents vsTelCode As ReportSetup.PSFlexGrid
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents udtBeginDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents udtEndDate As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents chkIsFromSCE As System.Windows.Forms.CheckBox
    Friend WithEvents ucmbSalesType As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' These four dock areas are where the toolbars managed by uMenu attach on each edge of the
    ''' form.
    ''' </summary>
    Friend WithEvents _frmDailySumForOrderForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDailySumForOrderForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDailySumForOrderForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDailySumForOrderForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
#End Region

    ' Events
    Public Event GetFindRecNoList As ComFun.GetFindStringEventHandler Implements IPSRecordListForm.GetFindRecNoList
    ''' <summary>
    ''' Each event carries Implements, so a caller that holds the form only as IPSRecordListForm can
    ''' subscribe; its handler signature comes from the ComFun delegate type named.
    ''' </summary>
    Public Event GetTypeFilterString As ComFun.GetFilterStringEventHandler Implements IPSRecordListForm.GetTypeFilterString
    Public Event RecordDoAction As ComFun.NoteActionEventHandler Implements IPSRecordListForm.RecordDoAction
    Public Event RecordTypeDoAction As ComFun.NoteActionEventHandler Implements IPSRecordListForm.RecordTypeDoAction

#Region "常规属性事件"
    Private mCaptionString As String
    Private mColumns As clsColumns
    Private mDisp As clsDailySumForOrderReport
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
#End Region


#Region "自定义变量"
    ''' <summary>
    ''' These Boolean flags start False until assigned.
    ''' </summary>
    Private bFormLoading As Boolean
    Private bMouseDown As Boolean
    Private bColumnSelected As Boolean
    ''' <summary>
    ''' Starts as an empty string, whereas the String fields above have no initializer and so start
    ''' as Nothing.
    ''' </summary>
    Private mDetailTableName As String = ""
#End Region
    ''' <summary>
    ''' Both start at 0, the Integer default, until assigned.
    ''' </summary>
    Private LastFindRow As Integer
    Private LastFindCol As Integer
End Class
