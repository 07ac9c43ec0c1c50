Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction
Imports Infragistics.Win.UltraWinEditors

''' <summary>
''' Groups a business-type list can be narrowed to (4th argument of clsBusiType.Fillucmb).
''' </summary>
Public Enum Enum_BusinessTypeGroup
    ''' <summary>The types whose bills are entered here rather than imported (pbBusiType.IsImport = 0).</summary>
    NotImport = 32
End Enum

''' <summary>
''' A business type (pbBusiType): its number, ID, name, its bill-detail table and which amounts
''' may be imported for it.
''' </summary>
Public Class clsBusiType
    Inherits User.PSNote.clsPSNote

    ''' <summary>
    ''' Business types the code names; the value is the type's BusiNo.
    ''' </summary>
    Public Enum BusiTypeEnum
        Prepay200 = 3
    End Enum

    ''' <summary>
    ''' Table that holds the bills of a type that names none.
    ''' </summary>
    Private Const DefaultBillDetailTableName As String = "crBillDetailNew"

    Public Sub New()
        MyBase.New()
        AddProp("BusiNo", 0)
        AddProp("BusiID", "")
        AddProp("BusiName", "")
        AddProp("BillDetailTableName", "")
        AddProp("CanImportEndAmount", False)
        AddProp("CanImportSupply", False)
        AddProp("CanImportConsume", False)
        AddProp("IsImport", False)
    End Sub

    Public Property BusiNo() As Integer
        Get
            Return PropertyValue("BusiNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.BusiNo) Then Exit Property
            PropertyValue("BusiNo") = Value
            Modified = True
        End Set
    End Property

    Public ReadOnly Property CanImportEndAmount() As Boolean
        Get
            Return CBool(PropertyValue("CanImportEndAmount"))
        End Get
    End Property

    Public ReadOnly Property CanImportSupply() As Boolean
        Get
            Return CBool(PropertyValue("CanImportSupply"))
        End Get
    End Property

    Public ReadOnly Property CanImportConsume() As Boolean
        Get
            Return CBool(PropertyValue("CanImportConsume"))
        End Get
    End Property

    Public Overrides Property RecNo() As Integer
        Get
            Return BusiNo
        End Get
        Set(ByVal Value As Integer)
            BusiNo = Value
        End Set
    End Property

    Protected Overrides Sub SetTableField()
        PropertyValue("TableName") = "pbBusiType"
        PropertyValue("RecNoFieldName") = "BusiNo"
        PropertyValue("RecIDFieldName") = "BusiID"
        PropertyValue("RecNameFieldName") = "BusiName"
    End Sub

    ''' <summary>
    ''' A business type has nothing besides its own row, so this is FillOnlySelfValue.
    ''' </summary>
    Public Overrides Function FillValue(ByVal RecNo As Integer) As Boolean
        Return FillOnlySelfValue(RecNo)
    End Function

    ''' <summary>
    ''' Loads the type's own columns. Returns False, leaving the properties as they were, when the
    ''' type does not exist.
    ''' </summary>
    Public Function FillOnlySelfValue(ByVal BusiNo As Integer) As Boolean
        Dim cmd As New SqlCommand("Select BusiNo, BusiID, BusiName, BillDetailTableName, CanImportEndAmount, " _
            & "CanImportSupply, CanImportConsume, IsImport From pbBusiType Where BusiNo = @BusiNo")
        cmd.Parameters.AddWithValue("@BusiNo", BusiNo)
        Return FillFromCommand(cmd)
    End Function

    ''' <summary>
    ''' Business types are only read by this module; it has no way to write one.
    ''' </summary>
    Public Overrides Function Save(ByVal IsAddNew As Boolean) As Boolean
        Return False
    End Function

    Public Overrides Function ValidBeforeSave() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The bill-detail table of a business type. A type that names none, and business type 0
    ''' (none chosen), use crBillDetailNew.
    ''' </summary>
    Public Shared Function GetBillDetailTableName(ByVal BusiNo As Integer) As String
        Dim Busi As New clsBusiType
        If Busi.FillOnlySelfValue(BusiNo) AndAlso Not IsEmptyStr(Busi.PropertyValue("BillDetailTableName")) Then
            Return Busi.PropertyValue("BillDetailTableName")
        End If
        Return DefaultBillDetailTableName
    End Function

    ''' <summary>
    ''' Fills a combo with business types: DataValue is the BusiNo, DisplayText the name (the ID
    ''' when ShowName is False).
    ''' SelectedBusiNo: the type to select afterwards; -1 selects nothing.
    ''' IncludeAll: puts "(全部)" with BusiNo 0 first, for the criteria where 0 means every type.
    ''' BusiGroup: -1 lists every type; Enum_BusinessTypeGroup.NotImport (32, also passed as the
    ''' number and as Enum_UserRight.Access_Select) only the types entered here rather than
    ''' imported, the list for users without the right to the imported 200 cards.
    ''' ClearItems: removes the combo's items first.
    ''' </summary>
    Public Sub Fillucmb(ByVal ucmb As UltraComboEditor, ByVal SelectedBusiNo As Integer, ByVal IncludeAll As Boolean,
                        ByVal BusiGroup As Integer, ByVal ClearItems As Boolean, Optional ByVal ShowName As Boolean = True)
        Dim sql As String = "Select BusiNo, BusiID, BusiName From pbBusiType"
        If BusiGroup = Enum_BusinessTypeGroup.NotImport Then sql &= " Where IsImport = 0"
        sql &= " Order By BusiNo"

        Dim ds As DataSet = GetDataSet(sql)
        If ds Is Nothing Then Exit Sub

        With ucmb
            If ClearItems Then .Items.Clear()
            If IncludeAll Then .Items.Add(0, "(全部)")
            For Each dr As DataRow In ds.Tables(0).Rows
                .Items.Add(CInt(dr("BusiNo")), CStr(dr(If(ShowName, "BusiName", "BusiID"))))
            Next

            For i As Integer = 0 To .Items.Count - 1
                If SelectedBusiNo.Equals(.Items(i).DataValue) Then
                    .SelectedIndex = i
                    Exit For
                End If
            Next
        End With
    End Sub

End Class
