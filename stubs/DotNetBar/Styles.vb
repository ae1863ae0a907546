' Stand-in for DevComponents DotNetBar (not available here): the style objects and enums the designers set.
' Most of these only keep their values; PanelEx and the tab strips paint with the few colours they name.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        [Default]
        Office2000
        OfficeXP
        Office2003
        VS2005
        Office2007
        Office2010
        Windows7
        StyleManagerControlled
        OfficeMobile2014
    End Enum

    Public Enum eColorSchemePart
        None
        BarBackground
        BarBackground2
        BarCaptionBackground
        BarDockedBorder
        BarText
        ItemBackground
        ItemBorder
        ItemPressedBackground
        ItemPressedBackground2
        ItemSeparator
        ItemText
        PanelBackground
        PanelBackground2
        PanelBorder
        PanelText
    End Enum

    Public Enum eButtonColor
        Office2007WithBackground
        Orange
        OrangeWithBackground
        BlueWithBackground
        BlueOrb
        Magenta
        Flat
    End Enum

    Public Enum eCornerType
        Square
        Rounded
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum

    Public Enum eButtonStyle
        [Default]
        ImageAndText
    End Enum

    Public Enum eCheckBoxStyle
        CheckBox
        RadioButton
    End Enum

    Public Enum eShortcut
        None
        AltDown
        AltDownArrow
    End Enum

    Public Enum eDockSide
        None
        Document
    End Enum

    Public Enum eWatermarkBehavior
        HideOnFocus
        HideNonEmpty
    End Enum

    Public Enum eHorizontalItemsAlignment
        Left
        Center
        Right
    End Enum

    Public Enum eSymbolSet
        Awesome
        Material
    End Enum

    Public Enum eSuperTabStyle
        Office2007
        Office2010BackstageBlue
        Flat
    End Enum

    Public Enum eSuperTabLayoutType
        SingleLine
        MultiLine
    End Enum

    Public Enum eSplitterStyle
        Office2007
    End Enum

    Public Enum eCircularProgressType
        Line
        Dot
        Donut
    End Enum

    ''' <summary>Scheme colours for the parts the designers name (a plain light-blue scheme).</summary>
    Friend Module ColorScheme
        ''' <summary>
        ''' An explicit colour always wins. Otherwise every scheme part resolves to one fixed
        ''' light-blue palette, whatever style the control uses. This is unlike DotNetBar, which
        ''' takes scheme-part colours from the colour scheme of the active style. A part not listed
        ''' here, including None, gives Color.Empty.
        ''' </summary>
        Friend Function Resolve(c As Color, part As eColorSchemePart) As Color
            If Not c.IsEmpty Then Return c
            Select Case part
                Case eColorSchemePart.PanelBackground, eColorSchemePart.BarBackground, eColorSchemePart.ItemBackground
                    Return Color.FromArgb(221, 231, 238)
                Case eColorSchemePart.PanelBackground2, eColorSchemePart.BarBackground2, eColorSchemePart.BarCaptionBackground, eColorSchemePart.ItemPressedBackground, eColorSchemePart.ItemPressedBackground2
                    Return Color.FromArgb(199, 213, 226)
                Case eColorSchemePart.PanelBorder, eColorSchemePart.BarDockedBorder, eColorSchemePart.ItemBorder, eColorSchemePart.ItemSeparator
                    Return Color.FromArgb(126, 150, 174)
                Case eColorSchemePart.PanelText, eColorSchemePart.BarText, eColorSchemePart.ItemText
                    Return Color.FromArgb(21, 66, 139)
            End Select
            Return Color.Empty
        End Function
    End Module

    ''' <summary>A colour given either directly or by scheme part.</summary>
    Public Class ColorEx
        Public Property Color As Color = Color.Empty
        Public Property ColorSchemePart As eColorSchemePart = eColorSchemePart.None
        Friend ReadOnly Property Value As Color
            Get
                Return ColorScheme.Resolve(Color, ColorSchemePart)
            End Get
        End Property
    End Class

    ''' <summary>PanelEx.Style.</summary>
    Public Class ItemStyle
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public ReadOnly Property BackColor1 As New ColorEx
        Public ReadOnly Property BackColor2 As New ColorEx
        Public ReadOnly Property BorderColor As New ColorEx
        Public ReadOnly Property ForeColor As New ColorEx
        Public Property Border As eBorderType
        Public Property Font As Font
        Public Property GradientAngle As Integer
        Public Property MarginLeft As Integer
        Public Property MarginRight As Integer
        Public Property MarginTop As Integer
        Public Property MarginBottom As Integer
    End Class

    ''' <summary>BackgroundStyle / Border / Style of the element controls (kept values).</summary>
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
        Public Property CornerDiameter As Integer
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorGradientAngle As Integer
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderColor2 As Color = Color.Empty
        Public Property BorderColorSchemePart As eColorSchemePart
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTopWidth As Integer
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopColorSchemePart As eColorSchemePart
        Public Property BorderBottomColorSchemePart As eColorSchemePart
        Public Property TextColorSchemePart As eColorSchemePart
        Public Property TextLineAlignment As eStyleTextAlignment
        Public Property WordWrap As Boolean
    End Class

    ''' <summary>Rounded shape of a ButtonX (kept value).</summary>
    Public Class RoundRectangleShapeDescriptor
        Private ReadOnly m_CornerSize As Integer
        Public Sub New()
            Me.New(2)
        End Sub
        Public Sub New(cornerSize As Integer)
            m_CornerSize = cornerSize
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Rendering

    ''' <summary>Tab background colours; the tab strip paints with the first colour.</summary>
    Public Class SuperTabLinearGradientColorTable
        Friend ReadOnly Colors As Color()
        Public Sub New()
            Colors = New Color() {}
        End Sub
        Public Sub New(color As Color)
            Colors = New Color() {color}
        End Sub
        Public Sub New(color1 As Color, color2 As Color)
            Colors = New Color() {color1, color2}
        End Sub
    End Class

End Namespace
