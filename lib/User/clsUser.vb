Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction

''' <summary>
''' The signed-in user (ModulePublic.CurUser): a row of pbSysUsers with its rights.
''' </summary>
Public Class clsUser
    Private mUserNo As Integer
    Private mUserID As String = ""
    Private mUserGroupNo As Integer
    Private mUserRight As New clsUserRight

    Public Property UserNo() As Integer
        Get
            Return mUserNo
        End Get
        Set(ByVal Value As Integer)
            mUserNo = Value
        End Set
    End Property

    Public Property UserID() As String
        Get
            Return mUserID
        End Get
        Set(ByVal Value As String)
            mUserID = Value
        End Set
    End Property

    ''' <summary>pbSysUsers.UserGroup.</summary>
    Public Property UserGroupNo() As Integer
        Get
            Return mUserGroupNo
        End Get
        Set(ByVal Value As Integer)
            mUserGroupNo = Value
        End Set
    End Property

    Public ReadOnly Property UserRight() As clsUserRight
        Get
            Return mUserRight
        End Get
    End Property

    ''' <summary>
    ''' Loads the user whose UserID is given (case ignored), with the employee it stands for and its
    ''' rights. False when there is no such user.
    ''' </summary>
    Public Function FillValue(ByVal UserID As String) As Boolean
        Dim cmd As New SqlCommand("Select pbSysUsers.UserNo, pbSysUsers.UserID, pbSysUsers.UserGroup, pbSysUsers.EmpNo, " &
            "pbSysUsers.PartType, pbSysUsers.IsRelativeToEmp, pbEmployee.EmpID " &
            "From pbSysUsers Left Join pbEmployee On pbEmployee.EmpNo = pbSysUsers.EmpNo " &
            "Where pbSysUsers.UserID = @UserID")
        cmd.Parameters.AddWithValue("@UserID", UserID)
        Dim ds As DataSet = GetDataSet(cmd)
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return False

        Dim dr As DataRow = ds.Tables(0).Rows(0)
        mUserNo = CInt(vDBNull(dr("UserNo"), 0))
        mUserID = CStr(vDBNull(dr("UserID"), ""))
        mUserGroupNo = CInt(vDBNull(dr("UserGroup"), 0))

        mUserRight = New clsUserRight
        With mUserRight
            .UserNo = mUserNo
            .EmpNo = CInt(vDBNull(dr("EmpNo"), 0))
            .EmpID = CStr(vDBNull(dr("EmpID"), ""))
            .PartType = CInt(vDBNull(dr("PartType"), 0))
            .IsRelativeToEmp = CBool(vDBNull(dr("IsRelativeToEmp"), False))
        End With

        cmd = New SqlCommand("Select FunctionName, TypeNo, UserRight, RightApply From pbUserRight Where UserNo = @UserNo")
        cmd.Parameters.AddWithValue("@UserNo", mUserNo)
        ds = GetDataSet(cmd)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return False
        For Each r As DataRow In ds.Tables(0).Rows
            mUserRight.FunRights.Add(New clsFunRight(CStr(r("FunctionName")), CInt(vDBNull(r("TypeNo"), -1)),
                CInt(vDBNull(r("UserRight"), 0)), CType(CInt(vDBNull(r("RightApply"), 0)), Enum_UserRightApply)))
        Next
        Return True
    End Function

    ''' <summary>
    ''' Whether the user holds Right on the function FunctionName (a window's Title, e.g.
    ''' "M_PrepayCardSupply") for the type TypeNo (-1: the function as a whole). With ShowMessage the
    ''' user is told when the right is missing.
    ''' </summary>
    Public Function HasRight(ByVal Right As Enum_UserRight, ByVal FunctionName As String, Optional ByVal TypeNo As Integer = -1, Optional ByVal ShowMessage As Boolean = False) As Boolean
        Dim f As clsFunRight = mUserRight.FunRights(FunctionName & vbTab & TypeNo)
        HasRight = f IsNot Nothing AndAlso f.FunRightApplys(Right) IsNot Nothing
        If Not HasRight And ShowMessage Then Alert("您没有该项功能的权限。")
    End Function
End Class

''' <summary>
''' The rights profile of a user: its employee, its roles (bits of PartType, see Enum_UserRight) and
''' its function rights. With IsRelativeToEmp, lists show only the records of the employees related to
''' the user (the user's own employee and those in pbUserRelativeEmp).
''' </summary>
Public Class clsUserRight
    Private mUserNo As Integer
    Private mEmpNo As Integer
    Private mEmpID As String = ""
    Private mPartType As Integer
    Private mIsRelativeToEmp As Boolean
    Private mFunRights As New clsFunRights

    Public Property UserNo() As Integer
        Get
            Return mUserNo
        End Get
        Set(ByVal Value As Integer)
            mUserNo = Value
        End Set
    End Property

    Public Property EmpNo() As Integer
        Get
            Return mEmpNo
        End Get
        Set(ByVal Value As Integer)
            mEmpNo = Value
        End Set
    End Property

    Public Property EmpID() As String
        Get
            Return mEmpID
        End Get
        Set(ByVal Value As String)
            mEmpID = Value
        End Set
    End Property

    Public Property PartType() As Integer
        Get
            Return mPartType
        End Get
        Set(ByVal Value As Integer)
            mPartType = Value
        End Set
    End Property

    Public Property IsRelativeToEmp() As Boolean
        Get
            Return mIsRelativeToEmp
        End Get
        Set(ByVal Value As Boolean)
            mIsRelativeToEmp = Value
        End Set
    End Property

    ''' <summary>The function rights, keyed FunctionName &amp; vbTab &amp; TypeNo.</summary>
    Public ReadOnly Property FunRights() As clsFunRights
        Get
            Return mFunRights
        End Get
    End Property

    ''' <summary>The related employees' numbers as an SQL list with parentheses, e.g. "(3,7)".</summary>
    Public Function GetRelativeEmpsRecNoList() As String
        Dim lst As New List(Of String)
        For Each r As DataRow In RelativeEmps().Rows
            lst.Add(CStr(CInt(r("EmpNo"))))
        Next
        Return SqlList(lst)
    End Function

    ''' <summary>The related employees' names as an SQL list with parentheses, e.g. "('张三','李四')".</summary>
    Public Function GetRelativeEmpsRecNameList() As String
        Dim lst As New List(Of String)
        For Each r As DataRow In RelativeEmps().Rows
            lst.Add("'" & Replace(CStr(vDBNull(r("EmpName"), "")), "'", "''") & "'")
        Next
        Return SqlList(lst)
    End Function

    Private Function RelativeEmps() As DataTable
        Dim cmd As New SqlCommand("Select EmpNo, EmpName From pbEmployee Where EmpNo = @EmpNo " &
            "Or EmpNo In (Select EmpNo From pbUserRelativeEmp Where UserNo = @UserNo) Order By EmpNo")
        cmd.Parameters.AddWithValue("@EmpNo", mEmpNo)
        cmd.Parameters.AddWithValue("@UserNo", mUserNo)
        Dim ds As DataSet = GetDataSet(cmd)
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return New DataTable
        Return ds.Tables(0)
    End Function

    ''' <summary>"(a,b)"; "(Null)", which matches nothing, for no item.</summary>
    Private Shared Function SqlList(ByVal lst As List(Of String)) As String
        If lst.Count = 0 Then Return "(Null)"
        Return "(" & String.Join(",", lst.ToArray()) & ")"
    End Function
End Class

''' <summary>A user's function rights, keyed FunctionName &amp; vbTab &amp; TypeNo (case ignored).</summary>
Public Class clsFunRights
    Private mItems As New Dictionary(Of String, clsFunRight)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>The rights on that function and type; Nothing when the user has none.</summary>
    Default Public ReadOnly Property Item(ByVal Key As String) As clsFunRight
        Get
            Dim f As clsFunRight = Nothing
            mItems.TryGetValue(Key, f)
            Return f
        End Get
    End Property

    Public Sub Add(ByVal FunRight As clsFunRight)
        mItems(FunRight.FunctionName & vbTab & FunRight.TypeNo) = FunRight
    End Sub
End Class

''' <summary>The rights of a user on one function and type: a row of pbUserRight.</summary>
Public Class clsFunRight
    Private mFunctionName As String
    Private mTypeNo As Integer
    Private mRights As Integer
    Private mApply As clsFunRightApply

    Public Sub New(ByVal FunctionName As String, ByVal TypeNo As Integer, ByVal Rights As Integer, ByVal RightApply As Enum_UserRightApply)
        mFunctionName = FunctionName
        mTypeNo = TypeNo
        mRights = Rights
        mApply = New clsFunRightApply(RightApply)
    End Sub

    Public ReadOnly Property FunctionName() As String
        Get
            Return mFunctionName
        End Get
    End Property

    Public ReadOnly Property TypeNo() As Integer
        Get
            Return mTypeNo
        End Get
    End Property

    ''' <summary>The records the right reaches; Nothing when the user lacks the right.</summary>
    Public ReadOnly Property FunRightApplys(ByVal Right As Enum_UserRight) As clsFunRightApply
        Get
            If (mRights And CInt(Right)) = 0 Then Return Nothing
            Return mApply
        End Get
    End Property
End Class

''' <summary>Which records a right reaches.</summary>
Public Class clsFunRightApply
    Private mUserRightApply As Enum_UserRightApply

    Public Sub New(ByVal UserRightApply As Enum_UserRightApply)
        mUserRightApply = UserRightApply
    End Sub

    Public Property UserRightApply() As Enum_UserRightApply
        Get
            Return mUserRightApply
        End Get
        Set(ByVal Value As Enum_UserRightApply)
            mUserRightApply = Value
        End Set
    End Property
End Class
