' Stand-in for FarPoint Spread (not available here): SheetView, one sheet of cells with its headers, selection and binding.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Public Class SheetView
        Inherits SheetArea
        Implements ISupportInitialize

        Friend Owner As FpSpread
        Friend actRow, actCol As Integer
        Friend topRow, leftCol As Integer
        Friend ReadOnly selections As New List(Of CellRange)
        Private dataSourceValue As Object

        Public ReadOnly Property ColumnHeader As ColumnHeader
        Public ReadOnly Property RowHeader As RowHeader
        Public ReadOnly Property ColumnFooter As ColumnFooter
        Public ReadOnly Property FilterBar As New FilterBar
        Public Property FilterBarHeaderStyle As New NamedStyle
        Public Property SheetCornerStyle As New NamedStyle
        Public Property ColumnFooterSheetCornerStyle As New NamedStyle
        Public ReadOnly Property AlternatingRows As New AlternatingRows
        Public ReadOnly Property PrintInfo As New PrintInfo

        Public Property SheetName As String = "Sheet1"
        Public Property Protect As Boolean = True
        Public Property OperationMode As OperationMode
        Public Property ReferenceStyle As ReferenceStyle
        Public Property ActiveSkin As SheetSkin
        Public Property GrayAreaBackColor As Color = SystemColors.ControlDark
        Public Property SelectionBackColor As Color = Color.FromArgb(120, SystemColors.Highlight)
        Public Property SelectionForeColor As Color
        Public Property SelectionFont As Font
        Public Property SelectionStyle As SelectionStyles = SelectionStyles.SelectionColors
        Public Property NullFont As Font
        Public Property SelectionUnit As SelectionUnit
        Public Property SelectionPolicy As SelectionPolicy = SelectionPolicy.MultiRange
        Public Property HorizontalGridLine As New GridLine(GridLineType.Flat)
        Public Property VerticalGridLine As New GridLine(GridLineType.Flat)
        Public Property FrozenColumnCount As Integer
        Public Property FrozenRowCount As Integer
        Public Property DataAutoSizeColumns As Boolean = True
        Public Property AutoGenerateColumns As Boolean = True
        Public Property AutoCalculation As Boolean = True
        Public Property DefaultStyleName As String
        Public Property Tag As Object

        Public Sub New()
            ColumnHeader = New ColumnHeader(Me)
            RowHeader = New RowHeader(Me)
            ColumnFooter = New ColumnFooter(Me)
            sv = Me
            Reset()
        End Sub

        ''' <summary>Returns the sheet to its first shape (500 x 26, empty cells).</summary>
        Public Sub Reset()
            Owner?.CancelEditOf(Me)
            ownRows.Clear() : ownCols.Clear()
            ColumnHeader.ownRows.Clear() : ColumnFooter.ownRows.Clear() : RowHeader.ownCols.Clear()
            ColumnHeader.RowCount = 1 : ColumnFooter.RowCount = 1 : RowHeader.ColumnCount = 1
            RowCount = 500 : ColumnCount = 26
            actRow = 0 : actCol = 0 : topRow = 0 : leftCol = 0
            selections.Clear()
            dataSourceValue = Nothing
            Owner?.Invalidate()
        End Sub

        Public Overrides Property RowCount As Integer
            Get
                Return ownRows.Count
            End Get
            Set(value As Integer)
                If value <> ownRows.Count Then Owner?.CancelEditOf(Me)
                Resize(ownRows, value, Function() New Row(Me))
                If actRow >= ownRows.Count Then actRow = Math.Max(0, ownRows.Count - 1)
                If topRow >= ownRows.Count Then topRow = Math.Max(0, ownRows.Count - 1)
                Owner?.LayoutChanged()
            End Set
        End Property

        Public Overrides Property ColumnCount As Integer
            Get
                Return ownCols.Count
            End Get
            Set(value As Integer)
                Resize(ownCols, value, Function() New Column(Me))
                TrimCells() : ColumnHeader.TrimCells() : ColumnFooter.TrimCells()
                If actCol >= ownCols.Count Then actCol = Math.Max(0, ownCols.Count - 1)
                If leftCol >= ownCols.Count Then leftCol = Math.Max(0, ownCols.Count - 1)
                Owner?.LayoutChanged()
            End Set
        End Property


        Public ReadOnly Property Parent As FpSpread
            Get
                Return Owner
            End Get
        End Property

        ' ---- Inserting and removing rows/columns ----

        Public Sub RemoveRows(row As Integer, count As Integer)
            RemoveRowsFrom(Me, row, count)
        End Sub

        Friend Sub AddRowsTo(area As SheetArea, row As Integer, count As Integer)
            If count <= 0 Then Return
            If area Is Me Then Owner?.CancelEditOf(Me)
            Dim lst = area.RowList
            row = Math.Max(0, Math.Min(row, lst.Count))
            lst.InsertRange(row, Enumerable.Range(0, count).Select(Function(i) New Row(area)))
            If area Is Me AndAlso actRow >= row AndAlso ownRows.Count > count Then actRow += count
            Owner?.LayoutChanged()
        End Sub

        Friend Sub RemoveRowsFrom(area As SheetArea, row As Integer, count As Integer)
            Dim lst = area.RowList
            If row < 0 OrElse row >= lst.Count Then Return
            count = Math.Min(count, lst.Count - row)
            If count <= 0 Then Return
            If area Is Me Then Owner?.CancelEditOf(Me)
            lst.RemoveRange(row, count)
            If area Is Me Then
                If actRow >= row + count Then actRow -= count Else If actRow >= row Then actRow = Math.Min(row, Math.Max(0, lst.Count - 1))
                If topRow >= lst.Count Then topRow = Math.Max(0, lst.Count - 1)
                selections.Clear()
            End If
            Owner?.LayoutChanged()
        End Sub

        Public Sub AddColumns(column As Integer, count As Integer)
            If count <= 0 Then Return
            column = Math.Max(0, Math.Min(column, ownCols.Count))
            ownCols.InsertRange(column, Enumerable.Range(0, count).Select(Function(i) New Column(Me)))
            For Each r In ownRows.Concat(ColumnHeader.ownRows).Concat(ColumnFooter.ownRows)
                Dim l = r.lists(0)
                If l IsNot Nothing AndAlso l.Count > column Then l.InsertRange(column, New CellData(count - 1) {})
            Next
            Owner?.LayoutChanged()
        End Sub

        Public Sub RemoveColumns(column As Integer, count As Integer)
            If column < 0 OrElse column >= ownCols.Count Then Return
            count = Math.Min(count, ownCols.Count - column)
            ownCols.RemoveRange(column, count)
            For Each r In ownRows.Concat(ColumnHeader.ownRows).Concat(ColumnFooter.ownRows)
                Dim l = r.lists(0)
                If l IsNot Nothing AndAlso l.Count > column Then l.RemoveRange(column, Math.Min(count, l.Count - column))
            Next
            If actCol >= ownCols.Count Then actCol = Math.Max(0, ownCols.Count - 1)
            Owner?.LayoutChanged()
        End Sub

        ''' <summary>Clears the values of a range (dataOnly False clears the appearance too).</summary>
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            Dim rEnd = If(row < 0, Me.RowCount, Math.Min(Me.RowCount, row + rowCount)) - 1
            Dim cEnd = If(column < 0, Me.ColumnCount, Math.Min(Me.ColumnCount, column + columnCount)) - 1
            For r = Math.Max(0, row) To rEnd
                For c = Math.Max(0, column) To cEnd
                    If dataOnly Then
                        Dim d = Data(r, c, False)
                        If d IsNot Nothing Then d.Value = Nothing : d.Formula = ""
                    Else
                        ClearData(r, c)
                    End If
                Next
            Next
            Owner?.Invalidate()
        End Sub

        Public Sub AddSpanCell(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Dim d = Data(row, column, True)
            If d Is Nothing Then Return
            d.RowSpan = Math.Max(1, rowCount) : d.ColumnSpan = Math.Max(1, columnCount)
            Owner?.Invalidate()
        End Sub

        ''' <summary>Last row with a value (or appearance/Tag); -1 when none.</summary>
        Public Function GetLastNonEmptyRow(flags As NonEmptyItemFlag) As Integer
            For r = ownRows.Count - 1 To 0 Step -1
                Dim l = ownRows(r).lists(0)
                If l IsNot Nothing AndAlso l.Any(Function(d) NonEmpty(d, flags)) Then Return r
            Next
            Return -1
        End Function

        ''' <summary>Writes the data rows as delimited text (UTF-8), each cell between cellDelimiter, with the column labels first unless headers is None.</summary>
        Public Function SaveTextFile(fileName As String, flags As TextFileFlags, headers As IncludeHeaders, rowDelimiter As String, columnDelimiter As String, cellDelimiter As String) As Boolean
            ' The flags argument is never read in this stub, so every TextFileFlags option
            ' produces the same text, whereas Spread changes what it writes according to those
            ' flags.
            Dim lines As New List(Of String)
            Dim line = Function(texts As IEnumerable(Of String)) String.Join(columnDelimiter, texts.Select(Function(x) cellDelimiter & x & cellDelimiter))
            If headers <> IncludeHeaders.None Then lines.Add(line(ownCols.Select(Function(c) c.Label)))
            For r = 0 To GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                Dim row = r
                lines.Add(line(Enumerable.Range(0, ColumnCount).Select(Function(c) GetText(row, c))))
            Next
            IO.File.WriteAllText(fileName, String.Join(rowDelimiter, lines) & rowDelimiter, New System.Text.UTF8Encoding(True))
            Return True
        End Function

        Public Function GetLastNonEmptyColumn(flags As NonEmptyItemFlag) As Integer
            Dim last = -1
            For Each row In ownRows
                Dim l = row.lists(0)
                If l Is Nothing Then Continue For
                For c = l.Count - 1 To last + 1 Step -1
                    If NonEmpty(l(c), flags) Then last = c : Exit For
                Next
            Next
            Return last
        End Function

        Private Shared Function NonEmpty(d As CellData, flags As NonEmptyItemFlag) As Boolean
            If d Is Nothing Then Return False
            If (flags And NonEmptyItemFlag.Data) <> 0 AndAlso d.Value IsNot Nothing AndAlso Not IsDBNull(d.Value) AndAlso Convert.ToString(d.Value) <> "" Then Return True
            If (flags And NonEmptyItemFlag.Tag) <> 0 AndAlso d.Tag IsNot Nothing Then Return True
            Return (flags And NonEmptyItemFlag.Style) <> 0
        End Function

        ''' <summary>Finds the cell with the same Tag (after startCell) in row order.</summary>
        Public Function GetCellFromTag(startCell As Cell, tag As Object) As Cell
            Dim startR = 0, startC = 0
            If startCell IsNot Nothing Then startR = startCell.r1 : startC = startCell.c1 + 1
            For r = startR To ownRows.Count - 1
                Dim l = ownRows(r).lists(0)
                If l IsNot Nothing Then
                    For c = If(r = startR, startC, 0) To l.Count - 1
                        If l(c) IsNot Nothing AndAlso l(c).Tag IsNot Nothing AndAlso Object.Equals(l(c).Tag, tag) Then Return New Cell(Me, r, c, r, c)
                    Next
                End If
            Next
            Return Nothing
        End Function

        ' ---- Active cell and selection ----

        ''' <summary>Active row (-1 when no active cell; -1 when there are no rows).</summary>
        Public Property ActiveRowIndex As Integer
            Get
                Return If(RowCount = 0, -1, actRow)
            End Get
            Set(value As Integer)
                SetActiveCell(value, actCol)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return actCol
            End Get
            Set(value As Integer)
                SetActiveCell(actRow, value)
            End Set
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                If actRow < 0 OrElse actRow >= RowCount OrElse actCol < 0 OrElse actCol >= ColumnCount Then Return Nothing
                Return New Cell(Me, actRow, actCol, actRow, actCol)
            End Get
        End Property
        Public ReadOnly Property ActiveRow As Row
            Get
                Return If(actRow >= 0 AndAlso actRow < RowCount, ownRows(actRow), Nothing)
            End Get
        End Property

        Public Sub SetActiveCell(row As Integer, column As Integer)
            SetActiveCell(row, column, True)
        End Sub

        Public Sub SetActiveCell(row As Integer, column As Integer, clearSelection As Boolean)
            Owner?.StopCellEditing()
            actRow = Math.Max(-1, Math.Min(row, RowCount - 1))
            actCol = Math.Max(-1, Math.Min(column, ColumnCount - 1))
            If clearSelection Then selections.Clear()
            Owner?.Invalidate()
        End Sub

        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            If SelectionPolicy = SelectionPolicy.Single Then selections.Clear()
            selections.Add(New CellRange(row, column, rowCount, columnCount))
            Owner?.Invalidate()
        End Sub

        Public Function GetSelections() As CellRange()
            Return selections.ToArray()
        End Function

        Public Function IsSelected(row As Integer, column As Integer) As Boolean
            Return selections.Any(Function(s) s.Contains(row, column))
        End Function

        ' ---- Sizes ----

        ''' <summary>Rows holding values (last row with a value + 1).</summary>
        Public ReadOnly Property NonEmptyRowCount As Integer
            Get
                Return GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End Get
        End Property

        Public Function GetRowHeight(row As Integer) As Single
            Return ownRows(row).Height
        End Function

        Public Sub SetRowHeight(row As Integer, height As Single)
            ownRows(row).Height = height
            Owner?.LayoutChanged()
        End Sub

        ''' <summary>Row height that shows all text (wrapped within the column width).</summary>
        Public Function GetPreferredRowHeight(row As Integer, Optional ignoreHeaders As Boolean = False) As Single
            Dim h As Single = 0
            For c = 0 To ColumnCount - 1
                If Not ownCols(c).Visible Then Continue For
                Dim t = GetText(row, c)
                If t = "" Then Continue For
                Dim st = Style(row, c)
                Dim sz = TextRenderer.MeasureText(t, If(st.Font, Control.DefaultFont), New Size(CInt(ownCols(c).Width) - 4, 0), TextFormatFlags.WordBreak)
                h = Math.Max(h, sz.Height + 4)
            Next
            Return If(h = 0, Rows.Default.Height, h)
        End Function

        Friend Function GetPreferredColumnWidth(column As Integer) As Single
            Dim w As Single = 0
            For r = 0 To RowCount - 1
                Dim t = GetText(r, column)
                If t <> "" Then w = Math.Max(w, TextRenderer.MeasureText(t, If(Style(r, column).Font, Control.DefaultFont)).Width + 6)
            Next
            Return If(w = 0, Columns.Default.Width, w)
        End Function

        ''' <summary>Sorts the rows by one column's values (all cells of a row move together).</summary>
        Public Function SortRows(column As Integer, ascending As Boolean, showIndicator As Boolean) As Boolean
            Dim keyed = ownRows.Select(Function(r, i) New With {.Row = r, .Key = Data(i, column, False)?.Value}).ToList()
            Dim cmp As Comparison(Of Object) = Function(x, y)
                                                   Dim dx, dy As Double
                                                   If Double.TryParse(Convert.ToString(x), dx) AndAlso Double.TryParse(Convert.ToString(y), dy) Then Return dx.CompareTo(dy)
                                                   Return String.CompareOrdinal(Convert.ToString(x), Convert.ToString(y))
                                               End Function
            Dim sorted = If(ascending, keyed.OrderBy(Function(k) k.Key, Comparer(Of Object).Create(cmp)),
                                       keyed.OrderByDescending(Function(k) k.Key, Comparer(Of Object).Create(cmp))).Select(Function(k) k.Row).ToList()
            ownRows.Clear() : ownRows.AddRange(sorted)
            If showIndicator Then ownCols(column).SortIndicator = If(ascending, SortIndicator.Ascending, SortIndicator.Descending)
            Owner?.Invalidate()
            Return True
        End Function

        ' ---- Data binding ----

        ''' <summary>Moves the columns and rows of a DataTable (DataView, a DataSet's first table) into the sheet.</summary>
        Public Property DataSource As Object
            Get
                Return dataSourceValue
            End Get
            Set(value As Object)
                ' Unlike Spread, which keeps a bound sheet linked to its data source so that the
                ' table and the cells stay in step, this stub copies the table's values into cells
                ' once. Later changes to the DataTable do not reach the sheet, and edits in the
                ' sheet do not reach the table.
                Owner?.CancelEditOf(Me)
                dataSourceValue = value
                Dim dt As DataTable = Nothing
                If TypeOf value Is DataTable Then dt = value
                If TypeOf value Is DataView Then dt = DirectCast(value, DataView).ToTable()
                If TypeOf value Is DataSet AndAlso DirectCast(value, DataSet).Tables.Count > 0 Then dt = DirectCast(value, DataSet).Tables(0)
                If dt Is Nothing Then
                    If value Is Nothing Then RowCount = 0
                    Return
                End If
                Dim map As New List(Of Integer)
                If AutoGenerateColumns Then
                    Dim had = ColumnCount
                    ColumnCount = dt.Columns.Count
                    For c = 0 To dt.Columns.Count - 1
                        ' A header the designer gave the column stays; the others show the field name.
                        Dim h = ColumnHeader.GetText(ColumnHeader.RowCount - 1, c)
                        If c >= had OrElse h = "" OrElse h = ownCols(c).DataField Then ownCols(c).Label = dt.Columns(c).ColumnName
                        ownCols(c).DataField = dt.Columns(c).ColumnName
                        map.Add(c)
                    Next
                Else
                    For c = 0 To ColumnCount - 1
                        Dim f = ownCols(c).DataField
                        map.Add(If(f <> "", dt.Columns.IndexOf(f), If(c < dt.Columns.Count, c, -1)))
                    Next
                End If
                RowCount = 0
                RowCount = dt.Rows.Count
                For r = 0 To dt.Rows.Count - 1
                    For c = 0 To map.Count - 1
                        If map(c) < 0 Then Continue For
                        Dim v = dt.Rows(r)(map(c))
                        If v IsNot Nothing AndAlso Not IsDBNull(v) Then Data(r, c, True).Value = v
                    Next
                Next
                If DataAutoSizeColumns Then
                    For c = 0 To ColumnCount - 1
                        ownCols(c).Width = Math.Max(GetPreferredColumnWidth(c), TextRenderer.MeasureText(ownCols(c).Label, Control.DefaultFont).Width + 8)
                    Next
                End If
                actRow = 0 : topRow = 0
                Owner?.LayoutChanged()
            End Set
        End Property

        ''' <summary>A new sheet copying cells, rows, columns and headers.</summary>
        Public Function Clone() As SheetView
            Dim s As New SheetView
            s.ownRows.Clear() : s.ownCols.Clear()
            s.ownRows.AddRange(ownRows.Select(Function(r) r.CloneFor(s)))
            s.ownCols.AddRange(ownCols.Select(Function(c) c.CloneFor(s)))
            s.ColumnHeader.ownRows.Clear() : s.ColumnHeader.ownRows.AddRange(ColumnHeader.ownRows.Select(Function(r) r.CloneFor(s.ColumnHeader)))
            s.RowHeader.ownCols.Clear() : s.RowHeader.ownCols.AddRange(RowHeader.ownCols.Select(Function(c) c.CloneFor(s.RowHeader)))
            s.RowHeader.Visible = RowHeader.Visible : s.ColumnHeader.Visible = ColumnHeader.Visible
            DefaultStyle.CopyStyleTo(s.DefaultStyle)
            ColumnHeader.DefaultStyle.CopyStyleTo(s.ColumnHeader.DefaultStyle)
            RowHeader.DefaultStyle.CopyStyleTo(s.RowHeader.DefaultStyle)
            s.SheetName = SheetName : s.Protect = Protect : s.OperationMode = OperationMode
            s.ReferenceStyle = ReferenceStyle : s.GrayAreaBackColor = GrayAreaBackColor
            s.FrozenColumnCount = FrozenColumnCount : s.FrozenRowCount = FrozenRowCount
            Return s
        End Function

        ''' <summary>
        ''' BeginInit and EndInit are empty in this stub, so each property that designer code sets
        ''' between the two calls takes effect at once rather than being held until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Overrides Function ToString() As String
            Return SheetName
        End Function
    End Class

    ''' <summary>Alternating row appearance (AlternatingRows(i).BackColor).</summary>
    Public Class AlternatingRows
        Private ReadOnly list As New List(Of StyleInfo)

        Default Public ReadOnly Property Item(index As Integer) As StyleInfo
            Get
                Do While list.Count <= index
                    list.Add(New StyleInfo)
                Loop
                Return list(index)
            End Get
        End Property

        Public Function [Get](index As Integer) As StyleInfo
            Return Item(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
    End Class

    ''' <summary>FpSpread.Sheets.</summary>
    Public Class SheetViewCollection
        Inherits Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly owner As FpSpread

        Friend Sub New(owner As FpSpread)
            Me.owner = owner
        End Sub

        ''' <summary>Finds by sheet name (SheetName); Nothing when absent.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As SheetView
            Get
                Return Me.FirstOrDefault(Function(sv) sv.SheetName = name)
            End Get
        End Property

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            item.Owner = owner
            MyBase.InsertItem(index, item)
            owner.SheetsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            owner.SheetsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s In Me
                s.Owner = Nothing
            Next
            MyBase.ClearItems()
            owner.SheetsChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As SheetView)
            item.Owner = owner
            MyBase.SetItem(index, item)
            owner.SheetsChanged()
        End Sub
    End Class

End Namespace
