''' <summary>
''' Keys of the standard tools of a list window's toolbar and menus.
''' </summary>
Public Module ModAppToolbar
    ''' <summary>
    ''' Each value is the constant's name without the CN_ prefix, and every value is different, so
    ''' no two tools share a key.
    ''' </summary>
    Public Const CN_MainFile As String = "MainFile"
    Public Const CN_AddNew As String = "AddNew"
    Public Const CN_Modify As String = "Modify"
    Public Const CN_Delete As String = "Delete"
    Public Const CN_View As String = "View"
    Public Const CN_Find As String = "Find"
    Public Const CN_Refresh As String = "Refresh"
    Public Const CN_CopyVS As String = "CopyVS"
    Public Const CN_SelectAll As String = "SelectAll"
    Public Const CN_ExportData As String = "ExportData"
    Public Const CN_Print As String = "Print"
    Public Const CN_Preview As String = "Preview"
    Public Const CN_PageSetup As String = "PageSetup"
    Public Const CN_AutoSizeColWidth As String = "AutoSizeColWidth"
    Public Const CN_ResetFormat As String = "ResetFormat"
    ''' <summary>
    ''' Tool keys are plain text, so a key written elsewhere as a literal instead of through these
    ''' constants stops matching if a value here changes.
    ''' </summary>
    Public Const CN_OK As String = "OK"
    Public Const CN_Close As String = "Close"
End Module
