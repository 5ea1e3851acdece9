' Stand-in for DevComponents.Editors (DateTimeInput, IntegerInput): written from the callers in
' src/; not the vendor's code.

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>Settings of the drop-down calendar; kept only.</summary>
    Public Class MonthCalendarItem
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public Property CalendarDimensions As Size
        Public Property ClearButtonVisible As Boolean
        Public Property DaySize As Size
        Public Property DisplayMonth As Date
        Public Property TodayButtonVisible As Boolean
    End Class

    ''' <summary>A date box with a drop-down calendar, showing Value in its format.</summary>
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements System.ComponentModel.ISupportInitialize

        Private _format As eDateTimePickerFormat

        Public Property AutoAdvance As Boolean
        Public Property AutoSelectDate As Boolean
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        Public Property InputHorizontalAlignment As eHorizontalAlignment
        Public Property IsPopupCalendarOpen As Boolean
        Public ReadOnly Property MonthCalendar As New MonthCalendarItem
        Public Property Style As DevComponents.DotNetBar.eDotNetBarStyle
        Public Property WatermarkAlignment As eTextAlignment

        Public Sub New()
            MyBase.Format = DateTimePickerFormat.Short
        End Sub

        ''' <summary>Custom shows Value with CustomFormat.</summary>
        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Return _format
            End Get
            Set(value As eDateTimePickerFormat)
                _format = value
                ' Any value other than Custom leaves the base format as it was, Short unless
                ' Custom was set before, so the shown date never changes to another named format.
                ' DotNetBar shows each format it names, such as a long date for Long.
                If value = eDateTimePickerFormat.Custom Then MyBase.Format = DateTimePickerFormat.Custom
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors

    ''' <summary>A whole-number box with up/down buttons.</summary>
    Public Class IntegerInput
        Inherits NumericUpDown

        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        Public Property ShowUpDown As Boolean

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
        End Sub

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

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = value
            End Set
        End Property

        ''' <summary>True while the typing box inside has the focus.</summary>
        Public Overrides ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property
    End Class

End Namespace
