' Stand-in for DevComponents DotNetBar (not available here): DevComponents.Editors (ComboItem, enums) and
' DateTimeInput, a WinForms DateTimePicker with the DotNetBar format and calendar settings.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors

    Public Enum eHorizontalAlignment
        Left
        Center
        Right
        Far
    End Enum

    Public Enum eDateTimePickerFormat
        Custom
        [Long]
        [Short]
        ShortTime
        LongTime
        CustomFormat = Custom
    End Enum

    ''' <summary>A button of an input control (DateTimeInput.ButtonDropDown, TextBoxX.ButtonCustom): kept values.</summary>
    Public Class InputButtonSettings
        Public Property Visible As Boolean
        Public Property Text As String = ""
        Public Property Shortcut As eShortcut
    End Class

    ''' <summary>An item of a combo box: shows Text, carries Value.</summary>
    Public Class ComboItem
        Inherits Component
        Public Property Text As String = ""
        Public Property Value As Object
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>DateTimeInput.MonthCalendar settings (kept values).</summary>
    Public Class MonthCalendarSettings
        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public ReadOnly Property CommandsBackgroundStyle As New ElementStyle()
        Public ReadOnly Property NavigationBackgroundStyle As New ElementStyle()
        Public Property CalendarDimensions As Size = New Size(1, 1)
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public Property DisplayMonth As Date = Date.Today
    End Class

    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Public ReadOnly Property BackgroundStyle As New ElementStyle()
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings()
        Public ReadOnly Property MonthCalendar As New MonthCalendarSettings()
        ''' <summary>
        ''' AllowEmptyState is only stored: the WinForms picker always holds a date, while DotNetBar
        ''' can leave the input empty when this is True.
        ''' </summary>
        Public Property AllowEmptyState As Boolean = True
        Public Property AutoAdvance As Boolean
        Public Property AutoSelectDate As Boolean
        Public Property InputHorizontalAlignment As eHorizontalAlignment
        Public Property IsPopupCalendarOpen As Boolean
        Public Property Style As eDotNetBarStyle

        ''' <summary>
        ''' ShortTime and LongTime both map to the WinForms Time format, which shows the long time
        ''' pattern, and both read back as LongTime, while DotNetBar shows ShortTime with hours and
        ''' minutes only.
        ''' </summary>
        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Select Case MyBase.Format
                    Case DateTimePickerFormat.Long : Return eDateTimePickerFormat.Long
                    Case DateTimePickerFormat.Short : Return eDateTimePickerFormat.Short
                    Case DateTimePickerFormat.Time : Return eDateTimePickerFormat.LongTime
                End Select
                Return eDateTimePickerFormat.Custom
            End Get
            Set(value As eDateTimePickerFormat)
                Select Case value
                    Case eDateTimePickerFormat.Long : MyBase.Format = DateTimePickerFormat.Long
                    Case eDateTimePickerFormat.Short : MyBase.Format = DateTimePickerFormat.Short
                    Case eDateTimePickerFormat.ShortTime, eDateTimePickerFormat.LongTime : MyBase.Format = DateTimePickerFormat.Time
                    Case Else : MyBase.Format = DateTimePickerFormat.Custom
                End Select
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
