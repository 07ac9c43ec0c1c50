' Stand-in for the ComponentOne C1Command controls (C1.Win.C1Command), built on System.Windows.Forms:
' a command holder that gives a control a context menu, whose links show commands that raise Click
' when chosen from the menu or by their shortcut keys.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Command

    Public Class ClickEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub ClickEventHandler(sender As Object, e As ClickEventArgs)

    ''' <summary>A command: a menu text and shortcut; Click is raised when it is invoked.</summary>
    Public Class C1Command
        Inherits Component

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Shortcut As Shortcut = Shortcut.None

        Public Event Click As ClickEventHandler

        Public Sub Invoke()
            RaiseEvent Click(Me, New ClickEventArgs())
        End Sub
    End Class

    ''' <summary>Places a command in a menu; Delimiter puts a separator before it.</summary>
    Public Class C1CommandLink
        Inherits Component

        Public Property Command As C1Command
        Public Property Delimiter As Boolean
    End Class

    ''' <summary>A context menu made of command links, shown as a ContextMenuStrip.</summary>
    Public Class C1ContextMenu
        Inherits C1Command

        Public ReadOnly Property CommandLinks As New List(Of C1CommandLink)
        Public Property Font As Font
        Friend ReadOnly Strip As New ContextMenuStrip()

        Public Sub New()
            AddHandler Strip.Opening, Sub() Build()
        End Sub

        ''' <summary>(Re)creates the menu items from the links as they are now.</summary>
        Friend Sub Build()
            Strip.Items.Clear()
            If Font IsNot Nothing Then Strip.Font = Font
            For Each link As C1CommandLink In CommandLinks
                If link.Command Is Nothing Then Continue For
                If link.Delimiter AndAlso Strip.Items.Count > 0 Then Strip.Items.Add(New ToolStripSeparator())
                Dim cmd As C1Command = link.Command
                Dim item As New ToolStripMenuItem(cmd.Text)
                If cmd.Shortcut <> Shortcut.None Then item.ShortcutKeys = CType(cmd.Shortcut, Keys)
                AddHandler item.Click, Sub() cmd.Invoke()
                Strip.Items.Add(item)
            Next
        End Sub
    End Class

    ''' <summary>Holds a form's commands and attaches context menus to its controls.</summary>
    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mMenus As New List(Of C1ContextMenu)

        Public ReadOnly Property Commands As New List(Of C1Command)
        Public Property Owner As Form

        ''' <summary>Right-clicking the control shows the menu; its shortcuts work while the control has the focus.</summary>
        Public Sub SetC1ContextMenu(ctl As Control, menu As C1ContextMenu)
            ctl.ContextMenuStrip = menu.Strip
            If menu.Font Is Nothing Then menu.Strip.Font = ctl.Font
            If Not mMenus.Contains(menu) Then mMenus.Add(menu)
            menu.Build()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The designer has set every link and command by now: build the menus for their shortcuts.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each menu As C1ContextMenu In mMenus
                menu.Build()
            Next
        End Sub
    End Class

End Namespace
