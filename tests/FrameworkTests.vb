Imports System.Data.SqlClient
Imports ComFun
Imports ComFun.ModuleCommonFunction
Imports User
Imports User.PSNote

''' <summary>
''' The framework the jobs stand on: the note's property bag, the generic record lookups and delete,
''' sign-in and rights, the user diary and the saved criteria of a list. Each test runs on a new database
''' made from database/schema.sql.
''' </summary>
Public Class FrameworkTests
    Inherits TestDatabase

    ''' <summary>A note over pbEmployee, as the Maintain notes are over their tables.</summary>
    Private Class EmpNote
        Inherits clsPSNote
        ''' <summary>
        ''' Loading, saving and validation all return False; the tests use the note only for the
        ''' generic lookups and delete, which depend on SetTableField.
        ''' </summary>
        Public Overrides Function FillValue(ByVal RecNo As Integer) As Boolean
            Return False
        End Function
        Public Overrides Property RecNo As Integer
        Public Overrides Function Save(ByVal IsAddNew As Boolean) As Boolean
            Return False
        End Function
        Public Overrides Function ValidBeforeSave() As Boolean
            Return False
        End Function
        ''' <summary>
        ''' These four values tell the base class which table, number column, ID column and name
        ''' column its generic lookups and delete work on.
        ''' </summary>
        Protected Overrides Sub SetTableField()
            PropertyValue("TableName") = "pbEmployee"
            PropertyValue("RecNoFieldName") = "EmpNo"
            PropertyValue("RecIDFieldName") = "EmpID"
            PropertyValue("RecNameFieldName") = "EmpName"
        End Sub
    End Class

    ''' <summary>A job's entry class with a few criteria, one of them in a child object.</summary>
    Private Class EmpEdit
        Inherits clsPSNoteEdit
        ''' <summary>
        ''' Registers one criterion of each kind (integer, date, enum, string and a child object),
        ''' so the saved-criteria round trip covers every kind.
        ''' </summary>
        Public Sub New()
            AddProp("BusiNo", 0)
            AddProp("BeginDate", #1/1/2000#)
            AddProp("SalesType", ModuleEnum.Enum_SalesType.TelSales)
            AddProp("SalesName", "")
            AddProp("Child", New clsPSObject)
            ' The child's own property is registered after the child has been added, so the
            ' criteria include a nested value.
            CType(PropertyValue("Child"), clsPSObject).AddProp("IsLimit", False)
        End Sub
        ''' <summary>
        ''' Delete on the entry class reaches pbEmployee through this note; the other factories are
        ''' not needed by these tests.
        ''' </summary>
        Public Overrides Function GetNewNote() As IPSNote
            Return New EmpNote
        End Function
        Public Overrides Function GetNewNoteEditDlg() As IPSNoteDlg
            Return Nothing
        End Function
        Public Overrides Function GetNewNoteType() As IPSSimpleNote
            Return Nothing
        End Function
        Public Overrides Function GetNewRecordListForm() As IPSRecordListForm
            Return Nothing
        End Function
        Public Overrides Function GetSelectString() As String
            Return Nothing
        End Function
        Public Overrides Function GetTypeNoFieldName() As String
            Return Nothing
        End Function
        Public Overrides Sub InitialColumns()
        End Sub
    End Class

    <Fact>
    Public Sub PropertyBag_ModifiedOnlyOnRealChange()
        Dim n As New EmpNote
        ' A fresh note starts unmodified.
        Assert.False(n.Modified)
        ' Assigning 0 leaves Modified False, so assigning the value a property already holds does
        ' not count as a change.
        n.PreparerNo = 0
        Assert.False(n.Modified)
        n.PreparerNo = 5
        Assert.True(n.Modified)
        ' After Modified is reset, assigning the same 5 again changes neither Modified nor
        ' WholeModified.
        n.Modified = False
        n.PreparerNo = 5
        Assert.False(n.WholeModified)

        ' A loaded column the note never registered is kept under its name, without counting as a change.
        n.PropertyValue("HandlerName") = "张三"
        ' The lower-case "handlername" finds the entry stored as "HandlerName", so property names
        ' match regardless of case.
        Assert.Equal("张三", n.Properties("handlername").PropertyValue)
        Assert.False(n.Modified)
    End Sub

    <Fact>
    Public Sub Note_LooksUpAndDeletesByNumberIdAndName()
        Exec("Insert Into pbEmployee(EmpNo, EmpID, EmpName, PartType) Values(13, 'E13', '张三', 1)")
        ' The doubled quote stores O'Brien, so the lookups below must cope with a quote inside a
        ' value.
        Exec("Insert Into pbEmployee(EmpNo, EmpID, EmpName, PartType) Values(17, 'E17', 'O''Brien', 4)")
        Dim n As New EmpNote
        Assert.Equal("E17", n.GetRecIDFromNo(17))
        ' The lower-case "e13" still finds E13.
        Assert.Equal(13, n.GetRecNoFromID("e13"))
        ' Called here with the number 17, not an ID, and it returns the name.
        Assert.Equal("O'Brien", n.GetRecNameFromID(17))
        Assert.Equal("E13", n.GetRecIDFromName("张三"))
        ' ValidRecord accepts an ID string or a number.
        Assert.True(n.ValidRecord("E17"))
        Assert.False(n.ValidRecord(19))
        ' A missing record gives "" and 0 rather than raising an error.
        Assert.Equal("", n.GetRecIDFromNo(19))
        Assert.Equal(0, n.GetRecNoFromID("E19"))

        ' Deleting number 13 through the entry class removes that employee only; 17 remains.
        Assert.True(New EmpEdit().Delete(13))
        Assert.False(n.ValidRecord(13))
        Assert.True(n.ValidRecord(17))
    End Sub

    <Fact>
    Public Sub SignIn_LoadsUserRightsAndRelatedEmployees()
        ' An unknown user ID fails to sign in.
        Assert.False(ModulePublic.SignIn("nobody"))

        Assert.True(ModulePublic.SignIn("admin"))
        ' admin is user 1 in the schema's seed rows.
        Assert.Equal(1, CurDataParam.LoginUserNo)
        Assert.True(CurUser.HasRight(Enum_UserRight.Add, "M_PrepayCardSupply"))
        Assert.True(CurUser.HasRight(Enum_UserRight.Access_Select, "M_PrepayCardImportData200", -1, False))
        ' FunRights is keyed by the function name and the type number joined by a tab.
        Assert.Equal(Enum_UserRightApply.All, CurUser.UserRight.FunRights("M_PrepayCardSCESchedule" & vbTab & "-1").FunRightApplys(Enum_UserRight.Access_Select).UserRightApply)

        Exec("Insert Into pbEmployee(EmpNo, EmpID, EmpName, PartType) Values(13, 'E13', '张三', 4)")
        Exec("Insert Into pbEmployee(EmpNo, EmpID, EmpName, PartType) Values(17, 'E17', '李四', 4)")
        ' clerk is tied to employee 13, and pbUserRelativeEmp adds employee 17, so the user's
        ' lists cover both.
        Exec("Insert Into pbSysUsers(UserNo, UserID, UserName, UserGroup, EmpNo, PartType, IsRelativeToEmp) Values(2, 'clerk', '录入员', 2, 13, 4, 1)")
        Exec("Insert Into pbUserRight(UserNo, FunctionName, TypeNo, UserRight, RightApply) Values(2, 'M_PrepayCardSupply', -1, 8, 1)")
        Exec("Insert Into pbUserRelativeEmp(UserNo, EmpNo) Values(2, 17)")

        Assert.True(ModulePublic.SignIn("clerk"))
        Assert.Equal("clerk", CurDataParam.LoginUserID)
        ' The lower-case function name still finds the right, so function names match regardless
        ' of case.
        Assert.True(CurUser.HasRight(Enum_UserRight.View, "m_prepaycardsupply"))
        Assert.False(CurUser.HasRight(Enum_UserRight.Delete, "M_PrepayCardSupply"))
        ' clerk has no row for M_PrepayCardTransfer, so even View is refused.
        Assert.False(CurUser.HasRight(Enum_UserRight.View, "M_PrepayCardTransfer"))
        Dim f As clsFunRight = CurUser.UserRight.FunRights("M_PrepayCardSupply" & vbTab & "-1")
        ' An action the user was not granted has no apply entry; the entry is Nothing rather than
        ' an entry with a None value.
        Assert.Null(f.FunRightApplys(Enum_UserRight.Access_Select))
        Assert.Equal(Enum_UserRightApply.Self, f.FunRightApplys(Enum_UserRight.View).UserRightApply)

        With CurUser.UserRight
            Assert.True(.IsRelativeToEmp)
            Assert.Equal("E13", .EmpID)
            ' Masking PartType with the TelSales flag isolates the role bit that the reports
            ' compare against.
            Assert.Equal(CInt(PartType.Part_TelSales), .PartType And ModuleEnum.Enum_SalesType.TelSales)
            ' The own employee comes first, then the related one. Both lists are built as SQL In
            ' lists, with the names in quotes.
            Assert.Equal("(13,17)", .GetRelativeEmpsRecNoList())
            Assert.Equal("('张三','李四')", .GetRelativeEmpsRecNameList())
        End With
    End Sub

    <Fact>
    Public Sub WriteDiary_WritesTheEntryOfTheUser()
        Assert.True(ModulePublic.SignIn("admin"))
        ' The entry is written for the user who is signed in, so the sign-in must come first.
        User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, "M_PrepayCardSupply", "删除", "成功 单据ID：SP24010001")

        Dim dr As DataRow = GetDataSet(New SqlCommand("Select * From pbUserDiary")).Tables(0).Rows(0)
        Assert.Equal(1, CInt(dr("UserNo")))
        Assert.Equal("M_PrepayCardSupply", CStr(dr("ModuleName")))
        Assert.Equal("删除", CStr(dr("Action")))
        Assert.Equal("成功 单据ID：SP24010001", CStr(dr("Description")))
        ' One call writes exactly one row.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From pbUserDiary")))
    End Sub

    <Fact>
    Public Sub ReportCriteria_ReadBackPerUserAndTitle()
        Dim e As New EmpEdit
        ' Both saves use user 1 and the same title; only FormatNo differs between them.
        e.FormatNo = 7
        e.PropertyValue("BusiNo") = 2
        e.PropertyValue("BeginDate") = #3/4/2024 10:20:30 AM#
        e.PropertyValue("SalesType") = ModuleEnum.Enum_SalesType.DocSales
        e.PropertyValue("SalesName") = "张 三"
        CType(e.PropertyValue("Child"), clsPSObject).PropertyValue("IsLimit") = True
        Assert.True(e.SaveReportCriteria(1, "M_DailySumForOrderReport"))
        e.FormatNo = 8
        ' The second save replaces the first: FormatNo reads back as 8, and pbReportCriteria ends
        ' with one row.
        Assert.True(e.SaveReportCriteria(1, "M_DailySumForOrderReport"))

        Dim r As New EmpEdit
        ' Another user has no saved criteria, so the read returns False.
        Assert.False(r.GetReportCriteria(2, "M_DailySumForOrderReport"))
        Assert.True(r.GetReportCriteria(1, "M_DailySumForOrderReport"))
        Assert.Equal(8, r.FormatNo)
        Assert.Equal(2, r.PropertyValue("BusiNo"))
        ' A date with a time of day comes back exactly, seconds included.
        Assert.Equal(#3/4/2024 10:20:30 AM#, r.PropertyValue("BeginDate"))
        Assert.Equal(ModuleEnum.Enum_SalesType.DocSales, r.PropertyValue("SalesType"))
        ' An inner space in a string value survives the round trip.
        Assert.Equal("张 三", r.PropertyValue("SalesName"))
        ' The child object's property is restored as well.
        Assert.Equal(True, CType(r.PropertyValue("Child"), clsPSObject).PropertyValue("IsLimit"))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From pbReportCriteria")))
    End Sub

End Class
