''' <summary>
''' What an edit dialog or a list asks for: a new record, changing, viewing or deleting one.
''' </summary>
Public Enum Enum_Action
    AddNew = 1
    Modify = 2
    View = 3
    Delete = 4
End Enum

''' <summary>
''' A move an edit dialog asks its list for: first, previous, next or last row, the row the list
''' stands on, or the row whose ID the user typed.
''' </summary>
Public Enum Enum_MoveButton
    First = 1
    Previous = 2
    [Next] = 3
    Last = 4
    Current = 5
    Specified = 6
End Enum

''' <summary>A list asks for an action on a record (RecNo 0 when there is none, as for AddNew).</summary>
Public Class NoteActionEventArgs
    Inherits System.EventArgs

    Private mAction As Enum_Action
    Private mRecNo As Integer

    Public Sub New(ByVal Action As Enum_Action, Optional ByVal RecNo As Integer = 0)
        mAction = Action
        mRecNo = RecNo
    End Sub

    Public ReadOnly Property Action() As Enum_Action
        Get
            Return mAction
        End Get
    End Property

    Public ReadOnly Property RecNo() As Integer
        Get
            Return mRecNo
        End Get
    End Property
End Class

''' <summary>
''' An edit dialog asks its list to move; the handler writes the record number found into RecNo
''' (0 = none).
''' </summary>
Public Class MoveToRecordEventArgs
    Inherits System.EventArgs

    Private mMoveButton As Enum_MoveButton
    Private mRecNo As Integer
    Private mRecID As String

    Public Sub New(ByVal MoveButton As Enum_MoveButton, ByVal RecNo As Integer, ByVal RecID As String)
        mMoveButton = MoveButton
        mRecNo = RecNo
        mRecID = RecID
    End Sub

    Public Property MoveButton() As Enum_MoveButton
        Get
            Return mMoveButton
        End Get
        Set(ByVal Value As Enum_MoveButton)
            mMoveButton = Value
        End Set
    End Property

    Public Property RecNo() As Integer
        Get
            Return mRecNo
        End Get
        Set(ByVal Value As Integer)
            mRecNo = Value
        End Set
    End Property

    Public Property RecID() As String
        Get
            Return mRecID
        End Get
        Set(ByVal Value As String)
            mRecID = Value
        End Set
    End Property
End Class

''' <summary>
''' An edit dialog has saved its note; the list shows it. The note is a User.PSNote.IPSNote, which
''' this library cannot name (User builds on ComFun), so it is held as Object.
''' </summary>
Public Class RefreshClassEventArgs
    Inherits System.EventArgs

    Private mNote As Object

    Public Sub New(ByVal Note As Object)
        mNote = Note
    End Sub

    Public ReadOnly Property Note() As Object
        Get
            Return mNote
        End Get
    End Property
End Class

Public Delegate Sub NoteActionEventHandler(ByVal sender As Object, ByVal e As NoteActionEventArgs)
Public Delegate Sub MoveToRecordEventHandler(ByVal sender As Object, ByVal e As MoveToRecordEventArgs)
Public Delegate Sub RefreshClassEventHandler(ByVal sender As Object, ByVal e As RefreshClassEventArgs)
Public Delegate Sub GetFindStringEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
Public Delegate Sub GetFilterStringEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
