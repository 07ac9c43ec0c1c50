''' <summary>Where a find starts: at the first row, or after the last hit.</summary>
Public Enum Enum_FindFrom
    ''' <summary>
    ''' The numbers are what a saved format stores in its Find element's From attribute and reads
    ''' back as this enum, so changing them changes how saved formats load.
    ''' </summary>
    FromFirst = 0
    FromCurrent = 1
End Enum

''' <summary>What the user set in the Find pane.</summary>
Public Class clsFindString
    ''' <summary>
    ''' These settings are saved with the format, but WholeModified compares the format without
    ''' them, so changing the find never marks a format modified.
    ''' </summary>
    Private mFindString As String = ""
    Private mIsCaseSensitive As Boolean
    Private mIsFullMatch As Boolean
    ''' <summary>
    ''' A new format starts at FromFirst, so its first find begins at the first row.
    ''' </summary>
    Private mFindFrom As Enum_FindFrom = Enum_FindFrom.FromFirst

    Public Property FindString() As String
        Get
            Return mFindString
        End Get
        Set(ByVal Value As String)
            mFindString = Value
        End Set
    End Property

    Public Property IsCaseSensitive() As Boolean
        Get
            Return mIsCaseSensitive
        End Get
        Set(ByVal Value As Boolean)
            mIsCaseSensitive = Value
        End Set
    End Property

    Public Property IsFullMatch() As Boolean
        Get
            Return mIsFullMatch
        End Get
        Set(ByVal Value As Boolean)
            mIsFullMatch = Value
        End Set
    End Property

    Public Property FindFrom() As Enum_FindFrom
        Get
            Return mFindFrom
        End Get
        Set(ByVal Value As Enum_FindFrom)
            mFindFrom = Value
        End Set
    End Property
End Class
