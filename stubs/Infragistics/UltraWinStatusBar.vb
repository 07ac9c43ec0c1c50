' Stand-in for the Infragistics WinForms controls (Infragistics.Win.UltraWinStatusBar): a status bar that draws its
' panels (text, progress bar, date, time) on System.Windows.Forms, with only what PrepayCard uses.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinStatusBar

    Public Enum PanelStyle
        [Default] = 0
        [Date] = 5
        ProgressBar = 9
        Time = 12
    End Enum

    Public Enum PanelSizingMode
        Spring = 3
    End Enum

    ''' <summary>
    ''' A bar docked at the bottom showing its panels left to right: fixed panels take their Width, Spring panels
    ''' share what is left. Panel changes may come from any thread.
    ''' </summary>
    Public Class UltraStatusBar
        Inherits Control

        Private ReadOnly mPanels As UltraStatusPanelsCollection
        Private WithEvents mClock As New Timer With {.Interval = 1000}

        Public Sub New()
            mPanels = New UltraStatusPanelsCollection(Me)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            Dock = DockStyle.Bottom
            Height = 23
        End Sub

        ''' <summary>
        ''' Appearance, BorderStyle, BorderStylePanel and ButtonStyle are stored but never read in
        ''' this stub: OnPaint always draws sunken 3D borders in the control's own colors, whereas
        ''' in Infragistics these settings change the drawing.
        ''' </summary>
        Public Property Appearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property BorderStylePanel As UIElementBorderStyle
        Public Property ButtonStyle As UIElementButtonStyle

        Public ReadOnly Property Panels As UltraStatusPanelsCollection
            Get
                Return mPanels
            End Get
        End Property

        Public Overrides Sub Refresh()
            If IsHandleCreated AndAlso InvokeRequired Then
                BeginInvoke(New Action(AddressOf MyBase.Refresh))
            Else
                MyBase.Refresh()
            End If
        End Sub

        Friend Sub Redraw()
            If IsHandleCreated Then UiThread.Run(Me, Sub() Invalidate())
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            mClock.Start()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mClock.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub mClock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mClock.Tick
            For Each p As UltraStatusPanel In mPanels
                If p.Visible AndAlso (p.Style = PanelStyle.Date OrElse p.Style = PanelStyle.Time) Then Invalidate() : Exit For
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim shown As New List(Of UltraStatusPanel)
            Dim fixedWidth As Integer = 0
            Dim springs As Integer = 0
            For Each p As UltraStatusPanel In mPanels
                If Not p.Visible Then Continue For
                shown.Add(p)
                If p.SizingMode = PanelSizingMode.Spring Then springs += 1 Else fixedWidth += p.Width
            Next
            Dim x As Integer = 0
            For Each p As UltraStatusPanel In shown
                Dim w As Integer = p.Width
                If p.SizingMode = PanelSizingMode.Spring Then w = Math.Max(p.Width, (ClientSize.Width - fixedWidth) \ springs)
                Dim r As New Rectangle(x + 1, 2, w - 2, ClientSize.Height - 4)
                ControlPaint.DrawBorder3D(g, r, Border3DStyle.SunkenOuter)
                r.Inflate(-2, -2)
                If p.Style = PanelStyle.ProgressBar Then
                    Dim info As ProgressBarInfo = p.ProgressBarInfo
                    Dim range As Integer = info.Maximum - info.Minimum
                    Dim part As Double = If(range <= 0, 0, Math.Min(1, Math.Max(0, (info.Value - info.Minimum) / range)))
                    g.FillRectangle(SystemBrushes.Highlight, New Rectangle(r.X, r.Y, CInt(r.Width * part), r.Height))
                    If info.ShowLabel Then TextRenderer.DrawText(g, CInt(part * 100) & "%", Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Else
                    TextRenderer.DrawText(g, p.DisplayText, Font, r, ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                End If
                x += w
            Next
        End Sub
    End Class

    Public Class UltraStatusPanelsCollection
        Implements IEnumerable(Of UltraStatusPanel)

        Private ReadOnly mOwner As UltraStatusBar
        Private ReadOnly mList As New List(Of UltraStatusPanel)

        Friend Sub New(ByVal owner As UltraStatusBar)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal panels As UltraStatusPanel())
            For Each p As UltraStatusPanel In panels
                p.Owner = mOwner
                mList.Add(p)
            Next
            mOwner.Redraw()
        End Sub

        ''' <summary>The panel with this key (case ignored); an unknown key is an error.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As UltraStatusPanel
            Get
                Dim p As UltraStatusPanel = mList.Find(Function(x) String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
                If p Is Nothing Then Throw New KeyNotFoundException("Key not found: " & key)
                Return p
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of UltraStatusPanel) Implements IEnumerable(Of UltraStatusPanel).GetEnumerator
            Return mList.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    Public Class UltraStatusPanel
        Private mText As String = ""
        Private mVisible As Boolean = True
        Private mStyle As PanelStyle
        Private mSizingMode As PanelSizingMode
        Private mWidth As Integer = 100
        Private mDateTimeFormat As String = ""
        Friend Owner As UltraStatusBar

        Public Sub New()
            ProgressBarInfo = New ProgressBarInfo(Me)
        End Sub

        Public Property Key As String
        ''' <summary>
        ''' BorderStyle, Appearance and ToolTipText are stored and ignored; no tooltip is ever shown
        ''' for a panel here, unlike Infragistics, which shows ToolTipText when the pointer rests on
        ''' the panel.
        ''' </summary>
        Public Property BorderStyle As UIElementBorderStyle
        Public Property Appearance As Appearance
        Public Property ToolTipText As String
        Public ReadOnly Property ProgressBarInfo As ProgressBarInfo

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = If(value, "") : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value : Changed()
            End Set
        End Property

        Public Property Style As PanelStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As PanelStyle)
                mStyle = value : Changed()
            End Set
        End Property

        Public Property SizingMode As PanelSizingMode
            Get
                Return mSizingMode
            End Get
            Set(ByVal value As PanelSizingMode)
                mSizingMode = value : Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(ByVal value As Integer)
                mWidth = value : Changed()
            End Set
        End Property

        Public Property DateTimeFormat As String
            Get
                Return mDateTimeFormat
            End Get
            Set(ByVal value As String)
                mDateTimeFormat = If(value, "") : Changed()
            End Set
        End Property

        ''' <summary>What the panel shows: its Text, or the current date or time.</summary>
        Friend ReadOnly Property DisplayText As String
            Get
                Select Case mStyle
                    Case PanelStyle.Date : Return Now.ToString(If(mDateTimeFormat = "", "d", mDateTimeFormat))
                    Case PanelStyle.Time : Return Now.ToString(If(mDateTimeFormat = "", "T", mDateTimeFormat))
                    Case Else : Return mText
                End Select
            End Get
        End Property

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Redraw()
        End Sub
    End Class

    Public Class ProgressBarInfo
        Private ReadOnly mPanel As UltraStatusPanel
        Private mMinimum As Integer
        Private mMaximum As Integer = 100
        Private mValue As Integer
        Private mShowLabel As Boolean

        Friend Sub New(ByVal panel As UltraStatusPanel)
            mPanel = panel
        End Sub

        ''' <summary>
        ''' Appearance and FillAppearance are ignored in this stub, and the filled part is always
        ''' drawn with the system highlight brush, while in Infragistics they set the progress bar's
        ''' colors.
        ''' </summary>
        Public Property Appearance As Appearance
        Public Property FillAppearance As Appearance

        Public Property Minimum As Integer
            Get
                Return mMinimum
            End Get
            Set(ByVal value As Integer)
                mMinimum = value : mPanel.Changed()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return mMaximum
            End Get
            Set(ByVal value As Integer)
                mMaximum = value : mPanel.Changed()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return mValue
            End Get
            Set(ByVal value As Integer)
                mValue = value : mPanel.Changed()
            End Set
        End Property

        Public Property ShowLabel As Boolean
            Get
                Return mShowLabel
            End Get
            Set(ByVal value As Boolean)
                mShowLabel = value : mPanel.Changed()
            End Set
        End Property
    End Class

End Namespace
