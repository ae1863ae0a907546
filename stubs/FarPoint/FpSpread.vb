' Stand-in for FarPoint Spread (not available here): FpSpread, the grid control (painting, scrolling, selection, editing, keys, events).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    Partial Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private Const TabHeight As Integer = 20
        Private ReadOnly sheetsObj As SheetViewCollection
        Private activeIndex As Integer
        Private ReadOnly vbar As New VScrollBar
        Private ReadOnly hbar As New HScrollBar
        Private ReadOnly tip As New ToolTip
        Private ReadOnly inputMaps As New Dictionary(Of Integer, InputMap)
        Private editor As Control
        Private editRow, editCol As Integer
        Private anchorRow, anchorCol As Integer
        Private resizeCol As Integer = -1, resizeX As Integer
        Private dragRow As Integer = -1
        Private tipCell As Point = New Point(-1, -1)
        Private syncing As Boolean
        Private printGrid As Boolean = True
        Private layoutDirty As Boolean = True

        ' ---- Events ----
        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event ButtonClicked As EventHandler(Of EditorNotifyEventArgs)
        Public Event ComboCloseUp As EventHandler(Of EditorNotifyEventArgs)
        Public Event ComboSelChange As EventHandler(Of EditorNotifyEventArgs)
        Public Event EditChange As EventHandler(Of EditorNotifyEventArgs)
        Public Event EditModeOn As EventHandler
        Public Event EditModeOff As EventHandler
        Public Event EnterCell As EventHandler(Of EnterCellEventArgs)
        Public Event LeaveCell As EventHandler(Of LeaveCellEventArgs)
        Public Event DialogKey As EventHandler(Of DialogKeyEventArgs)
        Public Event ActiveSheetChanged As EventHandler
        Public Event SheetTabClick As EventHandler(Of SheetTabClickEventArgs)
        Public Event RowDragMoveCompleted As EventHandler(Of DragMoveCompletedEventArgs)
        Public Event TextTipFetch As EventHandler(Of TextTipFetchEventArgs)
        Public Event LeftChange As EventHandler(Of LeftChangeEventArgs)
        Public Event TopChange As EventHandler(Of TopChangeEventArgs)
        Public Event ColumnWidthChanged As EventHandler(Of ColumnWidthChangedEventArgs)

        ' ---- Appearance settings (values kept only) ----
        Public Property Skin As SpreadSkin
        Public Property FocusRenderer As Object
        Public ReadOnly Property HorizontalScrollBar As New ScrollBarSettings
        Public ReadOnly Property VerticalScrollBar As New ScrollBarSettings
        Public ReadOnly Property TabStrip As New TabStrip
        Public Property TabStripInsertTab As Boolean = True
        Public Property TabStripRatio As Double = 0.5
        Public Property TextTipAppearance As New TipAppearance
        Public Property ScrollBarMaxAlign As Boolean
        Public Property ButtonDrawMode As ButtonDrawModes
        Public Property RetainSelectionBlock As Boolean = True
        Public Property EditModeReplace As Boolean
        Public Property AllowDragDrop As Boolean
        Public Property AllowRowMove As Boolean
        Public Property AllowRowMoveDataAllowAddNew As Boolean
        Public Property AllowUserFormulas As Boolean
        Public Property AutoClipboard As Boolean = True
        Public Property AllowCellOverflow As Boolean
        Public Property BorderStyle As BorderStyle = BorderStyle.Fixed3D
        Public ReadOnly Property NamedStyles As New NamedStyleCollection

        Private hPolicy As ScrollBarPolicy, vPolicy As ScrollBarPolicy
        Private tabPolicy As TabStripPolicy
        Private tipPolicy As TextTipPolicy

        Public Sub New()
            sheetsObj = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.Selectable Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = SystemColors.Window
            vbar.Visible = False : hbar.Visible = False
            Controls.Add(vbar) : Controls.Add(hbar)
            AddHandler vbar.ValueChanged, Sub() ScrollTo(ActiveSheet, vbar.Value, -1)
            AddHandler hbar.ValueChanged, Sub() ScrollTo(ActiveSheet, -1, hbar.Value)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            LayoutChanged()
        End Sub

        ' ---- Sheets ----

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return sheetsObj
            End Get
        End Property

        Public Property ActiveSheetIndex As Integer
            Get
                Return If(sheetsObj.Count = 0, -1, activeIndex)
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= sheetsObj.Count OrElse value = activeIndex Then Return
                StopCellEditing()
                activeIndex = value
                LayoutChanged()
                RaiseEvent ActiveSheetChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property ActiveSheet As SheetView
            Get
                Return If(sheetsObj.Count = 0, Nothing, sheetsObj(Math.Min(activeIndex, sheetsObj.Count - 1)))
            End Get
            Set(value As SheetView)
                Dim i = sheetsObj.IndexOf(value)
                If i >= 0 Then ActiveSheetIndex = i
            End Set
        End Property

        Friend Sub SheetsChanged()
            If activeIndex >= sheetsObj.Count Then activeIndex = Math.Max(0, sheetsObj.Count - 1)
            ' As the grid does: when the active sheet is hidden, the next visible sheet becomes active.
            If sheetsObj.Count > 0 AndAlso Not sheetsObj(activeIndex).Visible Then
                Dim nxt = Enumerable.Range(1, sheetsObj.Count - 1).Select(Function(k) (activeIndex + k) Mod sheetsObj.Count).Where(Function(i) sheetsObj(i).Visible)
                If nxt.Any() Then ActiveSheetIndex = nxt.First()
            End If
            LayoutChanged()
        End Sub

        ' ---- Scrolling and the visible position ----

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return hPolicy
            End Get
            Set(value As ScrollBarPolicy)
                hPolicy = value : LayoutChanged()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return vPolicy
            End Get
            Set(value As ScrollBarPolicy)
                vPolicy = value : LayoutChanged()
            End Set
        End Property

        Public Property TabStripPolicy As TabStripPolicy
            Get
                Return tabPolicy
            End Get
            Set(value As TabStripPolicy)
                tabPolicy = value : LayoutChanged()
            End Set
        End Property

        Public Property TextTipPolicy As TextTipPolicy
            Get
                Return tipPolicy
            End Get
            Set(value As TextTipPolicy)
                tipPolicy = value
            End Set
        End Property

        ''' <summary>
        ''' The viewport index is ignored and the active sheet is scrolled, because this stub has a
        ''' single viewport. In the library, a split sheet scrolls only the named viewport. The row
        ''' is clamped by ScrollTo, so a row past the end gives the last row.
        ''' </summary>
        Public Sub SetViewportTopRow(rowViewportIndex As Integer, row As Integer)
            ScrollTo(ActiveSheet, row, -1)
        End Sub
        ''' <summary>
        ''' The sheet index is used as given, so an index out of range fails in the collection
        ''' lookup. The viewport index is ignored for the same reason as in the overload above.
        ''' </summary>
        Public Sub SetViewportTopRow(sheetIndex As Integer, rowViewportIndex As Integer, row As Integer)
            ScrollTo(sheetsObj(sheetIndex), row, -1)
        End Sub
        Public Sub SetViewportLeftColumn(columnViewportIndex As Integer, column As Integer)
            ScrollTo(ActiveSheet, -1, column)
        End Sub
        Public Sub SetViewportLeftColumn(sheetIndex As Integer, columnViewportIndex As Integer, column As Integer)
            ScrollTo(sheetsObj(sheetIndex), -1, column)
        End Sub
        ''' <summary>
        ''' The viewport index is ignored, and 0 is returned when there is no sheet. With one
        ''' viewport, the result is always the active sheet's top row.
        ''' </summary>
        Public Function GetViewportTopRow(rowViewportIndex As Integer) As Integer
            Return If(ActiveSheet Is Nothing, 0, ActiveSheet.topRow)
        End Function
        Public Function GetViewportLeftColumn(columnViewportIndex As Integer) As Integer
            Return If(ActiveSheet Is Nothing, 0, ActiveSheet.leftCol)
        End Function
        ''' <summary>There is one viewport only, so the active viewport setting is accepted and ignored.</summary>
        Public Sub SetActiveViewport(rowViewportIndex As Integer, columnViewportIndex As Integer)
        End Sub
        Public Sub SetActiveViewport(sheetIndex As Integer, rowViewportIndex As Integer, columnViewportIndex As Integer)
        End Sub

        ''' <summary>
        ''' Both position arguments are ignored. EnsureVisible scrolls only as far as needed to show
        ''' the cell fully, whereas the library places the active cell at the requested vertical and
        ''' horizontal position. With no active sheet this line fails on the null ActiveSheet.
        ''' </summary>
        Public Sub ShowActiveCell(verticalPosition As Object, horizontalPosition As Object)
            EnsureVisible(ActiveSheet.actRow, ActiveSheet.actCol)
        End Sub

        Private Sub ScrollTo(s As SheetView, top As Integer, left As Integer)
            If s Is Nothing OrElse syncing Then Return
            Dim oldTop = s.topRow, oldLeft = s.leftCol
            If top >= 0 Then s.topRow = Math.Max(0, Math.Min(top, s.RowCount - 1))
            If left >= 0 Then s.leftCol = Math.Max(0, Math.Min(left, s.ColumnCount - 1))
            If s Is ActiveSheet Then
                PlaceEditor()
                SyncBars()
                Invalidate()
                If s.topRow <> oldTop Then RaiseEvent TopChange(Me, New TopChangeEventArgs(oldTop, s.topRow))
                If s.leftCol <> oldLeft Then RaiseEvent LeftChange(Me, New LeftChangeEventArgs(oldLeft, s.leftCol))
            End If
        End Sub

        Private Sub EnsureVisible(r As Integer, c As Integer)
            Dim s = ActiveSheet
            If s Is Nothing Then Return
            If layoutDirty Then layoutDirty = False : SyncBars()
            Dim top = s.topRow, left = s.leftCol
            If r >= s.FrozenRowCount AndAlso r < top Then top = r
            If c >= s.FrozenColumnCount AndAlso c < left Then left = c
            Dim area = DataRect()
            Do While r > top AndAlso Not FullyIn(RowBands(s, top, area), r, area.Bottom, True)
                top += 1
            Loop
            Do While c > left AndAlso Not FullyIn(ColBands(s, left, area), c, area.Right, False)
                left += 1
            Loop
            If top <> s.topRow OrElse left <> s.leftCol Then ScrollTo(s, top, left)
        End Sub

        Private Shared Function FullyIn(bands As List(Of Band), index As Integer, limit As Integer, vertical As Boolean) As Boolean
            Dim b = bands.Find(Function(x) x.Index = index)
            Return b IsNot Nothing AndAlso b.Pos + b.Size <= limit
        End Function

        ' ---- Layout ----

        ''' <summary>Where one row (or column) lies on screen.</summary>
        Friend Class Band
            Public Index As Integer, Pos As Integer, Size As Integer
        End Class

        Private ReadOnly Property ShowTabs As Boolean
            Get
                Return tabPolicy = TabStripPolicy.Always OrElse (tabPolicy = TabStripPolicy.AsNeeded AndAlso sheetsObj.Count > 1)
            End Get
        End Property

        Private Function HeaderHeight(s As SheetView) As Integer
            If Not s.ColumnHeader.Visible Then Return 0
            Return CInt(s.ColumnHeader.ownRows.Where(Function(r) r.Visible).Sum(Function(r) r.Height))
        End Function

        Private Function RowHeaderWidth(s As SheetView) As Integer
            If Not s.RowHeader.Visible Then Return 0
            Return CInt(s.RowHeader.ownCols.Where(Function(c) c.Visible).Sum(Function(c) c.Width))
        End Function

        ''' <summary>The rectangle the data cells are drawn in.</summary>
        Private Function DataRect() As Rectangle
            Dim s = ActiveSheet
            If s Is Nothing Then Return Rectangle.Empty
            Dim x = RowHeaderWidth(s), y = HeaderHeight(s)
            Dim w = ClientSize.Width - If(vbar.Visible, vbar.Width, 0) - x
            Dim h = ClientSize.Height - If(hbar.Visible OrElse ShowTabs, hbar.Height, 0) - y
            Return New Rectangle(x, y, Math.Max(0, w), Math.Max(0, h))
        End Function

        Private Shared Function Bands(count As Integer, size As Func(Of Integer, Single), visible As Func(Of Integer, Boolean),
                                      frozen As Integer, first As Integer, start As Integer, limit As Integer) As List(Of Band)
            Dim list As New List(Of Band)
            Dim p = start
            For i = 0 To count - 1
                If i >= frozen AndAlso i < Math.Max(first, frozen) Then Continue For
                If p >= limit Then Exit For
                If Not visible(i) Then Continue For
                Dim sz = CInt(size(i))
                If sz <= 0 Then Continue For
                list.Add(New Band With {.Index = i, .Pos = p, .Size = sz})
                p += sz
            Next
            Return list
        End Function

        Private Function RowBands(s As SheetView, top As Integer, area As Rectangle) As List(Of Band)
            Return Bands(s.RowCount, Function(i) s.ownRows(i).Height, Function(i) s.ownRows(i).Visible, s.FrozenRowCount, top, area.Top, area.Bottom)
        End Function

        Private Function ColBands(s As SheetView, left As Integer, area As Rectangle) As List(Of Band)
            Return Bands(s.ColumnCount, Function(i) s.ownCols(i).Width, Function(i) s.ownCols(i).Visible, s.FrozenColumnCount, left, area.Left, area.Right)
        End Function

        ''' <summary>When row/column counts or sizes change: refits the scroll bars and repaints.</summary>
        Friend Sub LayoutChanged()
            layoutDirty = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutChanged()
        End Sub

        Private Sub SyncBars()
            Dim s = ActiveSheet
            If s Is Nothing Then vbar.Visible = False : hbar.Visible = False : Return
            syncing = True
            Try
                Dim full As New Rectangle(RowHeaderWidth(s), HeaderHeight(s), ClientSize.Width - RowHeaderWidth(s), ClientSize.Height - HeaderHeight(s))
                Dim allRows = Enumerable.Range(0, s.RowCount).Where(Function(i) s.ownRows(i).Visible).Sum(Function(i) CLng(s.ownRows(i).Height))
                Dim allCols = Enumerable.Range(0, s.ColumnCount).Where(Function(i) s.ownCols(i).Visible).Sum(Function(i) CLng(s.ownCols(i).Width))
                vbar.Visible = vPolicy = ScrollBarPolicy.Always OrElse (vPolicy = ScrollBarPolicy.AsNeeded AndAlso allRows > full.Height - If(ShowTabs, TabHeight, 0))
                hbar.Visible = hPolicy = ScrollBarPolicy.Always OrElse (hPolicy = ScrollBarPolicy.AsNeeded AndAlso allCols > full.Width - If(vbar.Visible, vbar.Width, 0))
                Dim bottom = ClientSize.Height - If(hbar.Visible OrElse ShowTabs, hbar.Height, 0)
                vbar.SetBounds(ClientSize.Width - vbar.Width, 0, vbar.Width, Math.Max(0, bottom))
                Dim tabW = If(ShowTabs, CInt(ClientSize.Width * If(hbar.Visible, TabStripRatio, 1)), 0)
                hbar.SetBounds(tabW, ClientSize.Height - hbar.Height, Math.Max(0, ClientSize.Width - tabW - If(vbar.Visible, vbar.Width, 0)), hbar.Height)
                Dim area = DataRect()
                vbar.Minimum = 0 : vbar.Maximum = Math.Max(0, s.RowCount - 1)
                vbar.LargeChange = Math.Max(1, RowBands(s, s.topRow, area).Count - 1) : vbar.SmallChange = 1
                vbar.Value = Math.Min(s.topRow, vbar.Maximum)
                hbar.Minimum = 0 : hbar.Maximum = Math.Max(0, s.ColumnCount - 1)
                hbar.LargeChange = Math.Max(1, ColBands(s, s.leftCol, area).Count - 1) : hbar.SmallChange = 1
                hbar.Value = Math.Min(s.leftCol, hbar.Maximum)
            Finally
                syncing = False
            End Try
        End Sub

        ' ---- Drawing ----

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If layoutDirty Then
                layoutDirty = False
                SyncBars()
                PlaceEditor()
            End If
            Dim s = ActiveSheet
            If s Is Nothing Then e.Graphics.Clear(SystemColors.AppWorkspace) : Return
            e.Graphics.Clear(s.GrayAreaBackColor)
            Dim area = DataRect()
            Dim rows = RowBands(s, s.topRow, area)
            Dim cols = ColBands(s, s.leftCol, area)
            Dim g = e.Graphics
            g.SetClip(area)
            DrawArea(g, s, rows, cols, True)
            DrawActive(g, s, rows, cols)
            g.ResetClip()
            If s.ColumnHeader.Visible Then
                Dim hr = Bands(s.ColumnHeader.RowCount, Function(i) s.ColumnHeader.ownRows(i).Height, Function(i) s.ColumnHeader.ownRows(i).Visible, 0, 0, 0, area.Top)
                g.SetClip(New Rectangle(area.Left, 0, area.Width, area.Top))
                DrawArea(g, s.ColumnHeader, hr, cols, True)
                g.ResetClip()
            End If
            If s.RowHeader.Visible Then
                Dim hc = Bands(s.RowHeader.ColumnCount, Function(i) s.RowHeader.ownCols(i).Width, Function(i) s.RowHeader.ownCols(i).Visible, 0, 0, 0, area.Left)
                g.SetClip(New Rectangle(0, area.Top, area.Left, area.Height))
                DrawArea(g, s.RowHeader, rows, hc, True)
                g.ResetClip()
            End If
            If area.Left > 0 AndAlso area.Top > 0 Then
                Dim corner As New Rectangle(0, 0, area.Left, area.Top)
                Using b As New SolidBrush(Nz(s.SheetCornerStyle.BackColor, SystemColors.Control))
                    g.FillRectangle(b, corner)
                End Using
                ControlPaint.DrawBorder(g, corner, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            End If
            If ShowTabs Then DrawTabs(g)
            If BorderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        Private Shared Function Nz(c As Color, fallback As Color) As Color
            Return If(c.IsEmpty, fallback, c)
        End Function

        ''' <summary>Draws the visible cells of one area (spans included); printing uses it too.</summary>
        Friend Sub DrawArea(g As Graphics, a As SheetArea, rows As List(Of Band), cols As List(Of Band), interactive As Boolean)
            Dim s = a.sv
            Dim isHeader = a IsNot s
            Dim covered As New HashSet(Of Long)
            Dim rowAt = rows.ToDictionary(Function(b) b.Index), colAt = cols.ToDictionary(Function(b) b.Index)
            For Each rb In rows
                For Each cb In cols
                    If covered.Contains(CLng(rb.Index) << 20 Or cb.Index) Then Continue For
                    Dim rect As New Rectangle(cb.Pos, rb.Pos, cb.Size, rb.Size)
                    Dim d = a.Data(rb.Index, cb.Index, False)
                    If d IsNot Nothing AndAlso (d.RowSpan > 1 OrElse d.ColumnSpan > 1) Then
                        Dim w = 0, h = 0
                        For c = cb.Index To cb.Index + d.ColumnSpan - 1
                            If colAt.ContainsKey(c) Then w += colAt(c).Size
                        Next
                        For r = rb.Index To rb.Index + d.RowSpan - 1
                            If rowAt.ContainsKey(r) Then h += rowAt(r).Size
                            For c = cb.Index To cb.Index + d.ColumnSpan - 1
                                covered.Add(CLng(r) << 20 Or c)
                            Next
                        Next
                        rect.Size = New Size(w, h)
                    End If
                    DrawCell(g, a, rb.Index, cb.Index, rect, isHeader, interactive)
                Next
            Next
        End Sub

        Private Sub DrawCell(g As Graphics, a As SheetArea, r As Integer, c As Integer, rect As Rectangle, isHeader As Boolean, interactive As Boolean)
            Dim s = a.sv
            Dim st = a.Style(r, c)
            Dim back = Nz(st.BackColor, If(isHeader, SystemColors.Control, SystemColors.Window))
            If Not isHeader AndAlso st.BackColor.IsEmpty AndAlso s.AlternatingRows.Count > 1 Then
                back = Nz(s.AlternatingRows(r Mod s.AlternatingRows.Count).BackColor, back)
            End If
            Dim selected = interactive AndAlso Not isHeader AndAlso IsHighlighted(s, r, c)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            If selected Then
                Using b As New SolidBrush(Color.FromArgb(110, Nz(s.SelectionBackColor, SystemColors.Highlight)))
                    g.FillRectangle(b, rect)
                End Using
            End If
            Dim fore = Nz(If(selected, s.SelectionForeColor, Color.Empty), Nz(st.ForeColor, SystemColors.WindowText))
            Dim font = If(st.Font, Me.Font)
            Dim text = a.GetText(r, c)
            If isHeader AndAlso text = "" Then text = AutoText(a, r, c)
            Dim inner = Rectangle.Inflate(rect, -2, -1)
            Dim ct = st.CellType
            Dim v = a.Data(r, c, False)?.Value
            If TypeOf ct Is CheckBoxCellType Then
                Dim cb = DirectCast(ct, CheckBoxCellType)
                Dim isOn = v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CheckBoxCellType.ToBool(v)
                Dim pic = If(isOn, cb.Picture.True, cb.Picture.False)
                Dim box As New Rectangle(rect.Left + (rect.Width - 13) \ 2, rect.Top + (rect.Height - 13) \ 2, 13, 13)
                If pic IsNot Nothing Then
                    g.DrawImage(pic, New Rectangle(rect.Left + (rect.Width - pic.Width) \ 2, rect.Top + (rect.Height - pic.Height) \ 2, pic.Width, pic.Height))
                ElseIf cb.Picture.True Is Nothing Then
                    ControlPaint.DrawCheckBox(g, box, If(isOn, ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                End If
            ElseIf TypeOf ct Is ButtonCellType Then
                ControlPaint.DrawButton(g, Rectangle.Inflate(rect, -1, -1), ButtonState.Normal)
                Dim t = DirectCast(ct, ButtonCellType).Text
                TextRenderer.DrawText(g, If(t = "", text, t), font, inner, fore, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            ElseIf TypeOf v Is Image Then
                Dim img = DirectCast(v, Image)
                Dim k = Math.Min(1.0, Math.Min(rect.Width / img.Width, rect.Height / img.Height))
                Dim sz As New Size(CInt(img.Width * k), CInt(img.Height * k))
                g.DrawImage(img, New Rectangle(rect.Left + (rect.Width - sz.Width) \ 2, rect.Top + (rect.Height - sz.Height) \ 2, sz.Width, sz.Height))
            ElseIf text <> "" Then
                TextRenderer.DrawText(g, text, font, inner, fore, TextFlags(st, v, isHeader))
            End If
            If TypeOf ct Is ComboBoxCellType AndAlso interactive AndAlso r = s.actRow AndAlso c = s.actCol AndAlso Not isHeader Then
                ControlPaint.DrawComboButton(g, New Rectangle(rect.Right - 16, rect.Top + 1, 15, rect.Height - 2), ButtonState.Flat)
            End If
            Dim grid = If(isHeader, SystemColors.ControlDark, Nz(s.HorizontalGridLine.Color, Color.LightGray))
            If Not interactive AndAlso Not printGrid Then grid = Color.Transparent
            Using p As New Pen(grid)
                If isHeader OrElse s.VerticalGridLine.Type <> GridLineType.None Then g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                If isHeader OrElse s.HorizontalGridLine.Type <> GridLineType.None Then g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End Using
            Dim bd = TryCast(st.Border, ComplexBorder)
            If bd IsNot Nothing Then
                DrawSide(g, bd.Left, rect.Left, rect.Top, rect.Left, rect.Bottom - 1)
                DrawSide(g, bd.Top, rect.Left, rect.Top, rect.Right - 1, rect.Top)
                DrawSide(g, bd.Right, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                DrawSide(g, bd.Bottom, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End If
            If interactive AndAlso Not String.IsNullOrEmpty(a.Data(r, c, False)?.Note) Then
                g.FillPolygon(Brushes.Red, {New Point(rect.Right - 6, rect.Top), New Point(rect.Right - 1, rect.Top), New Point(rect.Right - 1, rect.Top + 5)})
            End If
        End Sub

        Private Shared Sub DrawSide(g As Graphics, side As ComplexBorderSide, x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
            If side Is Nothing OrElse Not side.Visible Then Return
            Using p As New Pen(side.Color, side.Width) With {.DashStyle = side.DashStyle}
                g.DrawLine(p, x1, y1, x2, y2)
            End Using
        End Sub

        Private Shared Function TextFlags(st As StyleInfo, v As Object, isHeader As Boolean) As TextFormatFlags
            Dim f = TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
            Dim ha = st.HorizontalAlignment
            If ha = CellHorizontalAlignment.General Then
                ha = If(isHeader, CellHorizontalAlignment.Center, If(IsNumber(v), CellHorizontalAlignment.Right, CellHorizontalAlignment.Left))
            End If
            f = f Or If(ha = CellHorizontalAlignment.Center, TextFormatFlags.HorizontalCenter, If(ha = CellHorizontalAlignment.Right, TextFormatFlags.Right, TextFormatFlags.Left))
            Select Case st.VerticalAlignment
                Case CellVerticalAlignment.Top : f = f Or TextFormatFlags.Top
                Case CellVerticalAlignment.Bottom : f = f Or TextFormatFlags.Bottom
                Case Else : f = f Or TextFormatFlags.VerticalCenter
            End Select
            Dim tc = TryCast(st.CellType, TextCellType), gc = TryCast(st.CellType, GeneralCellType)
            If (tc IsNot Nothing AndAlso (tc.WordWrap OrElse tc.Multiline)) OrElse (gc IsNot Nothing AndAlso (gc.WordWrap OrElse gc.Multiline)) OrElse isHeader Then
                f = f Or TextFormatFlags.WordBreak
            Else
                f = f Or TextFormatFlags.SingleLine
            End If
            Return f
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal OrElse TypeOf v Is Long OrElse TypeOf v Is Single OrElse TypeOf v Is Short
        End Function

        ''' <summary>Header auto text: the column name on the last column-header row, the row number on the last row-header column.</summary>
        Private Shared Function AutoText(a As SheetArea, r As Integer, c As Integer) As String
            If TypeOf a Is ColumnHeader AndAlso r = a.RowCount - 1 AndAlso DirectCast(a, ColumnHeader).AutoText <> HeaderAutoText.Blank Then Return a.AutoLabel(c, True)
            If TypeOf a Is RowHeader AndAlso c = a.ColumnCount - 1 AndAlso DirectCast(a, RowHeader).AutoText <> HeaderAutoText.Blank Then Return a.AutoLabel(r, False)
            Return ""
        End Function

        ''' <summary>Highlights a selected cell, or the active row in row mode.</summary>
        Private Shared Function IsHighlighted(s As SheetView, r As Integer, c As Integer) As Boolean
            Select Case s.OperationMode
                Case OperationMode.RowMode, OperationMode.SingleSelect, OperationMode.MultiSelect, OperationMode.ExtendedSelect
                    If r = s.actRow Then Return True
            End Select
            Return s.IsSelected(r, c) AndAlso Not (r = s.actRow AndAlso c = s.actCol)
        End Function

        Private Sub DrawActive(g As Graphics, s As SheetView, rows As List(Of Band), cols As List(Of Band))
            If s.OperationMode = OperationMode.ReadOnly Then Return
            Dim rb = rows.Find(Function(b) b.Index = s.actRow), cb = cols.Find(Function(b) b.Index = s.actCol)
            If rb Is Nothing OrElse cb Is Nothing Then Return
            Using p As New Pen(If(Focused, Color.Black, Color.Gray), 2)
                g.DrawRectangle(p, cb.Pos + 1, rb.Pos + 1, cb.Size - 2, rb.Size - 2)
            End Using
        End Sub

        Private Function TabRects() As List(Of KeyValuePair(Of Integer, Rectangle))
            Dim list As New List(Of KeyValuePair(Of Integer, Rectangle))
            Dim x = 2, y = ClientSize.Height - hbar.Height
            Using g = CreateGraphics()
                For i = 0 To sheetsObj.Count - 1
                    If Not sheetsObj(i).Visible Then Continue For
                    Dim w = TextRenderer.MeasureText(g, sheetsObj(i).SheetName, Font).Width + 14
                    list.Add(New KeyValuePair(Of Integer, Rectangle)(i, New Rectangle(x, y, w, hbar.Height)))
                    x += w
                Next
            End Using
            Return list
        End Function

        Private Sub DrawTabs(g As Graphics)
            For Each t In TabRects()
                g.FillRectangle(If(t.Key = activeIndex, SystemBrushes.Window, SystemBrushes.Control), t.Value)
                g.DrawRectangle(SystemPens.ControlDark, t.Value)
                TextRenderer.DrawText(g, sheetsObj(t.Key).SheetName, If(TabStrip.DefaultSheetTab.Font, Font), t.Value, SystemColors.ControlText,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        ' ---- Position -> cell ----

        Private Enum HitKind
            None
            Cell
            ColumnHeader
            RowHeader
            Corner
            SheetTab
        End Enum

        Private Function HitTest(pt As Point, ByRef r As Integer, ByRef c As Integer) As HitKind
            r = -1 : c = -1
            Dim s = ActiveSheet
            If s Is Nothing Then Return HitKind.None
            If ShowTabs AndAlso pt.Y >= ClientSize.Height - hbar.Height Then
                For Each t In TabRects()
                    If t.Value.Contains(pt) Then r = t.Key : Return HitKind.SheetTab
                Next
                Return HitKind.None
            End If
            Dim area = DataRect()
            If pt.X < area.Left AndAlso pt.Y < area.Top Then Return HitKind.Corner
            If pt.X >= area.Right OrElse pt.Y >= area.Bottom Then Return HitKind.None
            If pt.Y < area.Top Then
                Dim hb = Bands(s.ColumnHeader.RowCount, Function(i) s.ColumnHeader.ownRows(i).Height, Function(i) s.ColumnHeader.ownRows(i).Visible, 0, 0, 0, area.Top).Find(Function(b) pt.Y >= b.Pos AndAlso pt.Y < b.Pos + b.Size)
                Dim cb = ColBands(s, s.leftCol, area).Find(Function(b) pt.X >= b.Pos AndAlso pt.X < b.Pos + b.Size)
                If cb Is Nothing Then Return HitKind.None
                r = If(hb Is Nothing, 0, hb.Index) : c = cb.Index
                Return HitKind.ColumnHeader
            End If
            Dim rb = RowBands(s, s.topRow, area).Find(Function(b) pt.Y >= b.Pos AndAlso pt.Y < b.Pos + b.Size)
            If rb Is Nothing Then Return HitKind.None
            r = rb.Index
            If pt.X < area.Left Then
                c = 0
                Return HitKind.RowHeader
            End If
            Dim cb2 = ColBands(s, s.leftCol, area).Find(Function(b) pt.X >= b.Pos AndAlso pt.X < b.Pos + b.Size)
            If cb2 Is Nothing Then r = -1 : Return HitKind.None
            c = cb2.Index
            Return HitKind.Cell
        End Function

        ''' <summary>Column whose border (the resize spot) is under the point on the column header, or -1.</summary>
        Private Function BorderColumn(pt As Point) As Integer
            Dim s = ActiveSheet
            If s Is Nothing Then Return -1
            Dim area = DataRect()
            If pt.Y >= area.Top OrElse pt.X < area.Left Then Return -1
            Dim b = ColBands(s, s.leftCol, area).Find(Function(x) Math.Abs(pt.X - (x.Pos + x.Size)) <= 3)
            Return If(b Is Nothing OrElse Not s.ownCols(b.Index).Resizable, -1, b.Index)
        End Function

        Private Function CellBounds(r As Integer, c As Integer) As Rectangle
            Dim s = ActiveSheet
            Dim area = DataRect()
            Dim rb = RowBands(s, s.topRow, area).Find(Function(b) b.Index = r)
            Dim cb = ColBands(s, s.leftCol, area).Find(Function(b) b.Index = c)
            If rb Is Nothing OrElse cb Is Nothing Then Return Rectangle.Empty
            Return New Rectangle(cb.Pos, rb.Pos, cb.Size, rb.Size)
        End Function

        ' ---- Mouse ----

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim s = ActiveSheet
            If s Is Nothing Then Return
            Dim bc = BorderColumn(e.Location)
            If bc >= 0 AndAlso e.Button = MouseButtons.Left Then resizeCol = bc : resizeX = e.X : Return
            Dim r, c As Integer
            Dim kind = HitTest(e.Location, r, c)
            If kind = HitKind.SheetTab Then
                Dim ta As New SheetTabClickEventArgs(r)
                RaiseEvent SheetTabClick(Me, ta)
                If Not ta.Cancel Then ActiveSheetIndex = r
                Return
            End If
            If kind = HitKind.None OrElse kind = HitKind.Corner Then Return
            StopCellEditing()
            Dim args As New CellClickEventArgs(s, r, c, e.X, e.Y, e.Button, kind = HitKind.ColumnHeader, kind = HitKind.RowHeader)
            RaiseEvent CellClick(Me, args)
            If args.Cancel OrElse e.Button <> MouseButtons.Left Then Return
            Select Case kind
                Case HitKind.ColumnHeader
                    If s.ownCols(c).AllowAutoSort Then
                        s.SortRows(c, s.ownCols(c).SortIndicator <> SortIndicator.Ascending, True)
                    ElseIf s.OperationMode = OperationMode.Normal Then
                        s.selections.Clear() : s.selections.Add(New CellRange(-1, c, -1, 1)) : Invalidate()
                    End If
                Case HitKind.RowHeader
                    If MoveActive(r, s.actCol, False) Then
                        s.selections.Clear() : s.selections.Add(New CellRange(r, -1, 1, -1)) : Invalidate()
                        If AllowRowMove Then dragRow = r
                    End If
                Case HitKind.Cell
                    If (ModifierKeys And Keys.Control) <> 0 AndAlso s.SelectionPolicy = SelectionPolicy.MultiRange Then
                        s.selections.Add(New CellRange(r, c, 1, 1))
                        If Not MoveActive(r, c, True) Then Return
                    ElseIf Not MoveActive(r, c, (ModifierKeys And Keys.Shift) <> 0) Then
                        Return
                    End If
                    ClickCell(s, r, c)
            End Select
        End Sub

        ''' <summary>Flips a check box, raises ButtonClicked for a button, opens a combo's list.</summary>
        Private Sub ClickCell(s As SheetView, r As Integer, c As Integer)
            Dim ct = s.Style(r, c).CellType
            If TypeOf ct Is CheckBoxCellType AndAlso CanEdit(s, r, c) Then
                Dim d = s.Data(r, c, True)
                d.Value = Not (d.Value IsNot Nothing AndAlso Not IsDBNull(d.Value) AndAlso CheckBoxCellType.ToBool(d.Value))
                Invalidate()
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(s, Nothing, r, c))
            ElseIf TypeOf ct Is ButtonCellType AndAlso Not (s.Protect AndAlso s.Style(r, c).Locked) Then
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(s, Nothing, r, c))
            ElseIf TypeOf ct Is ComboBoxCellType AndAlso CanEdit(s, r, c) Then
                StartEditing(Nothing)
                Dim cb = TryCast(editor, ComboBox)
                If cb IsNot Nothing Then cb.DroppedDown = True
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim s = ActiveSheet
            If s Is Nothing Then Return
            If resizeCol >= 0 Then
                Dim col = s.ownCols(resizeCol)
                col.Width = Math.Max(4, col.Width + e.X - resizeX)
                resizeX = e.X
                LayoutChanged()
                Return
            End If
            Cursor = If(BorderColumn(e.Location) >= 0, Cursors.VSplit, Cursors.Default)
            Dim r, c As Integer
            Dim kind = HitTest(e.Location, r, c)
            If e.Button = MouseButtons.Left AndAlso dragRow < 0 AndAlso kind = HitKind.Cell AndAlso editor Is Nothing AndAlso
               (r <> s.actRow OrElse c <> s.actCol) AndAlso s.SelectionPolicy <> SelectionPolicy.Single Then
                s.selections.Clear()
                s.selections.Add(New CellRange(Math.Min(anchorRow, r), Math.Min(anchorCol, c), Math.Abs(anchorRow - r) + 1, Math.Abs(anchorCol - c) + 1))
                Invalidate()
            End If
            ' Fixed, FixedFocusOnly, Floating and FloatingFocusOnly all behave alike here: the tip
            ' is shown beside the mouse for 5 seconds, and focus is not checked. Unlike the
            ' library, no policy shows the tip at a fixed spot.
            If tipPolicy <> TextTipPolicy.Off AndAlso (r <> tipCell.Y OrElse c <> tipCell.X) Then
                tipCell = New Point(c, r)
                tip.Hide(Me)
                If kind = HitKind.Cell OrElse kind = HitKind.ColumnHeader OrElse kind = HitKind.RowHeader Then
                    Dim ta As New TextTipFetchEventArgs(s, r, c, kind = HitKind.ColumnHeader, kind = HitKind.RowHeader)
                    If kind = HitKind.Cell Then
                        Dim t = s.GetText(r, c)
                        ta.TipText = t
                        ' The overflow test measures with the control's Font against the column's
                        ' width, not with the cell's own font. So with FloatingOnOverflow, a cell
                        ' whose style sets a larger font can overflow without showing a tip.
                        ta.ShowTip = tipPolicy <> TextTipPolicy.FloatingOnOverflow OrElse TextRenderer.MeasureText(t, Font).Width > s.ownCols(c).Width
                    End If
                    RaiseEvent TextTipFetch(Me, ta)
                    If ta.ShowTip AndAlso ta.TipText <> "" Then tip.Show(ta.TipText, Me, e.X + 12, e.Y + 18, 5000)
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If resizeCol >= 0 Then
                Dim c = resizeCol
                resizeCol = -1
                RaiseEvent ColumnWidthChanged(Me, New ColumnWidthChangedEventArgs(c))
                Return
            End If
            ' Only the single row pressed on the row header is moved, and only by removing it from
            ' and reinserting it into ownRows. The event therefore always reports a count of 1.
            If dragRow >= 0 Then
                Dim r, c As Integer
                Dim fromRow = dragRow
                dragRow = -1
                If HitTest(e.Location, r, c) = HitKind.RowHeader AndAlso r <> fromRow Then
                    Dim s = ActiveSheet
                    Dim row = s.ownRows(fromRow)
                    s.ownRows.RemoveAt(fromRow)
                    s.ownRows.Insert(r, row)
                    s.SetActiveCell(r, s.actCol)
                    RaiseEvent RowDragMoveCompleted(Me, New DragMoveCompletedEventArgs(s, fromRow, r, 1))
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim s = ActiveSheet
            Dim r, c As Integer
            Dim kind = HitTest(e.Location, r, c)
            If s Is Nothing OrElse kind = HitKind.None OrElse kind = HitKind.Corner OrElse kind = HitKind.SheetTab Then Return
            If kind = HitKind.ColumnHeader AndAlso BorderColumn(e.Location) >= 0 Then Return
            Dim args As New CellClickEventArgs(s, r, c, e.X, e.Y, e.Button, kind = HitKind.ColumnHeader, kind = HitKind.RowHeader)
            RaiseEvent CellDoubleClick(Me, args)
            If args.Cancel OrElse kind <> HitKind.Cell OrElse e.Button <> MouseButtons.Left Then Return
            Dim ct = s.Style(r, c).CellType
            If editor Is Nothing AndAlso r = s.actRow AndAlso c = s.actCol AndAlso Not (TypeOf ct Is CheckBoxCellType OrElse TypeOf ct Is ButtonCellType) Then StartEditing(Nothing)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim s = ActiveSheet
            If s IsNot Nothing Then ScrollTo(s, Math.Max(0, s.topRow - Math.Sign(e.Delta) * 3), -1)
        End Sub

        ' ---- Moving the active cell ----

        ''' <summary>LeaveCell (cancelable) -> move -> EnterCell. True when moved.</summary>
        Private Function MoveActive(r As Integer, c As Integer, extend As Boolean) As Boolean
            Dim s = ActiveSheet
            If s Is Nothing OrElse s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return False
            r = Math.Max(0, Math.Min(r, s.RowCount - 1))
            c = Math.Max(0, Math.Min(c, s.ColumnCount - 1))
            StopCellEditing()
            If r <> s.actRow OrElse c <> s.actCol Then
                If s.actRow >= 0 AndAlso s.actCol >= 0 Then
                    Dim la As New LeaveCellEventArgs(s, s.actRow, s.actCol, r, c)
                    RaiseEvent LeaveCell(Me, la)
                    If la.Cancel Then Return False
                End If
                s.actRow = r : s.actCol = c
                RaiseEvent EnterCell(Me, New EnterCellEventArgs(s, r, c))
            End If
            If extend AndAlso s.SelectionPolicy <> SelectionPolicy.Single Then
                s.selections.Clear()
                s.selections.Add(New CellRange(Math.Min(anchorRow, r), Math.Min(anchorCol, c), Math.Abs(anchorRow - r) + 1, Math.Abs(anchorCol - c) + 1))
            Else
                s.selections.Clear()
                anchorRow = r : anchorCol = c
            End If
            EnsureVisible(r, c)
            Invalidate()
            Return True
        End Function

        ' ---- Editing ----

        Private Shared Function CanEdit(s As SheetView, r As Integer, c As Integer) As Boolean
            If s.OperationMode = OperationMode.ReadOnly OrElse s.OperationMode = OperationMode.SingleSelect OrElse
               s.OperationMode = OperationMode.MultiSelect OrElse s.OperationMode = OperationMode.ExtendedSelect Then Return False
            Dim st = s.Style(r, c)
            If s.Protect AndAlso st.Locked Then Return False
            Return st.CellType Is Nothing OrElse st.CellType.CanEdit
        End Function

        ''' <summary>Opens an editor (text box or combo) over the active cell.</summary>
        Private Sub StartEditing(initial As String)
            Dim s = ActiveSheet
            If s Is Nothing OrElse editor IsNot Nothing OrElse s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return
            Dim r = s.actRow, c = s.actCol
            If r < 0 OrElse c < 0 OrElse Not CanEdit(s, r, c) Then Return
            Dim st = s.Style(r, c)
            EnsureVisible(r, c)
            editRow = r : editCol = c
            Dim cct = TryCast(st.CellType, ComboBoxCellType)
            If cct IsNot Nothing Then
                Dim cb As New EditorCombo(Me) With {.DropDownStyle = If(cct.Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList), .MaxDropDownItems = Math.Max(1, cct.MaxDrop)}
                cb.Items.AddRange(cct.Items)
                If cct.ListWidth > 0 Then cb.DropDownWidth = cct.ListWidth
                Dim cur = s.GetText(r, c)
                cb.SelectedIndex = Array.IndexOf(cct.Items, cur)
                If cct.Editable Then cb.Text = If(initial, cur)
                AddHandler cb.SelectedIndexChanged, Sub()
                                                        If editor Is cb Then s.SetText(editRow, editCol, cb.Text) : RaiseEvent ComboSelChange(Me, New EditorNotifyEventArgs(s, cb, editRow, editCol))
                                                    End Sub
                AddHandler cb.DropDownClosed, Sub()
                                                  If editor Is cb Then
                                                      s.SetText(editRow, editCol, cb.Text)
                                                      RaiseEvent ComboCloseUp(Me, New EditorNotifyEventArgs(s, cb, editRow, editCol))
                                                  End If
                                              End Sub
                AddHandler cb.TextChanged, Sub() If editor Is cb Then RaiseEvent EditChange(Me, New EditorNotifyEventArgs(s, cb, editRow, editCol))
                editor = cb
            Else
                Dim tct = TryCast(st.CellType, TextCellType)
                Dim tb As New EditorBox(Me) With {.BorderStyle = BorderStyle.None,
                    .Multiline = tct IsNot Nothing AndAlso tct.Multiline,
                    .MaxLength = If(tct IsNot Nothing AndAlso tct.MaxLength > 0, tct.MaxLength, 32767)}
                If tct IsNot Nothing AndAlso tct.CharacterSet = CharacterSet.Numeric Then AddHandler tb.KeyPress, Sub(o, ke) If Not Char.IsControl(ke.KeyChar) AndAlso Not Char.IsDigit(ke.KeyChar) Then ke.Handled = True
                Dim v = s.Data(r, c, False)?.Value
                tb.Text = If(initial, If(TypeOf st.CellType Is NumberCellType AndAlso v IsNot Nothing, Convert.ToString(v), s.GetText(r, c)))
                tb.SelectionStart = tb.TextLength
                If initial Is Nothing Then tb.SelectAll()
                AddHandler tb.TextChanged, Sub() If editor Is tb Then RaiseEvent EditChange(Me, New EditorNotifyEventArgs(s, tb, editRow, editCol))
                editor = tb
            End If
            editor.Font = If(st.Font, Font)
            editor.BackColor = Nz(st.BackColor, SystemColors.Window)
            editor.ForeColor = Nz(st.ForeColor, SystemColors.WindowText)
            PlaceEditor()
            Controls.Add(editor)
            editor.Focus()
            RaiseEvent EditModeOn(Me, EventArgs.Empty)
        End Sub

        Private Sub PlaceEditor()
            If editor Is Nothing Then Return
            Dim rect = CellBounds(editRow, editCol)
            editor.Visible = Not rect.IsEmpty
            If Not rect.IsEmpty Then editor.SetBounds(rect.Left + 1, rect.Top + 1, rect.Width - 2, rect.Height - 2)
        End Sub

        ''' <summary>While editing, puts the editor's text into the cell and ends the edit.</summary>
        Public Sub StopCellEditing()
            EndEditing(True)
        End Sub

        ''' <summary>Drops an edit open on this sheet when its rows are replaced (reload, DataSource, row count).</summary>
        Friend Sub CancelEditOf(s As SheetView)
            If editor IsNot Nothing AndAlso ActiveSheet Is s Then EndEditing(False)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            StopCellEditing()
            MyBase.OnLeave(e)
        End Sub

        Private Sub EndEditing(commit As Boolean)
            If editor Is Nothing Then Return
            Dim ed = editor
            Dim s = ActiveSheet
            editor = Nothing
            If commit AndAlso s IsNot Nothing Then s.SetText(editRow, editCol, ed.Text)
            Dim hadFocus = ed.ContainsFocus
            Controls.Remove(ed)
            If IsHandleCreated Then BeginInvoke(New Action(AddressOf ed.Dispose)) Else ed.Dispose()
            If hadFocus Then Focus()
            Invalidate()
            RaiseEvent EditModeOff(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Text box used while editing.</summary>
        Private Class EditorBox
            Inherits TextBox
            Private ReadOnly owner As FpSpread
            Public Sub New(owner As FpSpread)
                Me.owner = owner
            End Sub
            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
                If owner.EditorKey(keyData, Multiline) Then Return True
                Return MyBase.ProcessCmdKey(msg, keyData)
            End Function
        End Class

        ''' <summary>Combo used while editing (keys go to the combo while its list is open).</summary>
        Private Class EditorCombo
            Inherits ComboBox
            Private ReadOnly owner As FpSpread
            Public Sub New(owner As FpSpread)
                Me.owner = owner
            End Sub
            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
                If Not DroppedDown AndAlso owner.EditorKey(keyData, False) Then Return True
                Return MyBase.ProcessCmdKey(msg, keyData)
            End Function
        End Class

        ' ---- Keys ----

        Private Shared Function IsNavKey(k As Keys) As Boolean
            Select Case k And Keys.KeyCode
                Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return False
        End Function

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return IsNavKey(keyData) OrElse MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Keys from the editor: Enter/Tab/Esc/Up/Down (Enter not when multiline).</summary>
        Private Function EditorKey(keyData As Keys, multiline As Boolean) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter
                    If multiline AndAlso (keyData And Keys.Shift) <> 0 Then Return False
                Case Keys.Tab, Keys.Escape, Keys.Up, Keys.Down, Keys.Insert, Keys.F1 To Keys.F12
                Case Else
                    Return False
            End Select
            Return ProcessKey(keyData, True)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If ProcessKey(e.KeyData, False) Then e.Handled = True
        End Sub

        ''' <summary>Raises DialogKey and KeyDown, then (if not handled) does the input map's action.</summary>
        Private Function ProcessKey(keyData As Keys, fromEditor As Boolean) As Boolean
            Dim kc = keyData And Keys.KeyCode
            Dim s = ActiveSheet
            If s Is Nothing Then Return False
            Dim before = New Point(s.actCol, s.actRow)
            If fromEditor Then
                ' Keys while editing come as DialogKey; Enter/Tab/Up/Down put the value into the cell first.
                If kc = Keys.Enter OrElse kc = Keys.Tab OrElse kc = Keys.Up OrElse kc = Keys.Down Then StopCellEditing()
                Dim dk As New DialogKeyEventArgs(keyData)
                RaiseEvent DialogKey(Me, dk)
                If dk.Handled Then Return True
            Else
                ' Keys when not editing come as KeyDown.
                Dim ke As New KeyEventArgs(keyData)
                MyBase.OnKeyDown(ke)
                If ke.Handled Then Return True
            End If
            ' If a handler moved the active cell itself, the default move is skipped.
            If ActiveSheet IsNot s OrElse before <> New Point(s.actCol, s.actRow) Then Return True
            Dim act = FindAction(keyData, fromEditor)
            If act Is Nothing Then Return False
            DoAction(CType(act, SpreadActions))
            Return True
        End Function

        Private Shared Function MapKey(mode As InputMapMode, op As OperationMode) As Integer
            Return CInt(mode) * 16 + CInt(op)
        End Function

        Public Sub SetInputMap(mode As InputMapMode, operationMode As OperationMode, map As InputMap)
            inputMaps(MapKey(mode, operationMode)) = map
        End Sub

        ''' <summary>
        ''' The map returned starts empty when it is first requested. The default key bindings live
        ''' in FindAction, not in the map, so Get on a default key returns Nothing here. In the
        ''' library, the returned map already holds those defaults.
        ''' </summary>
        Public Function GetInputMap(mode As InputMapMode) As InputMap
            Return GetInputMap(mode, If(ActiveSheet Is Nothing, OperationMode.Normal, ActiveSheet.OperationMode))
        End Function

        ''' <summary>
        ''' The map is created and stored on first request, so a later Put on it takes effect at
        ''' once. FindAction consults the stored map before its built-in defaults, which lets an
        ''' entry put here override a default key.
        ''' </summary>
        Public Function GetInputMap(mode As InputMapMode, operationMode As OperationMode) As InputMap
            Dim k = MapKey(mode, operationMode)
            If Not inputMaps.ContainsKey(k) Then inputMaps(k) = New InputMap
            Return inputMaps(k)
        End Function

        ''' <summary>Looks in the input maps set, else the default key action.</summary>
        Private Function FindAction(keyData As Keys, editing As Boolean) As Object
            Dim s = ActiveSheet
            If s Is Nothing Then Return Nothing
            Dim ks As New Keystroke(keyData And Keys.KeyCode, keyData And Keys.Modifiers)
            Dim map As InputMap = Nothing
            ' While the editor has focus, the WhenAncestorOfFocused map is used; otherwise the
            ' WhenFocused map is used. A map's Parent chain is followed by InputMap.Get, but the
            ' built-in defaults below apply only when no map gives an action.
            If inputMaps.TryGetValue(MapKey(If(editing, InputMapMode.WhenAncestorOfFocused, InputMapMode.WhenFocused), s.OperationMode), map) Then
                Dim a = map.Get(ks)
                If a IsNot Nothing Then Return a
            End If
            Dim shift = (keyData And Keys.Shift) <> 0, ctrl = (keyData And Keys.Control) <> 0
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter : Return SpreadActions.MoveToNextRow
                Case Keys.Tab : Return If(shift, SpreadActions.MoveToPreviousColumnWrap, SpreadActions.MoveToNextColumnWrap)
                Case Keys.Escape : Return If(editing, SpreadActions.CancelEditing, Nothing)
                Case Keys.Up : Return If(shift, SpreadActions.ExtendToPreviousRow, SpreadActions.MoveToPreviousRow)
                Case Keys.Down : Return If(shift, SpreadActions.ExtendToNextRow, SpreadActions.MoveToNextRow)
                Case Keys.Left : Return If(shift, SpreadActions.ExtendToPreviousColumnVisual, SpreadActions.MoveToPreviousColumnVisual)
                Case Keys.Right : Return If(shift, SpreadActions.ExtendToNextColumnVisual, SpreadActions.MoveToNextColumnVisual)
                Case Keys.PageDown : Return SpreadActions.MoveToNextPageOfRows
                Case Keys.PageUp : Return SpreadActions.MoveToPreviousPageOfRows
                Case Keys.Home : Return If(ctrl, SpreadActions.MoveToFirstCell, SpreadActions.MoveToFirstColumn)
                Case Keys.End : Return If(ctrl, SpreadActions.MoveToLastCell, SpreadActions.MoveToLastColumn)
                Case Keys.F2 : Return SpreadActions.StartEditing
                Case Keys.Delete : Return If(editing, Nothing, SpreadActions.ClearCell)
                Case Keys.C : Return If(ctrl AndAlso Not editing, SpreadActions.ClipboardCopy, Nothing)
                Case Keys.X : Return If(ctrl AndAlso Not editing, SpreadActions.ClipboardCut, Nothing)
                Case Keys.V : Return If(ctrl AndAlso Not editing, SpreadActions.ClipboardPasteAll, Nothing)
            End Select
            Return Nothing
        End Function

        ''' <summary>Does the action bound to a key.</summary>
        Private Sub DoAction(act As SpreadActions)
            Dim s = ActiveSheet
            Dim r = s.actRow, c = s.actCol
            ' A page is the number of row bands drawn from the current top row, minus one. For
            ' example, 21 drawn rows give a page of 20. The same page size drives both
            ' PageUp/PageDown moves and page scrolls.
            Dim page = Math.Max(1, RowBands(s, s.topRow, DataRect()).Count - 1)
            Dim name = act.ToString()
            Dim extend = name.StartsWith("Extend")
            Select Case act
                Case SpreadActions.None
                Case SpreadActions.MoveToNextRow, SpreadActions.ExtendToNextRow : MoveActive(NextVisible(s, r, 1, True), c, extend)
                Case SpreadActions.MoveToPreviousRow, SpreadActions.ExtendToPreviousRow : MoveActive(NextVisible(s, r, -1, True), c, extend)
                Case SpreadActions.MoveToNextColumn, SpreadActions.MoveToNextColumnVisual, SpreadActions.ExtendToNextColumnVisual
                    MoveActive(r, NextVisible(s, c, 1, False), extend)
                Case SpreadActions.MoveToPreviousColumn, SpreadActions.MoveToPreviousColumnVisual, SpreadActions.ExtendToPreviousColumnVisual
                    MoveActive(r, NextVisible(s, c, -1, False), extend)
                Case SpreadActions.MoveToNextColumnWrap
                    Dim nc = NextVisible(s, c, 1, False)
                    If nc = c AndAlso r < s.RowCount - 1 Then MoveActive(NextVisible(s, r, 1, True), NextVisible(s, -1, 1, False), False) Else MoveActive(r, nc, False)
                Case SpreadActions.MoveToPreviousColumnWrap
                    Dim nc = NextVisible(s, c, -1, False)
                    If nc = c AndAlso r > 0 Then MoveActive(NextVisible(s, r, -1, True), NextVisible(s, s.ColumnCount, -1, False), False) Else MoveActive(r, nc, False)
                Case SpreadActions.MoveToFirstColumn, SpreadActions.ExtendToFirstColumn : MoveActive(r, 0, extend)
                Case SpreadActions.MoveToLastColumn, SpreadActions.ExtendToLastColumn : MoveActive(r, s.ColumnCount - 1, extend)
                Case SpreadActions.MoveToFirstCell, SpreadActions.ExtendToFirstCell : MoveActive(0, 0, extend)
                Case SpreadActions.MoveToLastCell, SpreadActions.ExtendToLastCell : MoveActive(s.RowCount - 1, s.ColumnCount - 1, extend)
                Case SpreadActions.MoveToNextPageOfRows, SpreadActions.ExtendToNextPageOfRows : MoveActive(r + page, c, extend)
                Case SpreadActions.MoveToPreviousPageOfRows, SpreadActions.ExtendToPreviousPageOfRows : MoveActive(r - page, c, extend)
                ' A page of columns is a fixed 5 columns here, whereas the library moves by the
                ' number of columns visible in the viewport. MoveActive clamps the result, so from
                ' column 2 of a 4-column sheet the active cell lands on column 3.
                Case SpreadActions.MoveToNextPageOfColumns, SpreadActions.ExtendToNextPageOfColumns : MoveActive(r, c + 5, extend)
                Case SpreadActions.MoveToPreviousPageOfColumns, SpreadActions.ExtendToPreviousPageOfColumns : MoveActive(r, c - 5, extend)
                Case SpreadActions.ScrollToNextRow : ScrollTo(s, s.topRow + 1, -1)
                Case SpreadActions.ScrollToPreviousRow : ScrollTo(s, s.topRow - 1, -1)
                Case SpreadActions.ScrollToNextPageOfRows : ScrollTo(s, s.topRow + page, -1)
                Case SpreadActions.ScrollToPreviousPageOfRows : ScrollTo(s, Math.Max(0, s.topRow - page), -1)
                ' ScrollToNextPageOfColumns scrolls by one column, exactly like
                ' ScrollToNextColumnVisual. The library scrolls by a full page of visible columns.
                ' The same holds for the previous-page action on the next line.
                Case SpreadActions.ScrollToNextColumnVisual, SpreadActions.ScrollToNextPageOfColumns : ScrollTo(s, -1, s.leftCol + 1)
                Case SpreadActions.ScrollToPreviousColumnVisual, SpreadActions.ScrollToPreviousPageOfColumns : ScrollTo(s, -1, Math.Max(0, s.leftCol - 1))
                Case SpreadActions.ScrollToFirstColumn : ScrollTo(s, -1, 0)
                Case SpreadActions.ScrollToLastColumn : ScrollTo(s, -1, s.ColumnCount - 1)
                Case SpreadActions.ScrollToFirstCell : ScrollTo(s, 0, 0)
                Case SpreadActions.ScrollToLastCell : ScrollTo(s, s.RowCount - 1, s.ColumnCount - 1)
                ' StartEditingFormula and ShowSubEditor both just open the ordinary editor on the
                ' active cell. No formula editing and no sub-editor dialog is offered, unlike the
                ' library.
                Case SpreadActions.StartEditing, SpreadActions.StartEditingFormula, SpreadActions.ShowSubEditor : StartEditing(Nothing)
                Case SpreadActions.ComboShowList
                    StartEditing(Nothing)
                    Dim cb = TryCast(editor, ComboBox)
                    If cb IsNot Nothing Then cb.DroppedDown = True
                Case SpreadActions.StopEditing : StopCellEditing()
                Case SpreadActions.CancelEditing : EndEditing(False)
                Case SpreadActions.ClearCell : ForSelected(Sub(rr, cc) s.Data(rr, cc, True).Value = Nothing)
                Case SpreadActions.DateTimeNow : ForSelected(Sub(rr, cc) s.Data(rr, cc, True).Value = Date.Now)
                ' ClipboardCopyAsString behaves the same as ClipboardCopy. Only the first selected
                ' range is copied, as displayed text with tabs between cells and CRLF after each
                ' row; any other ranges of a multi-range selection are left out.
                Case SpreadActions.ClipboardCopy, SpreadActions.ClipboardCopyAsString : CopySelection()
                Case SpreadActions.ClipboardCut
                    CopySelection()
                    ForSelected(Sub(rr, cc) s.Data(rr, cc, True).Value = Nothing)
                ' Pasting writes the clipboard text only, starting at the active cell whatever the
                ' selection is. Cells past the sheet's end, and cells that CanEdit rejects, are
                ' skipped, and no styles or formulas are pasted.
                Case SpreadActions.ClipboardPasteAll : Paste()
                Case SpreadActions.SelectRow : s.selections.Clear() : s.selections.Add(New CellRange(r, -1, 1, -1))
                Case SpreadActions.SelectColumn : s.selections.Clear() : s.selections.Add(New CellRange(-1, c, -1, 1))
                Case SpreadActions.SelectSheet : s.selections.Clear() : s.selections.Add(New CellRange(-1, -1, -1, -1))
                Case SpreadActions.Undo, SpreadActions.Redo
                    ' No undo history is kept: the key is only consumed.
            End Select
            Invalidate()
        End Sub

        Private Shared Function NextVisible(s As SheetView, i As Integer, dir As Integer, rows As Boolean) As Integer
            Dim n = If(rows, s.RowCount, s.ColumnCount)
            Dim j = i + dir
            Do While j >= 0 AndAlso j < n
                If If(rows, s.ownRows(j).Visible, s.ownCols(j).Visible) Then Return j
                j += dir
            Loop
            Return Math.Max(0, Math.Min(i, n - 1))
        End Function

        ''' <summary>For each editable cell of the selection (or the active cell).</summary>
        Private Sub ForSelected(act As Action(Of Integer, Integer))
            Dim s = ActiveSheet
            For Each rg In SelectedRanges(s)
                For r = Math.Max(0, rg.Row) To If(rg.Row < 0, s.RowCount, rg.Row + rg.RowCount) - 1
                    For c = Math.Max(0, rg.Column) To If(rg.Column < 0, s.ColumnCount, rg.Column + rg.ColumnCount) - 1
                        If r < s.RowCount AndAlso c < s.ColumnCount AndAlso CanEdit(s, r, c) Then act(r, c)
                    Next
                Next
            Next
        End Sub

        Private Shared Function SelectedRanges(s As SheetView) As List(Of CellRange)
            If s.selections.Count > 0 Then Return s.selections.ToList()
            If s.actRow < 0 OrElse s.actCol < 0 Then Return New List(Of CellRange)
            Return New List(Of CellRange) From {New CellRange(s.actRow, s.actCol, 1, 1)}
        End Function

        Private Sub CopySelection()
            Dim s = ActiveSheet
            Dim ranges = SelectedRanges(s)
            If ranges.Count = 0 Then Return
            Dim rg = ranges(0)
            Dim sb As New System.Text.StringBuilder
            For r = Math.Max(0, rg.Row) To If(rg.Row < 0, s.RowCount, rg.Row + rg.RowCount) - 1
                Dim cells As New List(Of String)
                For c = Math.Max(0, rg.Column) To If(rg.Column < 0, s.ColumnCount, rg.Column + rg.ColumnCount) - 1
                    cells.Add(s.GetText(r, c))
                Next
                sb.Append(String.Join(vbTab, cells)).Append(vbCrLf)
            Next
            If sb.Length > 0 Then Clipboard.SetText(sb.ToString())
        End Sub

        Private Sub Paste()
            Dim s = ActiveSheet
            If Not Clipboard.ContainsText() Then Return
            Dim lines = Clipboard.GetText().Replace(vbCrLf, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
            For i = 0 To lines.Length - 1
                Dim parts = lines(i).Split(ChrW(9))
                For j = 0 To parts.Length - 1
                    Dim r = s.actRow + i, c = s.actCol + j
                    If r < s.RowCount AndAlso c < s.ColumnCount AndAlso CanEdit(s, r, c) Then s.SetText(r, c, parts(j))
                Next
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse editor IsNot Nothing Then Return
            Dim s = ActiveSheet
            If s Is Nothing OrElse s.actRow < 0 OrElse s.actCol < 0 OrElse Not CanEdit(s, s.actRow, s.actCol) Then Return
            Dim ct = s.Style(s.actRow, s.actCol).CellType
            If TypeOf ct Is CheckBoxCellType Then
                If e.KeyChar = " "c Then ClickCell(s, s.actRow, s.actCol)
                Return
            End If
            StartEditing(e.KeyChar.ToString())
            e.Handled = True
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
