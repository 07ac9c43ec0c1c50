Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction

''' <summary>
''' The signed-in user of the session.
''' </summary>
Public Module ModulePublic

    Public CurUser As clsUser

    ''' <summary>
    ''' Signs in the user whose pbSysUsers.UserID is given: loads it into CurUser and fills
    ''' CurDataParam. False, leaving both as they were, when there is no such user.
    ''' </summary>
    Public Function SignIn(ByVal UserID As String) As Boolean
        If IsEmptyStr(UserID) Then Return False
        Dim u As New clsUser
        If Not u.FillValue(UserID) Then Return False

        CurUser = u
        CurDataParam.LoginUserNo = u.UserNo
        CurDataParam.LoginUserID = u.UserID
        CurDataParam.ValidDataBeginDate = ValidDataBeginDate()
        Return True
    End Function

    ''' <summary>
    ''' The system parameter ValidDataBeginDate: orders dated before it are not reported. Without it
    ''' no order is left out.
    ''' </summary>
    Private Function ValidDataBeginDate() As Date
        Dim cmd As New SqlCommand("Select ParamValue From pbSystemParam Where ParamName = @ParamName")
        cmd.Parameters.AddWithValue("@ParamName", "ValidDataBeginDate")
        Dim ds As DataSet = GetDataSet(cmd)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim v As Object = ds.Tables(0).Rows(0)(0)
            If IsDate(v) Then Return CDate(v)
        End If
        Return #1/1/1900#
    End Function

End Module
