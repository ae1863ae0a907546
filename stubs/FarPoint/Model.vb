' Stand-in for FarPoint Spread (not available here): the cell model (areas, rows, columns, cells).
Imports System.Drawing
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    ''' <summary>Value and appearance stored in one cell.</summary>
    Friend Class CellData
        Inherits StyleInfo
        Public Value As Object
        Public Tag As Object
        Public Note As String
        Public Formula As String = ""
        Public RowSpan As Integer = 1
        Public ColumnSpan As Integer = 1

        Friend Function Clone() As CellData
            Dim d = DirectCast(MemberwiseClone(), CellData)
            Return d
        End Function
    End Class

    ''' <summary>
    ''' Area that holds cells (data area = SheetView, column header, row header, column footer).
    ''' Cell values live in the row objects, so inserting or removing rows moves the cells with them.
    ''' </summary>
    Public MustInherit Class SheetArea
        Friend sv As SheetView
        Friend ownRows As New List(Of Row)
        Friend ownCols As New List(Of Column)
        Private ReadOnly cellsObj As Cells
        Private ReadOnly rowsObj As Rows
        Private ReadOnly colsObj As Columns

        Public Property DefaultStyle As New NamedStyle
        Private visibleValue As Boolean = True
        Public Property Visible As Boolean
            Get
                Return visibleValue
            End Get
            Set(value As Boolean)
                visibleValue = value
                If sv Is Me Then sv.Owner?.SheetsChanged()
            End Set
        End Property

        Protected Sub New()
            cellsObj = New Cells(Me)
            rowsObj = New Rows(Me)
            colsObj = New Columns(Me)
        End Sub

        ''' <summary>Rows of this area (the row header uses the sheet's rows).</summary>
        Friend Overridable ReadOnly Property RowList As List(Of Row)
            Get
                Return ownRows
            End Get
        End Property
        ''' <summary>Columns of this area (column header/footer use the sheet's columns).</summary>
        Friend Overridable ReadOnly Property ColList As List(Of Column)
            Get
                Return ownCols
            End Get
        End Property
        ''' <summary>Index of the cell list inside a row object (0 = sheet columns, 1 = row-header columns).</summary>
        Friend Overridable ReadOnly Property Slot As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return cellsObj
            End Get
        End Property
        Public ReadOnly Property Rows As Rows
            Get
                Return rowsObj
            End Get
        End Property
        Public ReadOnly Property Columns As Columns
            Get
                Return colsObj
            End Get
        End Property

        Public Overridable Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                Resize(RowList, value, Function() New Row(Me))
            End Set
        End Property

        Public Overridable Property ColumnCount As Integer
            Get
                Return ColList.Count
            End Get
            Set(value As Integer)
                Resize(ColList, value, Function() New Column(Me))
                TrimCells()
            End Set
        End Property

        Friend Shared Sub Resize(Of T)(list As List(Of T), n As Integer, make As Func(Of T))
            n = Math.Max(0, n)
            If list.Count > n Then list.RemoveRange(n, list.Count - n)
            Do While list.Count < n
                list.Add(make())
            Loop
        End Sub

        ''' <summary>Drops cells past the column count.</summary>
        Friend Sub TrimCells()
            For Each r In RowList
                Dim l = r.lists(Slot)
                If l IsNot Nothing AndAlso l.Count > ColList.Count Then l.RemoveRange(ColList.Count, l.Count - ColList.Count)
            Next
        End Sub

        Friend Function Data(r As Integer, c As Integer, create As Boolean) As CellData
            If r < 0 OrElse c < 0 OrElse r >= RowList.Count OrElse c >= ColList.Count Then Return Nothing
            Dim row = RowList(r)
            Dim l = row.lists(Slot)
            If l Is Nothing Then
                If Not create Then Return Nothing
                l = New List(Of CellData)
                row.lists(Slot) = l
            End If
            If c >= l.Count Then
                If Not create Then Return Nothing
                Do While l.Count <= c
                    l.Add(Nothing)
                Loop
            End If
            If l(c) Is Nothing AndAlso create Then l(c) = New CellData
            Return l(c)
        End Function

        Friend Sub ClearData(r As Integer, c As Integer)
            If r < 0 OrElse r >= RowList.Count Then Return
            Dim l = RowList(r).lists(Slot)
            If l IsNot Nothing AndAlso c < l.Count Then l(c) = Nothing
        End Sub

        ''' <summary>How a cell really looks: cell -> row -> column -> defaults.</summary>
        Friend Function Style(r As Integer, c As Integer) As StyleInfo
            Dim e As New StyleInfo
            Dim named = If(sv?.Owner Is Nothing, Nothing, sv.Owner.NamedStyles)
            e.Take(Data(r, c, False), named)
            If r >= 0 AndAlso r < RowList.Count AndAlso Not (TypeOf Me Is RowHeader) Then e.Take(RowList(r), named)
            If c >= 0 AndAlso c < ColList.Count AndAlso Not (TypeOf Me Is ColumnHeader OrElse TypeOf Me Is ColumnFooter) Then e.Take(ColList(c), named)
            e.Take(Rows.Default, named)
            e.Take(Columns.Default, named)
            e.Take(DefaultStyle, named)
            If named IsNot Nothing AndAlso Not String.IsNullOrEmpty(sv.DefaultStyleName) Then e.Take(named(sv.DefaultStyleName), named)
            If Me IsNot sv AndAlso sv IsNot Nothing AndAlso e.Font Is Nothing Then e.Font = sv.DefaultStyle.Font
            Return e
        End Function

        Friend Function GetText(r As Integer, c As Integer) As String
            Dim d = Data(r, c, False)
            Dim ct = Style(r, c).CellType
            Dim v = d?.Value
            If ct Is Nothing Then
                If v Is Nothing OrElse IsDBNull(v) Then Return ""
                Return Convert.ToString(v)
            End If
            Return ct.Format(v)
        End Function

        Friend Function Normalize(r As Integer, c As Integer, value As Object) As Object
            If TypeOf Style(r, c).CellType Is CheckBoxCellType AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not TypeOf value Is Boolean Then
                Return CheckBoxCellType.ToBool(value)
            End If
            Return value
        End Function

        Friend Sub SetText(r As Integer, c As Integer, text As String)
            Dim ct = Style(r, c).CellType
            Dim d = Data(r, c, True)
            If d IsNot Nothing Then d.Value = If(ct Is Nothing, text, ct.Parse(text))
        End Sub

        ''' <summary>Column header auto text (A, B, ... or 1, 2, ...).</summary>
        Friend Function AutoLabel(index As Integer, isColumn As Boolean) As String
            If Not isColumn OrElse (sv IsNot Nothing AndAlso sv.ReferenceStyle = Model.ReferenceStyle.R1C1) Then Return CStr(index + 1)
            Dim s = ""
            Dim n = index + 1
            Do While n > 0
                Dim m = (n - 1) Mod 26
                s = ChrW(65 + m) & s
                n = (n - 1) \ 26
            Loop
            Return s
        End Function
    End Class

    ''' <summary>Column header (may have several rows; columns shared with the sheet).</summary>
    Public Class ColumnHeader
        Inherits SheetArea

        Friend Sub New(sheet As SheetView)
            sv = sheet
            RowCount = 1
        End Sub

        Friend Overrides ReadOnly Property ColList As List(Of Column)
            Get
                Return sv.ownCols
            End Get
        End Property

        Public Property AutoText As HeaderAutoText = HeaderAutoText.Letters
    End Class

    ''' <summary>Column footer (Visible False by default).</summary>
    Public Class ColumnFooter
        Inherits SheetArea

        Friend Sub New(sheet As SheetView)
            sv = sheet
            Visible = False
            RowCount = 1
        End Sub

        Friend Overrides ReadOnly Property ColList As List(Of Column)
            Get
                Return sv.ownCols
            End Get
        End Property
    End Class

    ''' <summary>Row header (rows shared with the sheet).</summary>
    Public Class RowHeader
        Inherits SheetArea

        Friend Sub New(sheet As SheetView)
            sv = sheet
            ColumnCount = 1
            Columns.Default.Width = 35
        End Sub

        Friend Overrides ReadOnly Property RowList As List(Of Row)
            Get
                Return sv.ownRows
            End Get
        End Property
        Friend Overrides ReadOnly Property Slot As Integer
            Get
                Return 1
            End Get
        End Property

        Public Property AutoText As HeaderAutoText = HeaderAutoText.Numbers
    End Class

    Public Enum HeaderAutoText
        Blank
        Numbers
        Letters
    End Enum

    ''' <summary>Filter bar (appearance values kept only).</summary>
    Public Class FilterBar
        Public Property DefaultStyle As New NamedStyle
        Public Property Visible As Boolean
    End Class

    ''' <summary>One row. Cell values live here (lists(0) data/header, lists(1) row header).</summary>
    Public Class Row
        Inherits StyleInfo
        Friend ReadOnly area As SheetArea
        Friend ReadOnly lists(1) As List(Of CellData)
        Private heightValue As Single = -1

        Public Property Tag As Object
        Private visibleValue As Boolean = True

        Public Overridable Property Visible As Boolean
            Get
                Return visibleValue
            End Get
            Set(value As Boolean)
                visibleValue = value
                area?.sv?.Owner?.LayoutChanged()
            End Set
        End Property
        Public Property Resizable As Boolean = True

        Friend Sub New(area As SheetArea)
            Me.area = area
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return area.RowList.IndexOf(Me)
            End Get
        End Property
        ''' <summary>Last row of the range (Index for one row).</summary>
        Public ReadOnly Property Index2 As Integer
            Get
                Return Index
            End Get
        End Property

        Public Property Height As Single
            Get
                If heightValue >= 0 Then Return heightValue
                If area IsNot Nothing AndAlso area.Rows.Default IsNot Me Then Return area.Rows.Default.Height
                Return 20
            End Get
            Set(value As Single)
                heightValue = value
                area?.sv?.Owner?.LayoutChanged()
            End Set
        End Property

        Public Property StyleName As String
            Get
                Return Parent
            End Get
            Set(value As String)
                Parent = value
            End Set
        End Property

        ''' <summary>Row header text.</summary>
        Public Property Label As String
            Get
                Dim i = Index
                Dim rh = area.sv.RowHeader
                Dim t = rh.GetText(i, rh.ColumnCount - 1)
                Return If(t = "", area.AutoLabel(i, False), t)
            End Get
            Set(value As String)
                Dim rh = area.sv.RowHeader
                If rh.ColumnCount > 0 Then rh.Data(Index, rh.ColumnCount - 1, True).Value = value
            End Set
        End Property

        ''' <summary>Removes this row.</summary>
        Public Sub Remove()
            area.sv.RemoveRowsFrom(area, Index, 1)
        End Sub

        ''' <summary>Inserts a new row before this one.</summary>
        Public Sub Add()
            area.sv.AddRowsTo(area, Index, 1)
        End Sub

        Public Function GetPreferredHeight() As Single
            Return area.sv.GetPreferredRowHeight(Index)
        End Function

        Friend Function CloneFor(a As SheetArea) As Row
            Dim r As New Row(a) With {.Tag = Tag, .visibleValue = visibleValue, .Resizable = Resizable, .heightValue = heightValue}
            CopyStyleTo(r)
            For k = 0 To 1
                If lists(k) IsNot Nothing Then r.lists(k) = lists(k).ConvertAll(Function(d) If(d Is Nothing, Nothing, d.Clone()))
            Next
            Return r
        End Function
    End Class

    ''' <summary>One column.</summary>
    Public Class Column
        Inherits StyleInfo
        Friend ReadOnly area As SheetArea
        Private widthValue As Single = -1

        Public Property Tag As Object
        Private visibleValue As Boolean = True

        Public Overridable Property Visible As Boolean
            Get
                Return visibleValue
            End Get
            Set(value As Boolean)
                visibleValue = value
                area?.sv?.Owner?.LayoutChanged()
            End Set
        End Property
        Public Property Resizable As Boolean = True
        Public Property DataField As String = ""
        Public Property SortIndicator As Model.SortIndicator
        Public Property AllowAutoSort As Boolean

        Friend Sub New(area As SheetArea)
            Me.area = area
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return area.ColList.IndexOf(Me)
            End Get
        End Property

        Public Overridable Property Width As Single
            Get
                If widthValue >= 0 Then Return widthValue
                If area IsNot Nothing AndAlso area.Columns.Default IsNot Me Then Return area.Columns.Default.Width
                Return 60
            End Get
            Set(value As Single)
                widthValue = value
                area?.sv?.Owner?.LayoutChanged()
            End Set
        End Property

        Public Property StyleName As String
            Get
                Return Parent
            End Get
            Set(value As String)
                Parent = value
            End Set
        End Property

        ''' <summary>Column header text (last header row); auto text when empty.</summary>
        Public Property Label As String
            Get
                Dim i = Index
                If i < 0 Then Return ""
                If TypeOf area Is RowHeader Then Return ""
                ' Text of the last header row, else of a row above (multi-row headers).
                Dim ch = area.sv.ColumnHeader
                For hr = ch.RowCount - 1 To 0 Step -1
                    Dim t = ch.GetText(hr, i)
                    If t <> "" Then Return t
                Next
                Return area.AutoLabel(i, True)
            End Get
            Set(value As String)
                Dim i = Index
                If i < 0 OrElse TypeOf area Is RowHeader Then Return
                Dim ch = area.sv.ColumnHeader
                If ch.RowCount > 0 Then ch.Data(ch.RowCount - 1, i, True).Value = value
            End Set
        End Property

        Public Function GetPreferredWidth() As Single
            Return area.sv.GetPreferredColumnWidth(Index)
        End Function

        Friend Function CloneFor(a As SheetArea) As Column
            Dim c As New Column(a) With {.Tag = Tag, .visibleValue = visibleValue, .Resizable = Resizable, .DataField = DataField, .widthValue = widthValue}
            CopyStyleTo(c)
            Return c
        End Function
    End Class

    ''' <summary>Rows(a, b): several rows at once.</summary>
    Friend Class RowRange
        Inherits Row
        Private ReadOnly items As List(Of Row)
        Friend Sub New(area As SheetArea, items As List(Of Row))
            MyBase.New(area)
            Me.items = items
        End Sub
        Public Overrides Property Visible As Boolean
            Get
                Return items.Count = 0 OrElse items(0).Visible
            End Get
            Set(value As Boolean)
                items.ForEach(Sub(r) r.Visible = value)
                area.sv.Owner?.LayoutChanged()
            End Set
        End Property
    End Class

    ''' <summary>Columns(a, b): several columns at once.</summary>
    Friend Class ColumnRange
        Inherits Column
        Private ReadOnly items As List(Of Column)
        Friend Sub New(area As SheetArea, items As List(Of Column))
            MyBase.New(area)
            Me.items = items
        End Sub
        Public Overrides Property Visible As Boolean
            Get
                Return items.Count = 0 OrElse items(0).Visible
            End Get
            Set(value As Boolean)
                items.ForEach(Sub(c) c.Visible = value)
                area.sv.Owner?.LayoutChanged()
            End Set
        End Property
        Public Overrides Property Width As Single
            Get
                Return If(items.Count = 0, 0, items(0).Width)
            End Get
            Set(value As Single)
                items.ForEach(Sub(c) c.Width = value)
                area.sv.Owner?.LayoutChanged()
            End Set
        End Property
    End Class

    Public Class Rows
        Private ReadOnly a As SheetArea
        Public ReadOnly Property [Default] As Row

        Friend Sub New(area As SheetArea)
            a = area
            [Default] = New Row(area)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return a.RowList(index)
            End Get
        End Property
        ''' <summary>Rows row to row2 (setting Visible sets all).</summary>
        Default Public ReadOnly Property Item(row As Integer, row2 As Integer) As Row
            Get
                Return New RowRange(a, a.RowList.GetRange(row, row2 - row + 1))
            End Get
        End Property

        ''' <summary>Finds by row header text (Label); Nothing when absent.</summary>
        Default Public ReadOnly Property Item(label As String) As Row
            Get
                Return a.RowList.FirstOrDefault(Function(r) r.Label = label)
            End Get
        End Property

        ''' <summary>-1 is every row (the default row).</summary>
        Public Function [Get](index As Integer) As Row
            If index = -1 Then Return [Default]
            Return a.RowList(index)
        End Function

        Public Property Count As Integer
            Get
                Return a.RowList.Count
            End Get
            Set(value As Integer)
                a.RowCount = value
            End Set
        End Property

        Public Sub Add(row As Integer, count As Integer)
            a.sv.AddRowsTo(a, row, count)
        End Sub
        Public Sub Remove(row As Integer, count As Integer)
            a.sv.RemoveRowsFrom(a, row, count)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Row)
            Return a.RowList.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Columns
        Private ReadOnly a As SheetArea
        Public ReadOnly Property [Default] As Column

        Friend Sub New(area As SheetArea)
            a = area
            [Default] = New Column(area)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return a.ColList(index)
            End Get
        End Property
        ''' <summary>Finds by header text (Label), else by the column's Tag (multi-row headers); Nothing when neither.</summary>
        Default Public ReadOnly Property Item(label As String) As Column
            Get
                For Each c In a.ColList
                    If c.Label = label Then Return c
                Next
                Return a.ColList.FirstOrDefault(Function(c) TypeOf c.Tag Is String AndAlso CStr(c.Tag) = label)
            End Get
        End Property

        ''' <summary>Columns column to column2 (setting Visible or Width sets all).</summary>
        Default Public ReadOnly Property Item(column As Integer, column2 As Integer) As Column
            Get
                Return New ColumnRange(a, a.ColList.GetRange(column, column2 - column + 1))
            End Get
        End Property

        ''' <summary>-1 is every column (the default column).</summary>
        Public Function [Get](index As Integer) As Column
            If index = -1 Then Return [Default]
            Return a.ColList(index)
        End Function

        Public Property Count As Integer
            Get
                Return a.ColList.Count
            End Get
            Set(value As Integer)
                a.ColumnCount = value
            End Set
        End Property

        Public Sub Add(column As Integer, count As Integer)
            a.sv.AddColumns(column, count)
        End Sub
        Public Sub Remove(column As Integer, count As Integer)
            a.sv.RemoveColumns(column, count)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Column)
            Return a.ColList.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Cells
        Private ReadOnly a As SheetArea

        Friend Sub New(area As SheetArea)
            a = area
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(a, row, column, row, column)
            End Get
        End Property
        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(a, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return New Cell(a, row, column, row, column)
        End Function
    End Class

    ''' <summary>
    ''' Handle on a cell (or cell range): reads from the first cell, writes to every cell of the range.
    ''' </summary>
    Public Class Cell
        Friend ReadOnly a As SheetArea
        Friend ReadOnly r1, c1, r2, c2 As Integer

        Friend Sub New(area As SheetArea, row As Integer, column As Integer, row2 As Integer, column2 As Integer)
            a = area
            r1 = Math.Min(row, row2) : c1 = Math.Min(column, column2)
            r2 = Math.Max(row, row2) : c2 = Math.Max(column, column2)
        End Sub

        Private ReadOnly Property D As CellData
            Get
                Return a.Data(r1, c1, False)
            End Get
        End Property

        Private Sub ForEach(act As Action(Of CellData, Integer, Integer))
            For r = Math.Max(r1, 0) To Math.Min(r2, a.RowCount - 1)
                For c = Math.Max(c1, 0) To Math.Min(c2, a.ColumnCount - 1)
                    act(a.Data(r, c, True), r, c)
                Next
            Next
            a.sv?.Owner?.Invalidate()
        End Sub

        Public ReadOnly Property Row As Row
            Get
                Return a.RowList(r1)
            End Get
        End Property
        Public ReadOnly Property Column As Column
            Get
                Return a.ColList(c1)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return D?.Value
            End Get
            Set(value As Object)
                ForEach(Sub(x, r, c) x.Value = a.Normalize(r, c, value))
            End Set
        End Property

        ''' <summary>The value as text through the cell type; writing has the cell type turn it into a value.</summary>
        Public Property Text As String
            Get
                Return a.GetText(r1, c1)
            End Get
            Set(value As String)
                ForEach(Sub(x, r, c) a.SetText(r, c, value))
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return D?.Tag
            End Get
            Set(value As Object)
                ForEach(Sub(x, r, c) x.Tag = value)
            End Set
        End Property

        Public Property Note As String
            Get
                Return If(D?.Note, "")
            End Get
            Set(value As String)
                ForEach(Sub(x, r, c) x.Note = value)
            End Set
        End Property

        ''' <summary>
        ''' Setting a formula here only stores its text in each cell of the range and leaves Value
        ''' as it was, with nothing evaluated; in FarPoint Spread the calculation engine computes
        ''' the formula and its result becomes the cell's value.
        ''' </summary>
        Public Property Formula As String
            Get
                Return If(D?.Formula, "")
            End Get
            Set(value As String)
                ForEach(Sub(x, r, c) x.Formula = value)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return a.Style(r1, c1).CellType
            End Get
            Set(value As BaseCellType)
                ForEach(Sub(x, r, c) x.CellType = value)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return a.Style(r1, c1).Locked
            End Get
            Set(value As Boolean)
                ForEach(Sub(x, r, c) x.Locked = value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return a.Style(r1, c1).BackColor
            End Get
            Set(value As Color)
                ForEach(Sub(x, r, c) x.BackColor = value)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return a.Style(r1, c1).ForeColor
            End Get
            Set(value As Color)
                ForEach(Sub(x, r, c) x.ForeColor = value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return a.Style(r1, c1).Font
            End Get
            Set(value As Font)
                ForEach(Sub(x, r, c) x.Font = value)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return a.Style(r1, c1).HorizontalAlignment
            End Get
            Set(value As CellHorizontalAlignment)
                ForEach(Sub(x, r, c) x.HorizontalAlignment = value)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return a.Style(r1, c1).VerticalAlignment
            End Get
            Set(value As CellVerticalAlignment)
                ForEach(Sub(x, r, c) x.VerticalAlignment = value)
            End Set
        End Property

        Public Property Border As Object
            Get
                Return a.Style(r1, c1).Border
            End Get
            Set(value As Object)
                ForEach(Sub(x, r, c) x.Border = value)
            End Set
        End Property

        Public Property StyleName As String
            Get
                Return D?.Parent
            End Get
            Set(value As String)
                ForEach(Sub(x, r, c) x.Parent = value)
            End Set
        End Property

        Public Property Renderer As Object
            Get
                Return D?.Renderer
            End Get
            Set(value As Object)
                ForEach(Sub(x, r, c) x.Renderer = value)
            End Set
        End Property

        Public Property NoteIndicatorColor As Color
            Get
                Return a.Style(r1, c1).NoteIndicatorColor
            End Get
            Set(value As Color)
                ForEach(Sub(x, r, c) x.NoteIndicatorColor = value)
            End Set
        End Property

        Public Property VisualStyles As VisualStyles
            Get
                Return If(D Is Nothing, VisualStyles.Auto, D.VisualStyles)
            End Get
            Set(value As VisualStyles)
                ForEach(Sub(x, r, c) x.VisualStyles = value)
            End Set
        End Property

        Public Property TextIndent As Integer
            Get
                Return If(D Is Nothing, 0, D.TextIndent)
            End Get
            Set(value As Integer)
                ForEach(Sub(x, r, c) x.TextIndent = value)
            End Set
        End Property

        Public Property TabStop As Boolean
            Get
                Return D Is Nothing OrElse D.TabStop
            End Get
            Set(value As Boolean)
                ForEach(Sub(x, r, c) x.TabStop = value)
            End Set
        End Property

        ''' <summary>Columns spanned (by the first cell).</summary>
        Public Property ColumnSpan As Integer
            Get
                Return If(D Is Nothing, 1, D.ColumnSpan)
            End Get
            Set(value As Integer)
                Dim x = a.Data(r1, c1, True)
                If x IsNot Nothing Then x.ColumnSpan = Math.Max(1, value)
                a.sv?.Owner?.Invalidate()
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Return If(D Is Nothing, 1, D.RowSpan)
            End Get
            Set(value As Integer)
                Dim x = a.Data(r1, c1, True)
                If x IsNot Nothing Then x.RowSpan = Math.Max(1, value)
                a.sv?.Owner?.Invalidate()
            End Set
        End Property
    End Class

End Namespace
