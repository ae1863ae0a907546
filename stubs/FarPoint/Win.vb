' Stand-in for FarPoint Spread (not available here): FarPoint.Win drawing values (borders, pictures, alignment).
Imports System.Drawing

Namespace FarPoint.Win

    Public Enum VisualStyles
        Auto
        Automatic
        Inherit
        [On]
        Off
        VisualStyleElement
    End Enum

    Public Enum RenderStyle
        Normal
        Stretch
        StretchAndScale
        Tile
    End Enum

    Public Enum HorizontalAlignment
        NotSet
        Left
        Center
        Right
    End Enum

    Public Enum VerticalAlignment
        NotSet
        Top
        Center
        Bottom
    End Enum

    Public Enum ButtonAlign
        Left
        Right
    End Enum

    Public Enum ComplexBorderSideStyle
        None = 0
        ThinLine = 1
        Medium = 2
        Thin = 3
        Solid = 4
        SolidExtraThick = 5
        DoubleLine = 6
        ThinLineExtraWide = 7
        Empty = 8
    End Enum

    ''' <summary>One border side: style, colour, width.</summary>
    Public Class ComplexBorderSide
        Public Property Style As ComplexBorderSideStyle
        Public Property Color As Color = Color.Black
        Public Property Width As Integer = 1
        Public Property DashStyle As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid

        Public Sub New(style As ComplexBorderSideStyle)
            Me.Style = style
            Width = If(style = ComplexBorderSideStyle.Medium, 2, If(style = ComplexBorderSideStyle.SolidExtraThick, 3, 1))
        End Sub
        Public Sub New(style As ComplexBorderSideStyle, color As Color)
            Me.New(style)
            Me.Color = color
        End Sub
        Public Sub New(color As Color, width As Integer, dash As Drawing2D.DashStyle)
            Me.New(ComplexBorderSideStyle.Solid)
            Me.Color = color : Me.Width = width : DashStyle = dash
        End Sub
        Public Sub New(color As Color, width As Integer)
            Me.New(color, width, Drawing2D.DashStyle.Solid)
        End Sub
        Public Sub New(color As Color)
            Me.New(color, 1, Drawing2D.DashStyle.Solid)
        End Sub

        Friend ReadOnly Property Visible As Boolean
            Get
                Return Style <> ComplexBorderSideStyle.None AndAlso Style <> ComplexBorderSideStyle.Empty
            End Get
        End Property
    End Class

    ''' <summary>Cell border (four sides).</summary>
    Public Class ComplexBorder
        Public Property Left As ComplexBorderSide
        Public Property Top As ComplexBorderSide
        Public Property Right As ComplexBorderSide
        Public Property Bottom As ComplexBorderSide

        Public Sub New(side As ComplexBorderSide)
            Me.New(side, side, side, side)
        End Sub
        Public Sub New(left As ComplexBorderSide, top As ComplexBorderSide, right As ComplexBorderSide, bottom As ComplexBorderSide)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
        ''' <summary>Four sides and diagonals (diagonals kept only).</summary>
        Public Sub New(left As ComplexBorderSide, top As ComplexBorderSide, right As ComplexBorderSide, bottom As ComplexBorderSide, diagonal As ComplexBorderSide, diagonalUp As Boolean, diagonalDown As Boolean)
            Me.New(left, top, right, bottom)
            Me.Diagonal = diagonal : Me.DiagonalUp = diagonalUp : Me.DiagonalDown = diagonalDown
        End Sub

        Public Property Diagonal As ComplexBorderSide
        Public Property DiagonalUp As Boolean
        Public Property DiagonalDown As Boolean
    End Class

    ''' <summary>Background / check picture.</summary>
    Public Class Picture
        Public Property Image As Image
        Public Property Style As RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer
        Public Property AlignHorz As HorizontalAlignment
        Public Property AlignVert As VerticalAlignment

        Public Sub New()
        End Sub
        Public Sub New(image As Image, style As RenderStyle, transparencyColor As Color, tolerance As Integer, alignHorz As HorizontalAlignment, alignVert As VerticalAlignment)
            Me.Image = image : Me.Style = style : Me.TransparencyColor = transparencyColor
            TransparencyTolerance = tolerance : AlignHorz = alignHorz : AlignVert = alignVert
        End Sub
    End Class

End Namespace
