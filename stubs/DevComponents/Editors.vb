' Stand-in for DevComponents Editors: ComboItem (an entry of a ComboBoxEx, shown by its Text),
' IntegerInput (a NumericUpDown whose Value is an Integer kept between MinValue and MaxValue),
' DateTimeAdv.DateTimeInput (a DateTimePicker that can also be empty: Text "" or Value Nothing
' empties it, and then Text reads "" and Value Date.MinValue) and the button settings of these
' inputs, whose values are kept as set.
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors

    Public Enum eDateTimePickerFormat
        [Short]
        Custom
    End Enum

    Public Enum eHorizontalAlignment
        Left
        Center
        Right
        Near = Left
    End Enum

    ''' <summary>An entry of a ComboBoxEx: shows and reads as its Text.</summary>
    Public Class ComboItem
        Public Property Text As String = ""

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The settings of a button of an input control (drop-down, custom, free text).</summary>
    Public Class InputButtonSettings
        Private ReadOnly _changed As Action
        Private _visible As Boolean

        Public Property Symbol As String = ""
        Public Property SymbolColor As Color = Color.Empty
        Public Property SymbolSet As eSymbolSet
        Public Property Shortcut As eShortcut
        Public Property Checked As Boolean

        Public Sub New()
        End Sub

        Friend Sub New(changed As Action)
            _changed = changed
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If _changed IsNot Nothing Then _changed.Invoke()
            End Set
        End Property
    End Class

    ''' <summary>A NumericUpDown whose Value is an Integer; a value outside MinValue..MaxValue is set
    ''' to the nearest bound.</summary>
    Public Class IntegerInput
        Inherits NumericUpDown

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        Public Property AllowEmptyState As Boolean
        Public Property FreeTextEntryMode As Boolean
        Public Property ShowUpDown As Boolean

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
        End Sub

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(value As Integer)
                Minimum = value
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(value As Integer)
                Maximum = value
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>The settings of the drop-down calendar: kept as set.</summary>
    Public Class MonthCalendarSettings
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New ElementStyle
        Public Property CalendarDimensions As New Size(1, 1)
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date = Date.Today
        Public Property MonthSelectionMode As Boolean
    End Class

    ''' <summary>A DateTimePicker that can be empty. Setting Text to "" or Value to Nothing
    ''' (Date.MinValue) empties it: it then shows nothing, Text reads "" and Value Date.MinValue, until
    ''' a date is set or picked. Format and CustomFormat are the ones shown while it holds a date.</summary>
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private _empty As Boolean
        Private _announcingEmpty As Boolean
        Private _initializing As Boolean
        Private _format As eDateTimePickerFormat = eDateTimePickerFormat.Short
        Private _customFormat As String

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        Public ReadOnly Property ButtonCustom As New InputButtonSettings
        Public ReadOnly Property MonthCalendar As New MonthCalendarSettings
        Public Property InputHorizontalAlignment As eHorizontalAlignment
        Public Property IsPopupCalendarOpen As Boolean
        Public Property AllowEmptyState As Boolean
        Public Property AutoAdvance As Boolean
        Public Property AutoSelectDate As Boolean
        Public Property Style As eDotNetBarStyle
        ' Kept as set: a Value outside them is taken (callers set the Value before moving the bounds).
        Public Shadows Property MinDate As Date = DateTimePicker.MinimumDateTime
        Public Shadows Property MaxDate As Date = DateTimePicker.MaximumDateTime

        Public Sub New()
            ApplyFormat()
        End Sub

        Public Shadows Property Value As Date
            Get
                Return If(_empty, Date.MinValue, MyBase.Value)
            End Get
            Set(value As Date)
                If value = Date.MinValue Then
                    If _empty Then Exit Property
                    SetEmpty(True)
                    _announcingEmpty = True
                    Try
                        OnValueChanged(EventArgs.Empty)
                    Finally
                        _announcingEmpty = False
                    End Try
                Else
                    Dim refillsSameDate = _empty AndAlso value = MyBase.Value
                    SetEmpty(False)
                    MyBase.Value = value
                    If refillsSameDate Then OnValueChanged(EventArgs.Empty)
                End If
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                ' Formatted from the value, as the box shows it (Mono's own Text is "" until the box has a window).
                If _empty Then Return ""
                Return MyBase.Value.ToString(If(_format = eDateTimePickerFormat.Custom AndAlso Not String.IsNullOrEmpty(_customFormat), _customFormat, "d"))
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then
                    Me.Value = Date.MinValue
                Else
                    Me.Value = CDate(value)
                End If
            End Set
        End Property

        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Return _format
            End Get
            Set(value As eDateTimePickerFormat)
                _format = value
                ApplyFormat()
            End Set
        End Property

        Public Shadows Property CustomFormat As String
            Get
                Return _customFormat
            End Get
            Set(value As String)
                _customFormat = value
                ApplyFormat()
            End Set
        End Property

        Private Sub SetEmpty(empty As Boolean)
            _empty = empty
            ApplyFormat()
        End Sub

        Private Sub ApplyFormat()
            If _empty Then
                MyBase.Format = DateTimePickerFormat.Custom
                MyBase.CustomFormat = " "
            Else
                MyBase.CustomFormat = _customFormat
                Select Case _format
                    Case eDateTimePickerFormat.Custom : MyBase.Format = DateTimePickerFormat.Custom
                    Case Else : MyBase.Format = DateTimePickerFormat.Short
                End Select
            End If
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            If _empty AndAlso Not _announcingEmpty Then SetEmpty(False)
            ' A value set by the designer between BeginInit and EndInit raises no ValueChanged.
            If _initializing Then Exit Sub
            MyBase.OnValueChanged(e)
        End Sub

        Protected Overrides Sub OnCloseUp(e As EventArgs)
            ' A date picked from the calendar fills an empty input, even when it equals the date kept underneath.
            If _empty Then
                SetEmpty(False)
                MyBase.OnValueChanged(EventArgs.Empty)
            End If
            MyBase.OnCloseUp(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
        End Sub
    End Class

End Namespace
