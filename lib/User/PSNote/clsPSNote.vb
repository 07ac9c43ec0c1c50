Imports System.Data.SqlClient
Imports ComFun
Imports ComFun.ModuleCommonFunction

Namespace PSNote

    ''' <summary>
    ''' Base of a single record ("note") kept in one table. A derived class names its table and key
    ''' columns in SetTableField (the keys TableName, RecNoFieldName, RecIDFieldName and
    ''' RecNameFieldName), which the lookups here use: a record has a number (RecNo), an ID (the code
    ''' users type) and possibly a name.
    ''' </summary>
    Public MustInherit Class clsPSNote
        Inherits clsPSObject
        Implements IPSNote

        Public Sub New()
            MyBase.New()
            AddProp("TableName", "")
            AddProp("RecNoFieldName", "")
            AddProp("RecIDFieldName", "")
            AddProp("RecNameFieldName", "")
            AddProp("PreparerNo", 0)
            AddProp("PreparerID", "")
            SetTableField()
        End Sub

        ''' <summary>Loads record RecNo; False when there is none.</summary>
        Public MustOverride Function FillValue(ByVal RecNo As Integer) As Boolean
        Public MustOverride Property RecNo() As Integer Implements IPSNote.RecNo
        Public MustOverride Function Save(ByVal IsAddNew As Boolean) As Boolean
        Public MustOverride Function ValidBeforeSave() As Boolean
        Protected MustOverride Sub SetTableField()

        Public ReadOnly Property Properties() As clsPSObjectCollection Implements IPSNote.Properties
            Get
                Return mProperties
            End Get
        End Property

        Public Property TableName() As String
            Get
                Return CStr(PropertyValue("TableName"))
            End Get
            Set(ByVal Value As String)
                PropertyValue("TableName") = Value
            End Set
        End Property

        Public Property RecNoFieldName() As String
            Get
                Return CStr(PropertyValue("RecNoFieldName"))
            End Get
            Set(ByVal Value As String)
                PropertyValue("RecNoFieldName") = Value
            End Set
        End Property

        Public Property RecIDFieldName() As String
            Get
                Return CStr(PropertyValue("RecIDFieldName"))
            End Get
            Set(ByVal Value As String)
                PropertyValue("RecIDFieldName") = Value
            End Set
        End Property

        Public Property RecNameFieldName() As String
            Get
                Return CStr(PropertyValue("RecNameFieldName"))
            End Get
            Set(ByVal Value As String)
                PropertyValue("RecNameFieldName") = Value
            End Set
        End Property

        ''' <summary>The user (pbSysUsers.UserNo) who prepared the record.</summary>
        Public Property PreparerNo() As Integer
            Get
                Return CInt(PropertyValue("PreparerNo"))
            End Get
            Set(ByVal Value As Integer)
                If Value.Equals(Me.PreparerNo) Then Exit Property
                PropertyValue("PreparerNo") = Value
                Modified = True
            End Set
        End Property

        ''' <summary>The login ID of the preparer, as shown.</summary>
        Public Property PreparerID() As String
            Get
                Return CStr(PropertyValue("PreparerID"))
            End Get
            Set(ByVal Value As String)
                If Value.Equals(Me.PreparerID) Then Exit Property
                PropertyValue("PreparerID") = Value
                Modified = True
            End Set
        End Property

        ''' <summary>The ID of record RecNo; "" when there is none.</summary>
        Public Function GetRecIDFromNo(ByVal RecNo As Integer) As String Implements IPSNote.GetRecIDFromNo
            Return CStr(vDBNull(FieldOf(RecIDFieldName, RecNoFieldName, RecNo), ""))
        End Function

        ''' <summary>The number of the record with ID RecID; 0 when there is none.</summary>
        Public Function GetRecNoFromID(ByVal RecID As String) As Integer
            Return CInt(vDBNull(FieldOf(RecNoFieldName, RecIDFieldName, RecID), 0))
        End Function

        ''' <summary>The name of record RecNo; "" when there is none or the table has no name column.</summary>
        Public Function GetRecNameFromID(ByVal RecNo As Integer) As String
            If IsEmptyStr(RecNameFieldName) Then Return ""
            Return CStr(vDBNull(FieldOf(RecNameFieldName, RecNoFieldName, RecNo), ""))
        End Function

        ''' <summary>The ID of the record named RecName; "" when there is none.</summary>
        Public Function GetRecIDFromName(ByVal RecName As String) As String
            If IsEmptyStr(RecNameFieldName) Then Return ""
            Return CStr(vDBNull(FieldOf(RecIDFieldName, RecNameFieldName, RecName), ""))
        End Function

        ''' <summary>Whether record RecNo exists.</summary>
        Public Function ValidRecord(ByVal RecNo As Integer) As Boolean
            Return FieldOf(RecNoFieldName, RecNoFieldName, RecNo) IsNot Nothing
        End Function

        ''' <summary>Whether a record with ID RecID exists.</summary>
        Public Function ValidRecord(ByVal RecID As String) As Boolean
            Return FieldOf(RecNoFieldName, RecIDFieldName, RecID) IsNot Nothing
        End Function

        ''' <summary>Field of the first record whose KeyField is Value; Nothing when there is none.</summary>
        Private Function FieldOf(ByVal Field As String, ByVal KeyField As String, ByVal Value As Object) As Object
            Dim cmd As New SqlCommand("Select " & Field & " From " & TableName & " Where " & KeyField & " = @Value")
            cmd.Parameters.AddWithValue("@Value", Value)
            Dim dr As DataRow = FirstRow(cmd)
            If dr Is Nothing Then Return Nothing
            Return dr(0)
        End Function

        ''' <summary>
        ''' Loads the first row the command returns into the properties its columns name, and clears
        ''' Modified. Returns False, leaving the properties as they were, when there is no row.
        ''' </summary>
        Protected Function FillFromCommand(ByVal cmd As SqlCommand) As Boolean
            Dim dr As DataRow = FirstRow(cmd)
            If dr Is Nothing Then Return False
            For Each dc As DataColumn In dr.Table.Columns
                PropertyValue(dc.ColumnName) = vDBNull(dr(dc), dc.DataType)
            Next
            Modified = False
            Return True
        End Function

        ''' <summary>The first row the command returns, or Nothing when there is none or the query fails.</summary>
        Private Shared Function FirstRow(ByVal cmd As SqlCommand) As DataRow
            Dim ds As DataSet = GetDataSet(cmd)
            If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then Return Nothing
            Return ds.Tables(0).Rows(0)
        End Function

    End Class

End Namespace
