' Stand-in for FarPoint Spread (not available here): cell types (how a cell's value becomes text, and back) and header renderers.
Imports System.Drawing
Imports System.Globalization

Namespace FarPoint.Win.Spread.CellType

    Public Enum CharacterSet
        Ascii
        AlphaNumeric
        Alpha
        Numeric
    End Enum

    Public Enum DateTimeFormat
        ShortDate
        LongDate
        TimeOnly
        ShortDateWithTime
        UserDefined
    End Enum

    Public Enum EditorValue
        [String]
        Index
        ItemData
    End Enum

    ''' <summary>Base of every cell type: value -> text (Format), text -> value (Parse).</summary>
    Public MustInherit Class BaseCellType
        Public Property [ReadOnly] As Boolean

        Friend Overridable Function Format(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Convert.ToString(value)
        End Function

        Friend Overridable Function Parse(text As String) As Object
            Return text
        End Function

        ''' <summary>Whether the user can edit this type.</summary>
        Friend Overridable ReadOnly Property CanEdit As Boolean
            Get
                Return Not [ReadOnly]
            End Get
        End Property
    End Class

    Public Class GeneralCellType
        Inherits BaseCellType
        Public Property WordWrap As Boolean
        Public Property Multiline As Boolean
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
        Public Property [Static] As Boolean
        Public Property BackgroundImage As Picture
        Public Property MaxLength As Integer = 255
        ''' <summary>
        ''' CharacterSet is only kept: Parse just cuts the text to MaxLength and lets any character
        ''' through, unlike Spread, where CharacterSet limits what can be typed into the cell.
        ''' </summary>
        Public Property CharacterSet As CharacterSet
        Public Property StringTrim As StringTrimming

        Friend Overrides Function Parse(text As String) As Object
            If MaxLength > 0 AndAlso text IsNot Nothing AndAlso text.Length > MaxLength Then text = text.Substring(0, MaxLength)
            Return text
        End Function

        Friend Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return Not [ReadOnly] AndAlso Not [Static]
            End Get
        End Property
    End Class

    Public Class NumberCellType
        Inherits BaseCellType
        Public Property DecimalPlaces As Integer = 2
        Public Property MinimumValue As Double = -99999999999999.0
        Public Property MaximumValue As Double = 99999999999999.0
        Public Property ShowSeparator As Boolean

        Friend Overrides Function Format(value As Object) As String
            Dim d As Double
            If value Is Nothing OrElse IsDBNull(value) OrElse Not Double.TryParse(Convert.ToString(value).Replace(",", ""), d) Then Return MyBase.Format(value)
            Return d.ToString(If(ShowSeparator, "N", "F") & DecimalPlaces)
        End Function

        Friend Overrides Function Parse(text As String) As Object
            Dim d As Double
            If Double.TryParse(If(text, "").Replace(",", ""), d) Then Return Math.Min(MaximumValue, Math.Max(MinimumValue, Math.Round(d, DecimalPlaces)))
            Return Nothing
        End Function
    End Class

    Public Class DateTimeCellType
        Inherits BaseCellType
        Public Property DateTimeFormat As DateTimeFormat
        Public Property UserDefinedFormat As String = ""
        Public Property TimeDefault As Date
        Public Property MaximumTime As TimeSpan = TimeSpan.FromDays(1)
        Public Property TimeSeparator As Char = ":"c
        Public Property Calendar As Calendar
        Public Property CalendarSurroundingDaysColor As Color

        Private ReadOnly Property Pattern As String
            Get
                Select Case DateTimeFormat
                    Case DateTimeFormat.LongDate : Return "D"
                    Case DateTimeFormat.TimeOnly : Return "T"
                    Case DateTimeFormat.ShortDateWithTime : Return "g"
                    Case DateTimeFormat.UserDefined : Return If(UserDefinedFormat = "", "d", UserDefinedFormat)
                End Select
                Return "d"
            End Get
        End Property

        Friend Overrides Function Format(value As Object) As String
            If TypeOf value Is Date Then Return CDate(value).ToString(Pattern)
            Return MyBase.Format(value)
        End Function

        Friend Overrides Function Parse(text As String) As Object
            Dim d As Date
            If Date.TryParseExact(text, Pattern, Nothing, DateTimeStyles.None, d) OrElse Date.TryParse(text, d) Then Return d
            Return Nothing
        End Function
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType
        Public Property ThreeState As Boolean
        Public ReadOnly Property Picture As New CheckBoxPicture
        Public Property BackgroundImage As Picture
        Public Property Caption As String = ""

        Friend Overrides Function Format(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return ToBool(value).ToString()
        End Function

        Friend Overrides Function Parse(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Return ToBool(text)
        End Function

        ''' <summary>"1", "True", 1, True -> True.</summary>
        Friend Shared Function ToBool(value As Object) As Boolean
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim s = Convert.ToString(value).Trim()
            Dim d As Double
            If Double.TryParse(s, d) Then Return d <> 0
            Return s.Equals("True", StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    ''' <summary>Pictures for each check state (Nothing draws the plain box).</summary>
    Public Class CheckBoxPicture
        Public Property [True] As Image
        Public Property [False] As Image
        Public Property Indeterminate As Image
    End Class

    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = New String() {}
        Public Property ItemData As String()
        Public Property Editable As Boolean
        Public Property EditorValue As EditorValue
        Public Property ButtonAlign As ButtonAlign = ButtonAlign.Right
        Public Property AllowEditorVerticalAlign As Boolean
        Public Property ListWidth As Integer
        Public Property MaxDrop As Integer = 8

        Friend Overrides Function Format(value As Object) As String
            Dim i As Integer
            Select Case EditorValue
                Case EditorValue.Index
                    If value IsNot Nothing AndAlso Integer.TryParse(Convert.ToString(value), i) AndAlso i >= 0 AndAlso i < Items.Length Then Return Items(i)
                Case EditorValue.ItemData
                    If ItemData IsNot Nothing Then
                        i = Array.IndexOf(ItemData, Convert.ToString(value))
                        If i >= 0 AndAlso i < Items.Length Then Return Items(i)
                    End If
            End Select
            Return MyBase.Format(value)
        End Function

        Friend Overrides Function Parse(text As String) As Object
            Dim i = Array.IndexOf(Items, text)
            Select Case EditorValue
                Case EditorValue.Index : Return If(i >= 0, CObj(i), Nothing)
                Case EditorValue.ItemData : Return If(i >= 0 AndAlso ItemData IsNot Nothing AndAlso i < ItemData.Length, ItemData(i), text)
            End Select
            Return text
        End Function
    End Class

    Public Class ButtonCellType
        Inherits BaseCellType
        Public Property Text As String = ""
        Public Property ButtonColor As Color = SystemColors.Control
        Public Property ButtonColor2 As Color
        Public Property UseVisualStyleBackColor As Boolean = True

        Friend Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class ImageCellType
        Inherits BaseCellType
        Public Property Style As RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer

        Friend Overrides Function Format(value As Object) As String
            Return If(TypeOf value Is Image, "", MyBase.Format(value))
        End Function

        Friend Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class EmptyCellType
        Inherits BaseCellType

        Friend Overrides Function Format(value As Object) As String
            Return ""
        End Function

        Friend Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The mask is only kept: the inherited Format and Parse pass text through without applying
    ''' Mask or MaskChar, unlike Spread, whose mask cell accepts only input that fits the mask.
    ''' </summary>
    Public Class MaskCellType
        Inherits BaseCellType
        Public Property Mask As String = ""
        Public Property MaskChar As Char = "_"c
    End Class

    Public Class FilterBarCellType
        Inherits BaseCellType
        Public Property FormatString As String = ""
    End Class

    ''' <summary>Header drawing settings (values kept only).</summary>
    Public Class HeaderRendererBase
        Public Property Name As String = ""
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property ForeColor As Color
        Public Property DarkColor As Color
        Public Property LightColor As Color
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property TextRotationAngle As Double
        Public Property RightToLeft As Windows.Forms.RightToLeft
        Public Property PictureZoomEffect As Boolean
        Public Property ZoomFactor As Single = 1
    End Class

    Public Class EnhancedRowHeaderRenderer
        Inherits HeaderRendererBase
    End Class
    Public Class FlatRowHeaderRenderer
        Inherits HeaderRendererBase
    End Class
    Public Class FlatColumnHeaderRenderer
        Inherits HeaderRendererBase
    End Class
    Public Class FlatCornerHeaderRenderer
        Inherits HeaderRendererBase
    End Class
    Public Class FlatFilterBarHeaderRenderer
        Inherits HeaderRendererBase
    End Class
    Public Class FlatColumnFooterRenderer
        Inherits HeaderRendererBase
    End Class
    Public Class FlatCornerFooterRenderer
        Inherits HeaderRendererBase
    End Class

End Namespace
