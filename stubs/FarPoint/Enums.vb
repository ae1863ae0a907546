' Stand-in for FarPoint Spread (not available here): the enumerations and plain setting values the files name.
Imports System.Drawing
Imports System.Windows.Forms

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
        Distributed
        Justify
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
        Distributed
        Justify
        [Default] = General
    End Enum

    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
        MultiSelect
        ExtendedSelect
    End Enum

    Public Enum SpreadActions
        None
        MoveToNextRow
        MoveToPreviousRow
        MoveToNextColumn
        MoveToPreviousColumn
        MoveToNextColumnWrap
        MoveToPreviousColumnWrap
        MoveToNextColumnVisual
        MoveToPreviousColumnVisual
        MoveToFirstColumn
        MoveToLastColumn
        MoveToFirstCell
        MoveToLastCell
        MoveToNextPageOfRows
        MoveToPreviousPageOfRows
        MoveToNextPageOfColumns
        MoveToPreviousPageOfColumns
        ExtendToNextRow
        ExtendToPreviousRow
        ExtendToNextColumnVisual
        ExtendToPreviousColumnVisual
        ExtendToFirstColumn
        ExtendToLastColumn
        ExtendToFirstCell
        ExtendToLastCell
        ExtendToNextPageOfRows
        ExtendToPreviousPageOfRows
        ExtendToNextPageOfColumns
        ExtendToPreviousPageOfColumns
        ScrollToNextRow
        ScrollToPreviousRow
        ScrollToNextColumnVisual
        ScrollToPreviousColumnVisual
        ScrollToFirstColumn
        ScrollToLastColumn
        ScrollToFirstCell
        ScrollToLastCell
        ScrollToNextPageOfRows
        ScrollToPreviousPageOfRows
        ScrollToNextPageOfColumns
        ScrollToPreviousPageOfColumns
        StartEditing
        StartEditingFormula
        StopEditing
        CancelEditing
        ClearCell
        ComboShowList
        ShowSubEditor
        DateTimeNow
        ClipboardCopy
        ClipboardCopyAsString
        ClipboardCut
        ClipboardPasteAll
        Undo
        Redo
        SelectRow
        SelectColumn
        SelectSheet
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum TabStripPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum TabStripButtonPolicy
        AsNeeded
        Always
        Never
        AlwaysShow
        HideAll
        ShowNeeded
        ShowScrollButtons
    End Enum

    Public Enum TextTipPolicy
        Off
        Fixed
        FixedFocusOnly
        Floating
        FloatingFocusOnly
        FloatingOnOverflow
    End Enum

    Public Enum ScrollTipPolicy
        Off
        Vertical
        Horizontal
        Both
    End Enum

    Public Enum ScrollBarTrackPolicy
        Off
        Vertical
        Horizontal
        Both
    End Enum

    Public Enum SplitBoxPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum PrintOrientation
        Auto
        Portrait
        Landscape
    End Enum

    Public Enum PrintType
        All
        CellRange
        CurrentPage
        PageRange
    End Enum

    Public Enum PrintHeader
        Inherit
        Show
        Hide
    End Enum

    Public Enum Centering
        None
        Horizontal
        Vertical
        Both
    End Enum

    Public Enum GridLines
        None
        Horizontal
        Vertical
        Both
    End Enum

    Public Enum GridLineType
        None
        Flat
        Raised
        Lowered
    End Enum

    Public Enum InputMapMode
        WhenFocused
        WhenAncestorOfFocused
    End Enum

    <Flags>
    Public Enum ButtonDrawModes
        Always = 0
        CurrentCell = 1
        CurrentColumn = 2
        CurrentRow = 4
    End Enum

    <Flags>
    Public Enum SelectionStyles
        None = 0
        SelectionColors = 1
        SelectionRenderer = 2
        Both = 3
    End Enum

    Public Enum ResetOption
        None
        Current
        All
    End Enum

    <Flags>
    Public Enum NonEmptyItemFlag
        Data = 1
        Style = 2
        Tag = 4
        Sparkline = 8
    End Enum

    ''' <summary>Grid line (values kept; the colour is used in drawing).</summary>
    Public Class GridLine
        Public Property Type As GridLineType
        Public Property Color As Color = Color.LightGray
        Public Property HighlightColor As Color
        Public Property ShadowColor As Color
        Public Property Width As Integer = 1

        Public Sub New(type As GridLineType)
            Me.Type = type
        End Sub
        Public Sub New(type As GridLineType, color As Color)
            Me.New(type)
            Me.Color = color
        End Sub
        Public Sub New(type As GridLineType, color As Color, highlight As Color, shadow As Color, width As Integer)
            Me.New(type, color)
            HighlightColor = highlight : ShadowColor = shadow : Me.Width = width
        End Sub
    End Class

    ''' <summary>Key combination (an InputMap key).</summary>
    Public Class Keystroke
        Public ReadOnly Property KeyCode As Keys
        Public ReadOnly Property Modifiers As Keys

        Public Sub New(keyCode As Keys, modifiers As Keys)
            Me.KeyCode = keyCode : Me.Modifiers = modifiers
        End Sub
        Public Sub New(keyChar As Char)
            Me.New(CType(AscW(Char.ToUpper(keyChar)), Keys), Keys.None)
        End Sub

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim k = TryCast(obj, Keystroke)
            Return k IsNot Nothing AndAlso k.KeyCode = KeyCode AndAlso k.Modifiers = Modifiers
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return KeyCode Or Modifiers
        End Function
    End Class

    ''' <summary>Key -> action table; falls back to the Parent table.</summary>
    Public Class InputMap
        Private ReadOnly map As New Dictionary(Of Keystroke, Object)
        Private parentMap As InputMap

        Public Property Parent As InputMap
            Get
                If parentMap Is Nothing Then parentMap = New InputMap
                Return parentMap
            End Get
            Set(value As InputMap)
                parentMap = value
            End Set
        End Property

        Public Sub Put(key As Keystroke, action As Object)
            map(key) = action
        End Sub

        Public Function [Get](key As Keystroke) As Object
            Dim a As Object = Nothing
            If map.TryGetValue(key, a) Then Return a
            If parentMap IsNot Nothing Then Return parentMap.Get(key)
            Return Nothing
        End Function
    End Class

    ''' <summary>Scroll bar buttons (values kept only).</summary>
    Public Class FpScrollBarButtonCollection
        Public ReadOnly Property Names As String
        Public Sub New(names As String)
            Me.Names = names
        End Sub
    End Class

    ''' <summary>Scroll bar settings of FpSpread (values kept only).</summary>
    Public Class ScrollBarSettings
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String = ""
        Public Property Renderer As Object
        Public Property TabIndex As Integer
    End Class

    Public Class SheetTab
        Public Property Font As Font
    End Class

    ''' <summary>Sheet tab settings.</summary>
    Public Class TabStrip
        Public Property ButtonPolicy As TabStripButtonPolicy
        Public ReadOnly Property DefaultSheetTab As New SheetTab
    End Class

    Public Class TipAppearance
        Public Property BackColor As Color = SystemColors.Info
        Public Property ForeColor As Color = SystemColors.InfoText
        Public Property Font As Font
    End Class

    ' Renderers and skins: appearance only (values kept).
    Public Class EnhancedScrollBarRenderer
    End Class

    Public Class FlatScrollBarRenderer
        Public Property ArrowColor As Color
        Public Property BackColor As Color
        Public Property BorderActiveColor As Color
        Public Property TrackBarBackColor As Color
    End Class

    Public Class EnhancedFocusIndicatorRenderer
    End Class

    Public Class EnhancedColumnHeaderRenderer
    End Class

    ''' <summary>A sheet skin (name and a few colours).</summary>
    Public Class SheetSkin
        Public ReadOnly Property Name As String
        Public ReadOnly Property HeaderBackColor As Color
        Public ReadOnly Property GridLineColor As Color

        ''' <summary>
        ''' Only the name is kept, plus the first and fourth arguments when they are Color values;
        ''' every other argument is ignored. The library's SheetSkin takes all of its constructor
        ''' arguments as appearance settings and applies them to the sheet.
        ''' </summary>
        Public Sub New(name As String, ParamArray rest As Object())
            Me.Name = name
            If rest.Length > 0 AndAlso TypeOf rest(0) Is Color Then HeaderBackColor = rest(0)
            If rest.Length > 3 AndAlso TypeOf rest(3) Is Color Then GridLineColor = rest(3)
        End Sub
    End Class

    Public NotInheritable Class DefaultSkins
        Public Shared ReadOnly [Default] As New SheetSkin("Default", SystemColors.Control)
        Public Shared ReadOnly Classic As New SheetSkin("Classic", SystemColors.Control)
    End Class

    Public Class SpreadSkin
        Public ReadOnly Property Name As String
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    ''' <summary>
    ''' Only None is defined here, while the library's TextFileFlags enumeration has further flags
    ''' for text import and export, so code that passes any other flag cannot compile against this
    ''' stub.
    ''' </summary>
    Public Enum TextFileFlags
        None
    End Enum

    Public NotInheritable Class DefaultSpreadSkins
        Public Shared ReadOnly [Default] As New SpreadSkin("Default")
        Public Shared ReadOnly Office2007 As New SpreadSkin("Office2007")
        Public Shared ReadOnly Office2016White As New SpreadSkin("Office2016White")
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SelectionUnit
        Cell
        Row
        Column
    End Enum

    Public Enum SelectionPolicy
        [Single]
        Range
        MultiRange
    End Enum

    Public Enum SortIndicator
        None
        Ascending
        Descending
        Auto
    End Enum

    Public Enum IncludeHeaders
        None
        BothNumbered
        BothCustomOnly
        ColumnHeadersCustomOnly
        RowHeadersCustomOnly
    End Enum

    ''' <summary>A cell range (selection).</summary>
    Public Class CellRange
        Public ReadOnly Row As Integer
        Public ReadOnly Column As Integer
        Public ReadOnly RowCount As Integer
        Public ReadOnly ColumnCount As Integer

        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row : Me.Column = column : Me.RowCount = rowCount : Me.ColumnCount = columnCount
        End Sub

        Friend Function Contains(r As Integer, c As Integer) As Boolean
            Return (Row < 0 OrElse (r >= Row AndAlso r < Row + RowCount)) AndAlso
                   (Column < 0 OrElse (c >= Column AndAlso c < Column + ColumnCount))
        End Function
    End Class

End Namespace

Namespace FarPoint.Excel

    <Flags>
    Public Enum ExcelSaveFlags
        NoFlagsSet = 0
        SaveCustomRowHeaders = 1
        SaveCustomColumnHeaders = 2
        SaveBothCustomRowAndColumnHeaders = 3
        NoFormulas = 4
        DataOnly = 8
    End Enum

End Namespace
