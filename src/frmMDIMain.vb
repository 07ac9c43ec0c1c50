''' <summary>
''' The main MDI window: one menu item per job, and the status bar that ComFun.ModuleMDIForm writes to.
''' </summary>
Public Class frmMDIMain
    Inherits System.Windows.Forms.Form

    Private mnuMain As New MenuStrip
    Private mnuJobs As New ToolStripMenuItem("业务(&J)")
    Private uStatusBar As New Infragistics.Win.UltraWinStatusBar.UltraStatusBar

    ''' <summary>
    ''' Builds the main window. The status bar gets two panels, and the progress panel starts
    ''' hidden. Then the Jobs menu gets one item per entry class or form, in the order of the calls
    ''' below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Text = "预付费卡管理"
        Me.IsMdiContainer = True
        Me.WindowState = FormWindowState.Maximized

        Dim pnlStatus As New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        ' The panels are keyed "Status" and "Progress", so any code that looks a panel up by key
        ' must use exactly these strings.
        pnlStatus.Key = "Status"
        pnlStatus.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring
        pnlStatus.Text = "就绪"
        Dim pnlProgress As New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel
        pnlProgress.Key = "Progress"
        pnlProgress.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.ProgressBar
        pnlProgress.Visible = False
        uStatusBar.Panels.AddRange(New Infragistics.Win.UltraWinStatusBar.UltraStatusPanel() {pnlStatus, pnlProgress})
        uStatusBar.Dock = DockStyle.Bottom

        mnuMain.Items.Add(mnuJobs)
        Me.MainMenuStrip = mnuMain
        Me.Controls.Add(uStatusBar)
        Me.Controls.Add(mnuMain)

        ' Both are assigned before any menu item is built, so the bar and this form are already
        ' registered when the entry classes are created in AddList.
        ComFun.ModuleMDIForm.MDIForm = Me
        ComFun.ModuleMDIForm.StatusBar = uStatusBar
        AddList(GetType(clsPrepayCardSupplyEdit))
        AddList(GetType(clsPrepayCardToSupplyEdit))
        AddList(GetType(clsPrepayCardToSupplyEdit2))
        AddList(GetType(clsPrepayCardTransferEdit))
        AddForm("预付费卡余额导入", GetType(frmImportPrepayCardEndAmount))
        AddForm("预付费卡余额导入(200)", GetType(frmImportPrepayCardEndAmount200))
        AddList(GetType(clsDailySumForOrderReport))
        AddList(GetType(clsMonthlySumForSalesReport))
        AddList(GetType(clsPrepayCardDCSReport))
        AddList(GetType(clsPrepayCardIllegalConsume))
        AddList(GetType(clsPrepayCardSCESchedule))
    End Sub

    ''' <summary>A menu item that opens the list of an entry class the way the framework opens it.</summary>
    Private Sub AddList(ByVal EditType As Type)
        ' This instance exists only to read the menu caption. InitialColumns runs before
        ' ListFormCaption is read. A type without a parameterless constructor, or one not derived
        ' from clsPSNoteEdit, throws here inside the main form's constructor.
        Dim edit As User.PSNote.clsPSNoteEdit = CType(Activator.CreateInstance(EditType), User.PSNote.clsPSNoteEdit)
        edit.InitialColumns()
        ' Each click creates a fresh instance, so every list opens with its own state rather than
        ' reusing the one above.
        mnuJobs.DropDownItems.Add(edit.ListFormCaption, Nothing, Sub(sender As Object, e As EventArgs) CType(Activator.CreateInstance(EditType), User.PSNote.clsPSNoteEdit).ShowList())
    End Sub

    ''' <summary>A menu item for a form that a host opens directly.</summary>
    Private Sub AddForm(ByVal Caption As String, ByVal FormType As Type)
        mnuJobs.DropDownItems.Add(Caption, Nothing, Sub(sender As Object, e As EventArgs)
                                                         ' Each click creates a new form, so clicking twice
                                                         ' opens two independent child windows.
                                                         Dim frm As Form = CType(Activator.CreateInstance(FormType), Form)
                                                         frm.MdiParent = Me
                                                         frm.Show()
                                                     End Sub)
    End Sub

End Class
