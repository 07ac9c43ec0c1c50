Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction

''' <summary>
''' A prepaid card (crPrepayCard): its number, the card ID printed on it and its password.
''' </summary>
Public Class clsPrepayCard
    Inherits User.PSNote.clsPSNote

    Public Sub New()
        MyBase.New()
        AddProp("CardNo", 0)
        AddProp("CardID", "")
        AddProp("Password", "")
    End Sub

    Public Property CardNo() As Integer
        Get
            Return PropertyValue("CardNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.CardNo) Then Exit Property
            PropertyValue("CardNo") = Value
            Modified = True
        End Set
    End Property

    Public Property CardID() As String
        Get
            Return PropertyValue("CardID")
        End Get
        Set(ByVal Value As String)
            If Value = Me.CardID Then Exit Property
            PropertyValue("CardID") = Value
            Modified = True
        End Set
    End Property

    Public Property Password() As String
        Get
            Return PropertyValue("Password")
        End Get
        Set(ByVal Value As String)
            If Value = Me.Password Then Exit Property
            PropertyValue("Password") = Value
            Modified = True
        End Set
    End Property

    Public Overrides Property RecNo() As Integer
        Get
            Return CardNo
        End Get
        Set(ByVal Value As Integer)
            CardNo = Value
        End Set
    End Property

    Protected Overrides Sub SetTableField()
        PropertyValue("TableName") = "crPrepayCard"
        PropertyValue("RecNoFieldName") = "CardNo"
        PropertyValue("RecIDFieldName") = "CardID"
        PropertyValue("RecNameFieldName") = ""
    End Sub

    ''' <summary>
    ''' Loads a card by CardNo. Returns False, leaving the properties as they were, when there is no
    ''' such card.
    ''' </summary>
    Public Overloads Overrides Function FillValue(ByVal RecNo As Integer) As Boolean
        Return Fill("CardNo", RecNo)
    End Function

    ''' <summary>
    ''' Loads a card by the card ID printed on it, as FillValue(CardNo) does.
    ''' </summary>
    Public Overloads Function FillValue(ByVal CardID As String) As Boolean
        Return Fill("CardID", CardID)
    End Function

    Private Function Fill(ByVal KeyField As String, ByVal KeyValue As Object) As Boolean
        Dim cmd As New SqlCommand("Select CardNo, CardID, Password From crPrepayCard Where " & KeyField & " = @Key")
        cmd.Parameters.AddWithValue("@Key", KeyValue)
        Return FillFromCommand(cmd)
    End Function

    ''' <summary>
    ''' Cards are only read by this module; it has no way to write one.
    ''' </summary>
    Public Overrides Function Save(ByVal IsAddNew As Boolean) As Boolean
        Return False
    End Function

    Public Overrides Function ValidBeforeSave() As Boolean
        Return False
    End Function

End Class
