Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinStatusBar

''' <summary>
''' The main MDI window and its status bar: the "Status" panel shows text, the "Progress" panel a
''' progress bar while a long job runs. The main window sets both fields when it opens.
''' </summary>
Public Module ModuleMDIForm

    Public MDIForm As Form
    Public StatusBar As UltraStatusBar

    Public Sub SetStatusText(ByVal StatusText As String)
        If StatusBar Is Nothing Then Exit Sub
        Dim stp As UltraStatusPanel = StatusBar.Panels("Status")

        stp.Text = StatusText
        StatusBar.Refresh()
    End Sub

    Public Sub BeginProgress(ByVal lMaxValue As Integer)
        If StatusBar Is Nothing Then Exit Sub
        Dim stp As UltraStatusPanel = StatusBar.Panels("Progress")

        stp.ProgressBarInfo.Maximum = lMaxValue
        stp.ProgressBarInfo.Minimum = 0
        stp.ProgressBarInfo.ShowLabel = True
        stp.Visible = True
        StatusBar.Refresh()
    End Sub

    Public Sub UpdateProgress(ByVal lValue As Integer)
        If StatusBar Is Nothing Then Exit Sub
        Dim stp As UltraStatusPanel = StatusBar.Panels("Progress")

        stp.ProgressBarInfo.Value = lValue
        StatusBar.Refresh()
    End Sub

    Public Sub EndProgress()
        If StatusBar Is Nothing Then Exit Sub
        Dim stp As UltraStatusPanel = StatusBar.Panels("Progress")

        stp.Visible = False
        StatusBar.Refresh()
    End Sub

End Module
