''' <summary>
''' One stored value of a property bag, found by its key.
''' </summary>
Public Class clsPSProperty
    Private mKey As String
    Private mValue As Object

    Public Sub New(ByVal Key As String, ByVal Value As Object)
        mKey = Key
        mValue = Value
    End Sub

    Public ReadOnly Property Key() As String
        Get
            Return mKey
        End Get
    End Property

    Public Property PropertyValue() As Object
        Get
            Return mValue
        End Get
        Set(ByVal Value As Object)
            mValue = Value
        End Set
    End Property
End Class

''' <summary>
''' The properties of a bag in the order they were added. Keys ignore case, as column names do.
''' </summary>
Public Class clsPSObjectCollection
    Implements IEnumerable

    Private mList As New List(Of clsPSProperty)
    Private mIndex As New Dictionary(Of String, clsPSProperty)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>The property of that key; Nothing when there is none.</summary>
    Default Public ReadOnly Property Item(ByVal Key As String) As clsPSProperty
        Get
            Dim p As clsPSProperty = Nothing
            mIndex.TryGetValue(Key, p)
            Return p
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return mList.Count
        End Get
    End Property

    Public Function Add(ByVal Key As String, ByVal Value As Object) As clsPSProperty
        Dim p As New clsPSProperty(Key, Value)
        mList.Add(p)
        mIndex.Add(Key, p)
        Return p
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return mList.GetEnumerator()
    End Function
End Class

''' <summary>
''' Base of the program's business objects: a bag of named values. The typed properties of a derived
''' class read and write their value through PropertyValue and set Modified themselves when the value
''' really changes; PropertyValue only stores.
''' </summary>
Public Class clsPSObject
    Protected mProperties As New clsPSObjectCollection
    Private mModified As Boolean

    Public Sub New()
    End Sub

    ''' <summary>Registers a key with its default value (or resets an existing key to it).</summary>
    Public Sub AddProp(ByVal Key As String, ByVal DefaultValue As Object)
        Dim p As clsPSProperty = mProperties(Key)
        If p Is Nothing Then
            mProperties.Add(Key, DefaultValue)
        Else
            p.PropertyValue = DefaultValue
        End If
    End Sub

    ''' <summary>
    ''' The value stored under Key (Nothing for a key never stored). Storing under a new key adds it,
    ''' so a loaded row can bring along columns the class did not register.
    ''' </summary>
    Public Property PropertyValue(ByVal Key As String) As Object
        Get
            Dim p As clsPSProperty = mProperties(Key)
            If p Is Nothing Then Return Nothing
            Return p.PropertyValue
        End Get
        Set(ByVal Value As Object)
            AddProp(Key, Value)
        End Set
    End Property

    Public Property Modified() As Boolean
        Get
            Return mModified
        End Get
        Set(ByVal Value As Boolean)
            mModified = Value
        End Set
    End Property

    ''' <summary>Modified of the whole object; classes that hold child objects add theirs.</summary>
    Public Overridable Property WholeModified() As Boolean
        Get
            Return Modified
        End Get
        Set(ByVal Value As Boolean)
            Modified = Value
        End Set
    End Property

    ''' <summary>
    ''' Every stored value as a key and its text, child bags included as "Child.Key". Dates are
    ''' written as yyyy-MM-dd HH:mm:ss and numbers in the invariant culture.
    ''' </summary>
    Protected Function PropertyTexts() As List(Of KeyValuePair(Of String, String))
        Dim lst As New List(Of KeyValuePair(Of String, String))
        For Each p As clsPSProperty In mProperties
            If TypeOf p.PropertyValue Is clsPSObject Then
                For Each kv As KeyValuePair(Of String, String) In CType(p.PropertyValue, clsPSObject).PropertyTexts()
                    lst.Add(New KeyValuePair(Of String, String)(p.Key & "." & kv.Key, kv.Value))
                Next
            ElseIf TypeOf p.PropertyValue Is Date Then
                lst.Add(New KeyValuePair(Of String, String)(p.Key, CDate(p.PropertyValue).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)))
            Else
                lst.Add(New KeyValuePair(Of String, String)(p.Key, Convert.ToString(p.PropertyValue, Globalization.CultureInfo.InvariantCulture)))
            End If
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Stores a text written by PropertyTexts back under its key, converted to the type the key holds
    ''' now. A key that is unknown or holds no value, or a text that does not convert, is skipped.
    ''' </summary>
    Protected Function SetPropertyText(ByVal Key As String, ByVal Text As String) As Boolean
        Dim iDot As Integer = Key.IndexOf("."c)
        If iDot > 0 Then
            Dim child As clsPSObject = TryCast(PropertyValue(Key.Substring(0, iDot)), clsPSObject)
            If child Is Nothing Then Return False
            Return child.SetPropertyText(Key.Substring(iDot + 1), Text)
        End If

        Dim vOld As Object = PropertyValue(Key)
        If vOld Is Nothing Then Return False
        Dim t As Type = vOld.GetType()
        Try
            If t.IsEnum Then
                PropertyValue(Key) = [Enum].Parse(t, Text)
            ElseIf t Is GetType(Date) Then
                PropertyValue(Key) = Date.ParseExact(Text, "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
            ElseIf TypeOf vOld Is IConvertible Then
                PropertyValue(Key) = Convert.ChangeType(Text, t, Globalization.CultureInfo.InvariantCulture)
            Else
                Return False
            End If
        Catch ex As FormatException
            Return False
        Catch ex As ArgumentException
            Return False
        Catch ex As OverflowException
            Return False
        End Try
        Return True
    End Function

    ''' <summary>All values as "Key=Value" separated by "; ", for the user diary.</summary>
    Public Function PropertiesListString() As String
        Dim s As New System.Text.StringBuilder
        For Each kv As KeyValuePair(Of String, String) In PropertyTexts()
            If s.Length > 0 Then s.Append("; ")
            s.Append(kv.Key).Append("=").Append(kv.Value)
        Next
        Return s.ToString()
    End Function
End Class
