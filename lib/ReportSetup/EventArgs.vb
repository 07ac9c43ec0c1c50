''' <summary>A saved format chosen in the FormatList pane (ApplyFormat), or the current format to save under a name (SaveCurrentFormat; the handler writes back the number it was saved as).</summary>
Public Class ApplyFormatEventArgs
    Inherits System.EventArgs

    Private mFormatNo As Integer
    Private mFormatName As String = ""

    Friend Sub New(ByVal FormatNo As Integer, ByVal FormatName As String)
        mFormatNo = FormatNo
        mFormatName = FormatName
    End Sub

    Public Property FormatNo() As Integer
        Get
            Return mFormatNo
        End Get
        Set(ByVal Value As Integer)
            mFormatNo = Value
        End Set
    End Property

    Public Property FormatName() As String
        Get
            Return mFormatName
        End Get
        Set(ByVal Value As String)
            mFormatName = Value
        End Set
    End Property
End Class

''' <summary>A symbol of a printed page's title, header or footer (#CN, #T, #R, ...) and the text it stands for.</summary>
Public Class TranslateSymbolEventArgs
    Inherits System.EventArgs

    Private mSymbol As String
    Private mResult As String

    Friend Sub New(ByVal Symbol As String, ByVal Result As String)
        mSymbol = Symbol
        mResult = Result
    End Sub

    Public Property Symbol() As String
        Get
            Return mSymbol
        End Get
        Set(ByVal Value As String)
            mSymbol = Value
        End Set
    End Property

    Public Property Result() As String
        Get
            Return mResult
        End Get
        Set(ByVal Value As String)
            mResult = Value
        End Set
    End Property
End Class
