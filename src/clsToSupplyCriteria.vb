''' <summary>
''' Carries a set of search filters as named entries in the ComFun.clsPSObject property bag: a card
''' code, a business type, a phone code, an order ID, customer and sales names, a day count, and an
''' optional pair of amount bounds. Each setter marks the object Modified only when the value really
''' changes. The class applies no filter logic of its own; it only holds these values between the
''' code that fills them and the code that reads them.
''' </summary>
Public Class clsToSupplyCriteria
    Inherits ComFun.clsPSObject

    ''' <summary>
    ''' Here the card is a text code, unlike the integer CardNo of clsPrepayCardSupply; its name
    ''' matches the PrepayCardNo column that holds the card code.
    ''' </summary>
    Public Property PrepayCardNo() As String
        Get
            Return CType(Me.PropertyValue("PrepayCardNo"), String)
        End Get
        Set(ByVal Value As String)
            ' Returning early on an equal value keeps a repeated assignment from raising Modified;
            ' every setter below follows the same pattern.
            If Value.Equals(Me.PrepayCardNo) Then Exit Property

            Me.PropertyValue("PrepayCardNo") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property BusiNo() As Integer
        Get
            Return CType(Me.PropertyValue("BusiNo"), Integer)
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.BusiNo) Then Exit Property

            Me.PropertyValue("BusiNo") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property TelCode() As String
        Get
            Return CType(Me.PropertyValue("TelCode"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.TelCode) Then Exit Property

            Me.PropertyValue("TelCode") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property OrderID() As String
        Get
            Return CType(Me.PropertyValue("OrderID"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.OrderID) Then Exit Property

            Me.PropertyValue("OrderID") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property CustomerName() As String
        Get
            Return CType(Me.PropertyValue("CustomerName"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.CustomerName) Then Exit Property

            Me.PropertyValue("CustomerName") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property SalesName() As String
        Get
            Return CType(Me.PropertyValue("SalesName"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.SalesName) Then Exit Property

            Me.PropertyValue("SalesName") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property DocSalesName() As String
        Get
            Return CType(Me.PropertyValue("DocSalesName"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.DocSalesName) Then Exit Property

            Me.PropertyValue("DocSalesName") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property TelSalesName() As String
        Get
            Return CType(Me.PropertyValue("TelSalesName"), String)
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.TelSalesName) Then Exit Property

            Me.PropertyValue("TelSalesName") = Value
            Me.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' This is an Integer here but a Short in clsPrepayCardSupply; both default to 3.
    ''' </summary>
    Public Property SupplyForDays() As Integer
        Get
            Return CType(Me.PropertyValue("SupplyForDays"), Integer)
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.SupplyForDays) Then Exit Property

            Me.PropertyValue("SupplyForDays") = Value
            Me.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' A flag kept beside the ToSupplyLower and ToSupplyUpper bounds; it defaults to False, and
    ''' both bounds default to 0.
    ''' </summary>
    Public Property IsLimitToSupplyAmount() As Boolean
        Get
            Return CType(Me.PropertyValue("IsLimitToSupplyAmount"), Boolean)
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(Me.IsLimitToSupplyAmount) Then Exit Property

            Me.PropertyValue("IsLimitToSupplyAmount") = Value
            Me.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' The bound is stored as a Single, and the Single literal default in the constructor keeps the
    ''' stored type the same as the getter's cast.
    ''' </summary>
    Public Property ToSupplyLower() As Single
        Get
            Return CType(Me.PropertyValue("ToSupplyLower"), Single)
        End Get
        Set(ByVal Value As Single)
            If Value.Equals(Me.ToSupplyLower) Then Exit Property

            Me.PropertyValue("ToSupplyLower") = Value
            Me.Modified = True
        End Set
    End Property

    Public Property ToSupplyUpper() As Single
        Get
            Return CType(Me.PropertyValue("ToSupplyUpper"), Single)
        End Get
        Set(ByVal Value As Single)
            If Value.Equals(Me.ToSupplyUpper) Then Exit Property

            Me.PropertyValue("ToSupplyUpper") = Value
            Me.Modified = True
        End Set
    End Property

    ''' <summary>
    ''' Registers every key that the getters read, each with its default value.
    ''' </summary>
    Public Sub New()
        AddProp("BusiNo", 0)
        AddProp("TelCode", "")
        AddProp("OrderID", "")
        AddProp("CustomerName", "")
        AddProp("SalesName", "")
        AddProp("DocSalesName", "")
        AddProp("TelSalesName", "")
        AddProp("PrepayCardNo", "")
        AddProp("SupplyForDays", 3)
        AddProp("IsLimitToSupplyAmount", False)
        ' The ! suffix makes these defaults Single values rather than Double.
        AddProp("ToSupplyLower", 0.0!)
        AddProp("ToSupplyUpper", 0.0!)
    End Sub
End Class
