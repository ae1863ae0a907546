' Stand-in for FarPoint Spread (not available here): styles (cell, row, column, named) and how a cell's look is resolved.
Imports System.Drawing
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' Appearance values shared by cell, row, column and default styles. An empty value (Color.Empty, Nothing, General)
    ''' is "not set" and is inherited in the order cell -> row -> column -> default style.
    ''' </summary>
    Public Class StyleInfo
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property CellType As BaseCellType
        Public Property Border As Object
        Public Property Renderer As Object
        Public Property NoteIndicatorColor As Color
        Public Property VisualStyles As VisualStyles
        ''' <summary>Name of the NamedStyle inherited from (StyleName on rows, columns and cells).</summary>
        Public Property Parent As String
        Public Property TabStop As Boolean = True
        Public Property TextIndent As Integer
        Friend lockedValue As Boolean?

        Public Property Locked As Boolean
            Get
                Return lockedValue.GetValueOrDefault()
            End Get
            Set(value As Boolean)
                lockedValue = value
            End Set
        End Property

        ''' <summary>Fills the values not yet set from s (and the styles named by its Parent).</summary>
        Friend Sub Take(s As StyleInfo, named As NamedStyleCollection)
            Dim depth = 0
            Do While s IsNot Nothing AndAlso depth < 8
                If BackColor.IsEmpty Then BackColor = s.BackColor
                If ForeColor.IsEmpty Then ForeColor = s.ForeColor
                If Font Is Nothing Then Font = s.Font
                If HorizontalAlignment = CellHorizontalAlignment.General Then HorizontalAlignment = s.HorizontalAlignment
                If VerticalAlignment = CellVerticalAlignment.General Then VerticalAlignment = s.VerticalAlignment
                If CellType Is Nothing Then CellType = s.CellType
                If Border Is Nothing Then Border = s.Border
                If Not lockedValue.HasValue Then lockedValue = s.lockedValue
                s = If(named Is Nothing OrElse String.IsNullOrEmpty(s.Parent), Nothing, named(s.Parent))
                depth += 1
            Loop
        End Sub

        Friend Sub CopyStyleTo(t As StyleInfo)
            t.BackColor = BackColor : t.ForeColor = ForeColor : t.Font = Font
            t.HorizontalAlignment = HorizontalAlignment : t.VerticalAlignment = VerticalAlignment
            t.CellType = CellType : t.Border = Border : t.Renderer = Renderer : t.Parent = Parent
            t.lockedValue = lockedValue : t.NoteIndicatorColor = NoteIndicatorColor
        End Sub
    End Class

    ''' <summary>A named style (registered in FpSpread.NamedStyles, referred to by StyleName/Parent).</summary>
    Public Class NamedStyle
        Inherits StyleInfo
        Public Property Name As String

        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, parent As String)
            Me.Name = name : Me.Parent = parent
        End Sub
    End Class

    Public Class NamedStyleCollection
        Inherits List(Of NamedStyle)

        Public Overloads Sub AddRange(styles As NamedStyle())
            For Each s In styles
                RemoveAll(Function(x) x.Name = s.Name)
                Add(s)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As NamedStyle
            Get
                Return Find(Function(x) x.Name = name)
            End Get
        End Property
    End Class

End Namespace
