' Stand-in for the Infragistics WinForms controls (Infragistics.Win: appearances, value lists and the shared
' enums; also the small UltraWinMaskedEdit and UltraWinTree namespaces). Built on System.Windows.Forms with only
' what PrepayCard uses.
Imports System.Drawing

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum EmbeddableElementDisplayStyle
        [Default] = 0
        Standard = 1
        Office2000 = 2
        OfficeXP = 3
        Office2003 = 4
    End Enum

    Public Enum ButtonDisplayStyle
        Always = 0
        OnMouseEnter = 1
    End Enum

    Public Enum DropDownStyle
        [Default] = 0
        DropDown = 1
        DropDownList = 2
    End Enum

    Public Enum GradientStyle
        None = 0
        Vertical = 1
        ForwardDiagonal = 3
        BackwardDiagonal = 4
    End Enum

    Public Enum GradientAlignment
        [Default] = 0
        Element = 1
    End Enum

    Public Enum UIElementBorderStyle
        [Default] = 0
        None = 1
        InsetSoft = 7
    End Enum

    Public Enum UIElementButtonStyle
        [Default] = 0
    End Enum

    Public Enum HAlign
        [Default] = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum VAlign
        [Default] = 0
        Top = 1
        Middle = 2
        Bottom = 3
    End Enum

    ''' <summary>How an element looks. Only Image is shown (on tools); the rest is kept for the designers.</summary>
    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackGradientAlignment As GradientAlignment
        Public Property BackGradientStyle As GradientStyle
        Public Property Image As Object
        Public Property TextHAlign As HAlign
        Public Property TextVAlign As VAlign

        Public Property TextHAlignAsString As String
            Get
                Return TextHAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

        Public Property TextVAlignAsString As String
            Get
                Return TextVAlign.ToString()
            End Get
            Set(ByVal value As String)
                TextVAlign = CType([Enum].Parse(GetType(VAlign), value, True), VAlign)
            End Set
        End Property
    End Class

    ''' <summary>One entry of a combo or option set: the value it stands for and the text shown.</summary>
    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property DisplayText As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal dataValue As Object, ByVal displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        Public Overrides Function ToString() As String
            If DisplayText Is Nothing AndAlso DataValue IsNot Nothing Then Return DataValue.ToString()
            Return DisplayText
        End Function
    End Class

    ''' <summary>The items of an editor, in the order added; the editor shows each change at once.</summary>
    Public Class ValueListItemsCollection
        Implements IEnumerable(Of ValueListItem)

        Private ReadOnly mItems As New List(Of ValueListItem)

        Friend Event ItemAdded(ByVal item As ValueListItem)
        Friend Event Cleared()

        Public Function Add(ByVal item As ValueListItem) As ValueListItem
            mItems.Add(item)
            RaiseEvent ItemAdded(item)
            Return item
        End Function

        Public Function Add(ByVal dataValue As Object, ByVal displayText As String) As ValueListItem
            Return Add(New ValueListItem(dataValue, displayText))
        End Function

        Public Sub Clear()
            mItems.Clear()
            RaiseEvent Cleared()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ValueListItem
            Get
                Return mItems(index)
            End Get
        End Property

        Public Function IndexOf(ByVal item As ValueListItem) As Integer
            Return mItems.IndexOf(item)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ValueListItem) Implements IEnumerable(Of ValueListItem).GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mItems.GetEnumerator()
        End Function
    End Class

    ''' <summary>Runs an update of a control on its own thread; callers may write from a worker thread.</summary>
    Friend Module UiThread
        Friend Sub Run(ByVal ctl As System.Windows.Forms.Control, ByVal action As Action)
            If ctl.IsHandleCreated AndAlso ctl.InvokeRequired Then
                ctl.BeginInvoke(action)
            Else
                action()
            End If
        End Sub
    End Module

End Namespace

Namespace Infragistics.Win.UltraWinMaskedEdit

    Public Enum MaskMode
        Raw = 0
        IncludeLiterals = 1
        IncludePromptChars = 2
        IncludeBoth = 3
    End Enum

End Namespace

Namespace Infragistics.Win.UltraWinTree

    ''' <summary>A tree control. PrepayCard only names the type (its list forms show no type tree).</summary>
    Public Class UltraTree
        Inherits System.Windows.Forms.TreeView
    End Class

End Namespace
