''' <summary>
''' The start of the module: signs in the user that the settings name and opens the main window.
''' </summary>
Public Module PrepayCard

    Public Sub Main()
        Application.EnableVisualStyles()
        Dim UserID As String = System.Configuration.ConfigurationManager.AppSettings("LoginUserID")
        If Not User.ModulePublic.SignIn(UserID) Then
            ComFun.ModuleCommonFunction.Alert("用户“" & UserID & "”不存在，程序结束。")
            Exit Sub
        End If
        Application.Run(New frmMDIMain)
    End Sub

End Module
