' Stand-in for the Infragistics WinForms controls (Infragistics.Win.UltraWinEditors): text, numeric, date, combo and
' option-set editors built on the System.Windows.Forms controls, with only what PrepayCard uses. Each raises its
' change event whether the user or the code changes the value.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace Infragistics.Win.UltraWinEditors

    Public Enum NumericType
        [Integer] = 0
        [Double] = 1
    End Enum

    ''' <summary>A text box whose ValueChanged follows every change of Text.</summary>
    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        Public Event ValueChanged As EventHandler

        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property UseFlatMode As DefaultableBoolean

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A box for a number. Value is an Integer or a Double, as NumericType says; the box shows it in FormatString.
    ''' Typing a number changes Value at once; on leaving, the box shows the value again, kept within MinValue and
    ''' MaxValue.
    ''' </summary>
    Public Class UltraNumericEditor
        Inherits TextBox
        Implements ISupportInitialize

        Private mValue As Object = 0
        Private mNumericType As NumericType = NumericType.Integer
        Private mFormatString As String = ""
        Private mShowing As Boolean

        Public Event ValueChanged As EventHandler

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
            ShowValue()
        End Sub

        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property UseFlatMode As DefaultableBoolean
        Public Property Appearance As Appearance
        Public Property MaskInput As String
        Public Property MaskClipMode As UltraWinMaskedEdit.MaskMode
        Public Property PromptChar As Char
        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle
        Public Property AlwaysInEditMode As Boolean
        Public Property MinValue As Object
        Public Property MaxValue As Object

        Public Property NumericType As NumericType
            Get
                Return mNumericType
            End Get
            Set(ByVal value As NumericType)
                mNumericType = value
                mValue = ToNumber(mValue)
                ShowValue()
            End Set
        End Property

        Public Property FormatString As String
            Get
                Return mFormatString
            End Get
            Set(ByVal value As String)
                mFormatString = If(value, "")
                ShowValue()
            End Set
        End Property

        Public Property Value As Object
            Get
                Return mValue
            End Get
            Set(ByVal value As Object)
                SetValue(ToNumber(value))
                ShowValue()
            End Set
        End Property

        Private Function ToNumber(ByVal value As Object) As Object
            Dim d As Double = 0
            If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not (TypeOf value Is String AndAlso CStr(value).Trim() = "") Then d = Convert.ToDouble(value)
            If mNumericType = NumericType.Integer Then Return CInt(Math.Round(d))
            Return d
        End Function

        Private Sub SetValue(ByVal number As Object)
            If Object.Equals(number, mValue) Then Exit Sub
            mValue = number
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowValue()
            Dim s As String = If(mFormatString = "", Convert.ToString(mValue), CDbl(mValue).ToString(mFormatString))
            UiThread.Run(Me, Sub()
                                 mShowing = True
                                 Text = s
                                 mShowing = False
                             End Sub)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If mShowing Then Exit Sub
            Dim d As Double
            Dim s As String = Text.Replace(CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, "").Trim()
            If s = "" Then
                SetValue(ToNumber(0))
            ElseIf Double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, d) Then
                SetValue(ToNumber(d))
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim nf As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
            If Not (Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) OrElse nf.NegativeSign.Contains(e.KeyChar) OrElse
                    (mNumericType = NumericType.Double AndAlso nf.NumberDecimalSeparator.Contains(e.KeyChar))) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Dim d As Double = CDbl(mValue)
            If MinValue IsNot Nothing AndAlso d < Convert.ToDouble(MinValue) Then SetValue(ToNumber(MinValue))
            If MaxValue IsNot Nothing AndAlso d > Convert.ToDouble(MaxValue) Then SetValue(ToNumber(MaxValue))
            ShowValue()
            MyBase.OnLeave(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A date picker shown in FormatString. DateTime is the date; Value is the same date as an Object.</summary>
    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private mFormatString As String = ""

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub

        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property UseFlatMode As DefaultableBoolean
        Public Property MaskInput As String
        Public Property Nullable As Boolean
        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle

        Public Property FormatString As String
            Get
                Return mFormatString
            End Get
            Set(ByVal value As String)
                mFormatString = If(value, "")
                If mFormatString = "" Then
                    Format = DateTimePickerFormat.Short
                Else
                    CustomFormat = mFormatString
                    Format = DateTimePickerFormat.Custom
                End If
            End Set
        End Property

        Public Property DateTime As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                UiThread.Run(Me, Sub() MyBase.Value = value)
            End Set
        End Property

        Public Shadows Property Value As Object
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Object)
                DateTime = CDate(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A combo box of ValueListItems. SelectedItem is the chosen item (its DataValue and DisplayText), Value its
    ''' DataValue; SelectionChanged follows every change of the selection.
    ''' </summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Private WithEvents mItems As New ValueListItemsCollection
        Private mDropDownStyle As DropDownStyle = DropDownStyle.DropDown

        Public Event SelectionChanged As EventHandler

        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property UseFlatMode As DefaultableBoolean

        Public Shadows ReadOnly Property Items As ValueListItemsCollection
            Get
                Return mItems
            End Get
        End Property

        Public Shadows Property DropDownStyle As DropDownStyle
            Get
                Return mDropDownStyle
            End Get
            Set(ByVal value As DropDownStyle)
                mDropDownStyle = value
                MyBase.DropDownStyle = If(value = DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Shadows Property SelectedItem As ValueListItem
            Get
                Return TryCast(MyBase.SelectedItem, ValueListItem)
            End Get
            Set(ByVal value As ValueListItem)
                SelectedIndex = mItems.IndexOf(value)
            End Set
        End Property

        ''' <summary>The DataValue of the chosen item; setting it chooses the item with that DataValue.</summary>
        Public Property Value As Object
            Get
                Dim item As ValueListItem = SelectedItem
                If item Is Nothing Then Return Nothing
                Return item.DataValue
            End Get
            Set(ByVal value As Object)
                Dim index As Integer = -1
                For i As Integer = 0 To mItems.Count - 1
                    If Object.Equals(mItems(i).DataValue, value) Then index = i : Exit For
                Next
                SelectedIndex = index
            End Set
        End Property

        Private Sub mItems_ItemAdded(ByVal item As ValueListItem) Handles mItems.ItemAdded
            MyBase.Items.Add(item)
        End Sub

        Private Sub mItems_Cleared() Handles mItems.Cleared
            MyBase.Items.Clear()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A row of option buttons, one per ValueListItem, laid out from ItemOrigin and wrapped to the control's width.
    ''' Value is the DataValue of the checked item (Nothing when none is checked); ValueChanged follows every change.
    ''' </summary>
    Public Class UltraOptionSet
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents mItems As New ValueListItemsCollection
        Private ReadOnly mButtons As New List(Of RadioButton)
        Private mCheckedIndex As Integer = -1
        Private mItemOrigin As Point
        Private mSpacingH As Integer
        Private mSpacingV As Integer

        Public Event ValueChanged As EventHandler

        Public Property UseFlatMode As DefaultableBoolean
        Public Property ItemAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle

        Public ReadOnly Property Items As ValueListItemsCollection
            Get
                Return mItems
            End Get
        End Property

        Public Property ItemOrigin As Point
            Get
                Return mItemOrigin
            End Get
            Set(ByVal value As Point)
                mItemOrigin = value
                PerformLayout()
            End Set
        End Property

        Public Property ItemSpacingHorizontal As Integer
            Get
                Return mSpacingH
            End Get
            Set(ByVal value As Integer)
                mSpacingH = value
                PerformLayout()
            End Set
        End Property

        Public Property ItemSpacingVertical As Integer
            Get
                Return mSpacingV
            End Get
            Set(ByVal value As Integer)
                mSpacingV = value
                PerformLayout()
            End Set
        End Property

        Public Property CheckedIndex As Integer
            Get
                Return mCheckedIndex
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= mItems.Count Then value = -1
                If value = mCheckedIndex Then Exit Property
                mCheckedIndex = value
                For i As Integer = 0 To mButtons.Count - 1
                    mButtons(i).Checked = (i = value)
                Next
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property CheckedItem As ValueListItem
            Get
                If mCheckedIndex < 0 Then Return Nothing
                Return mItems(mCheckedIndex)
            End Get
            Set(ByVal value As ValueListItem)
                CheckedIndex = mItems.IndexOf(value)
            End Set
        End Property

        ''' <summary>The DataValue of the checked item; setting it checks the item whose DataValue equals it.</summary>
        Public Property Value As Object
            Get
                Dim item As ValueListItem = CheckedItem
                If item Is Nothing Then Return Nothing
                Return item.DataValue
            End Get
            Set(ByVal value As Object)
                Dim index As Integer = -1
                For i As Integer = 0 To mItems.Count - 1
                    If Object.Equals(mItems(i).DataValue, value) Then index = i : Exit For
                Next
                CheckedIndex = index
            End Set
        End Property

        Private Sub mItems_ItemAdded(ByVal item As ValueListItem) Handles mItems.ItemAdded
            Dim rb As New RadioButton With {.Text = item.ToString(), .AutoSize = True, .AutoCheck = False}
            AddHandler rb.Click, Sub() CheckedIndex = mButtons.IndexOf(rb)
            mButtons.Add(rb)
            Controls.Add(rb)
            PerformLayout()
        End Sub

        Private Sub mItems_Cleared() Handles mItems.Cleared
            For Each rb As RadioButton In mButtons
                Controls.Remove(rb)
                rb.Dispose()
            Next
            mButtons.Clear()
            CheckedIndex = -1
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim x As Integer = mItemOrigin.X
            Dim y As Integer = mItemOrigin.Y
            For Each rb As RadioButton In mButtons
                Dim sz As Size = rb.GetPreferredSize(Size.Empty)
                If x > mItemOrigin.X AndAlso x + sz.Width > ClientSize.Width Then
                    x = mItemOrigin.X
                    y += sz.Height + mSpacingV
                End If
                rb.Bounds = New Rectangle(x, y, sz.Width, sz.Height)
                x += sz.Width + mSpacingH
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
