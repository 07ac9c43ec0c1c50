Imports System.Data.SqlClient
Imports ComFun
Imports ComFun.ModuleCommonFunction

Namespace UserDiary

    ''' <summary>
    ''' The user diary: what each user did, kept in pbUserDiary.
    ''' </summary>
    Public Module UserDiary

        ''' <summary>The subsystem a diary entry belongs to.</summary>
        Public Enum Enum_SystemList
            PrepayCard = 1
        End Enum

        ''' <summary>
        ''' Writes one entry for the signed-in user: the window or function (its Title, e.g.
        ''' "M_PrepayCardSupply"), what was done ("新增", "打印", …) and the outcome or details. A
        ''' failure to write is not reported, so it never stops the work being logged.
        ''' </summary>
        Public Sub WriteDiary(ByVal SystemList As Enum_SystemList, ByVal ModuleName As String, ByVal Action As String, Optional ByVal Description As String = "")
            Dim cmd As New SqlCommand("Insert Into pbUserDiary (LogTime, UserNo, SystemList, ModuleName, Action, Description) " &
                "Values (@LogTime, @UserNo, @SystemList, @ModuleName, @Action, @Description)")
            cmd.Parameters.AddWithValue("@LogTime", Now)
            cmd.Parameters.AddWithValue("@UserNo", If(CurUser Is Nothing, 0, CurUser.UserNo))
            cmd.Parameters.AddWithValue("@SystemList", SystemList.ToString())
            cmd.Parameters.AddWithValue("@ModuleName", If(ModuleName, ""))
            cmd.Parameters.AddWithValue("@Action", If(Action, ""))
            cmd.Parameters.AddWithValue("@Description", If(Description, ""))
            ExecuteCommand(cmd)
        End Sub

        ''' <summary>The diary text of an action.</summary>
        Public Function ConvertActionEnumToActionDefines(ByVal Action As Enum_Action) As String
            Select Case Action
                Case Enum_Action.AddNew
                    Return "新增"
                Case Enum_Action.Modify
                    Return "修改"
                Case Enum_Action.View
                    Return "查看"
                Case Enum_Action.Delete
                    Return "删除"
                Case Else
                    Return ""
            End Select
        End Function

    End Module

End Namespace
