Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction

''' <summary>
''' An employee (pbEmployee). The lookups by ID and name come from clsPSNote through the table
''' fields set below.
''' </summary>
Public Class clsEmployee
    Inherits User.PSNote.clsPSNote

    Public Sub New()
        MyBase.New()
        AddProp("EmpNo", 0)
        AddProp("EmpID", "")
        AddProp("EmpName", "")
        AddProp("PartType", 0)
    End Sub

    Public Property EmpNo() As Integer
        Get
            Return PropertyValue("EmpNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.EmpNo) Then Exit Property
            PropertyValue("EmpNo") = Value
            Modified = True
        End Set
    End Property

    Public Property EmpID() As String
        Get
            Return PropertyValue("EmpID")
        End Get
        Set(ByVal Value As String)
            If Value = Me.EmpID Then Exit Property
            PropertyValue("EmpID") = Value
            Modified = True
        End Set
    End Property

    Public Overrides Property RecNo() As Integer
        Get
            Return EmpNo
        End Get
        Set(ByVal Value As Integer)
            EmpNo = Value
        End Set
    End Property

    Protected Overrides Sub SetTableField()
        PropertyValue("TableName") = "pbEmployee"
        PropertyValue("RecNoFieldName") = "EmpNo"
        PropertyValue("RecIDFieldName") = "EmpID"
        PropertyValue("RecNameFieldName") = "EmpName"
    End Sub

    ''' <summary>
    ''' Loads one employee by EmpNo. Returns False, leaving the properties as they were, when there
    ''' is no such employee.
    ''' </summary>
    Public Overrides Function FillValue(ByVal RecNo As Integer) As Boolean
        Dim cmd As New SqlCommand("Select EmpNo, EmpID, EmpName, PartType From pbEmployee Where EmpNo = @EmpNo")
        cmd.Parameters.AddWithValue("@EmpNo", RecNo)
        Return FillFromCommand(cmd)
    End Function

    ''' <summary>
    ''' Employees are only read by this module; it has no way to write one.
    ''' </summary>
    Public Overrides Function Save(ByVal IsAddNew As Boolean) As Boolean
        Return False
    End Function

    Public Overrides Function ValidBeforeSave() As Boolean
        Return False
    End Function

End Class
