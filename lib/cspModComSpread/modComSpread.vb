Imports System.Drawing
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports cspModCommon.modCommon

Namespace cspModComSpread

    ''' <summary>
    ''' Shared grid (FpSpread) helpers: find cells, span, borders, alignment, search, Excel save,
    ''' print.
    ''' </summary>
    Public Module modComSpread

        ''' <summary>
        ''' Finds a cell by row (number or row header text) and column (number or column header
        ''' text/Tag). Nothing when the text is in no header.
        ''' </summary>
        <Extension>
        Public Function CellX(sheet As SheetView, row As Object, column As Object) As Cell
            Dim r As Integer = -1, c As Integer = -1
            If TypeOf row Is String AndAlso Not IsNumeric(row) Then
                For i As Integer = 0 To sheet.RowCount - 1
                    If sheet.Rows(i).Label = CStr(row) Then r = i : Exit For
                Next
            Else
                r = CInt(row)
            End If
            If TypeOf column Is String AndAlso Not IsNumeric(column) Then
                c = ColumnOf(sheet, CStr(column))
            Else
                c = CInt(column)
            End If
            If r < 0 OrElse c < 0 Then Return Nothing
            Return sheet.Cells(r, c)
        End Function

        ' Number of the column whose header text (in any header row) or Tag is label, or -1
        Private Function ColumnOf(sheet As SheetView, label As String) As Integer
            For c As Integer = 0 To sheet.ColumnCount - 1
                If sheet.Columns(c).Label = label OrElse Convert.ToString(sheet.Columns(c).Tag) = label Then Return c
                For h As Integer = 0 To sheet.ColumnHeader.RowCount - 1
                    If sheet.ColumnHeader.Cells(h, c).Text = label Then Return c
                Next
            Next
            Return -1
        End Function

        ''' <summary>
        ''' Sets the arrow cursor on every grid of the form (so the cursor does not hide the text).
        ''' </summary>
        Public Sub SpreadSetCursor(owner As Control)
            For Each ctl As Control In owner.Controls
                If TypeOf ctl Is FpSpread Then ctl.Cursor = Cursors.Arrow
                If ctl.HasChildren Then SpreadSetCursor(ctl)
            Next
        End Sub

        ''' <summary>
        ''' Asks where to save and saves the grid as an Excel (.xls) file; withHeaders writes the
        ''' column headers too.
        ''' </summary>
        Public Function SaveExcel(fileName As String, spr As FpSpread, Optional withHeaders As Boolean = True) As Boolean
            Using dlg As New SaveFileDialog With {.Filter = "Excel 파일 (*.xls)|*.xls|모든 파일 (*.*)|*.*", .FileName = If(Path.HasExtension(fileName), fileName, fileName & ".xls")}
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
                Try
                    spr.SaveExcel(dlg.FileName, If(withHeaders, IncludeHeaders.ColumnHeadersCustomOnly, IncludeHeaders.None))
                    Msg(dlg.FileName & " 에 저장했습니다.", MessageBoxButtons.OK, 0, "")
                    Return True
                Catch ex As Exception
                    Msg("엑셀 저장 실패: " & ex.Message, MessageBoxButtons.OK, 1, "")
                    Return False
                End Try
            End Using
        End Function

        ''' <summary>Spans cells (row, column, row count, column count).</summary>
        Public Sub AddSpanCells(sheet As SheetView, row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            sheet.AddSpanCell(row, column, rowCount, columnCount)
        End Sub

        ''' <summary>Spans cells and sets value, font (Nothing keeps it) and alignment.</summary>
        Public Sub AddSpanSet(sheet As SheetView, row As Integer, column As Integer, rowCount As Integer, columnCount As Integer,
                              value As Object, font As Font, hAlign As CellHorizontalAlignment, vAlign As CellVerticalAlignment)
            sheet.AddSpanCell(row, column, rowCount, columnCount)
            With sheet.Cells(row, column)
                .Value = value
                If font IsNot Nothing Then .Font = font
                .HorizontalAlignment = hAlign
                .VerticalAlignment = vAlign
            End With
        End Sub

        ''' <summary>
        ''' Draws a line on the chosen sides (left, top, right, bottom) of every cell in the range
        ''' (r1, c1 ~ r2, c2). A Nothing line is a thin black one; sides not chosen stay as they
        ''' are.
        ''' </summary>
        Public Sub BorderSet(sheet As SheetView, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, side As ComplexBorderSide,
                             left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Dim line As ComplexBorderSide = If(side, New ComplexBorderSide(ComplexBorderSideStyle.ThinLine))
            For r As Integer = r1 To r2
                For c As Integer = c1 To c2
                    Dim old As ComplexBorder = TryCast(sheet.Cells(r, c).Border, ComplexBorder)
                    sheet.Cells(r, c).Border = New ComplexBorder(If(left, line, old?.Left), If(top, line, old?.Top),
                                                                 If(right, line, old?.Right), If(bottom, line, old?.Bottom))
                Next
            Next
        End Sub

        ''' <summary>
        ''' Puts the search box (ctl) over the grid's column header at that column's size.
        ''' A headerRow of 0 or more covers that header row only, -1 the whole header height.
        ''' </summary>
        Public Sub SprHeader_Ctrl(spr As FpSpread, column As Integer, ctl As Control, sheetIndex As Integer, Optional headerRow As Integer = -1)
            Dim sv As SheetView = spr.Sheets(sheetIndex)
            Dim x As Integer = 0, y As Integer = 0, h As Integer = 0
            If sv.RowHeader.Visible Then
                For i As Integer = 0 To sv.RowHeader.ColumnCount - 1
                    If sv.RowHeader.Columns(i).Visible Then x += CInt(sv.RowHeader.Columns(i).Width)
                Next
            End If
            Dim leftCol As Integer = spr.GetViewportLeftColumn(0)
            For c As Integer = 0 To column - 1
                If sv.Columns(c).Visible AndAlso (c < sv.FrozenColumnCount OrElse c >= leftCol) Then x += CInt(sv.Columns(c).Width)
            Next
            For i As Integer = 0 To sv.ColumnHeader.RowCount - 1
                If Not sv.ColumnHeader.Rows(i).Visible Then Continue For
                If headerRow < 0 OrElse i = headerRow Then h += CInt(sv.ColumnHeader.Rows(i).Height) Else If i < headerRow Then y += CInt(sv.ColumnHeader.Rows(i).Height)
            Next
            Dim pt As Point = spr.PointToScreen(New Point(x, y))
            ctl.Bounds = New Rectangle(If(ctl.Parent Is Nothing, pt, ctl.Parent.PointToClient(pt)), New Size(CInt(sv.Columns(column).Width), Math.Max(h, ctl.Height)))
            ctl.BringToFront()
        End Sub

        ''' <summary>
        ''' Finds text in one column of the current sheet and goes to its row: exact matches equal
        ''' text, otherwise containing text. fromNext starts after the current row. True when found.
        ''' </summary>
        Public Function SpreadSeek(spr As FpSpread, column As Integer, text As String, Optional exact As Boolean = False, Optional fromNext As Boolean = False) As Boolean
            Dim sv As SheetView = spr.ActiveSheet
            Dim key As String = Trim(text)
            If key = "" Then Return False
            For r As Integer = If(fromNext, sv.ActiveRowIndex + 1, 0) To sv.RowCount - 1
                Dim t As String = Trim(sv.Cells(r, column).Text)
                If If(exact, t = key, t.Contains(key)) Then
                    sv.SetActiveCell(r, column)
                    sv.AddSelection(r, -1, 1, -1)
                    spr.ShowActiveCell(Nothing, Nothing)
                    spr.Focus()
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' A click on a column header sorts by that column (each click toggles
        ''' ascending/descending).
        ''' </summary>
        Public Sub SpreadSort(spr As FpSpread, e As CellClickEventArgs)
            If Not e.ColumnHeader OrElse e.Column < 0 Then Return
            Dim sv As SheetView = spr.ActiveSheet
            Dim ascending As Boolean = sv.Columns(e.Column).SortIndicator <> SortIndicator.Ascending
            For Each col As Column In sv.Columns
                col.SortIndicator = SortIndicator.None
            Next
            sv.SortRows(e.Column, ascending, True)
        End Sub

        ''' <summary>
        ''' A right click makes the data cell the active cell (so the context menu acts on that
        ''' row).
        ''' </summary>
        Public Sub SetActiveCell_RClick(spr As FpSpread, e As CellClickEventArgs)
            If e.Button <> MouseButtons.Right OrElse e.ColumnHeader OrElse e.RowHeader OrElse e.Row < 0 Then Return
            spr.ActiveSheet.SetActiveCell(e.Row, Math.Max(0, e.Column))
        End Sub

        ''' <summary>True when the sheet has a block selection of two or more cells.</summary>
        Public Function IsBlockedSpread(spr As FpSpread, sheetIndex As Integer) As Boolean
            For Each cr As CellRange In spr.Sheets(sheetIndex).GetSelections()
                If cr.Row < 0 OrElse cr.Column < 0 OrElse cr.RowCount > 1 OrElse cr.ColumnCount > 1 Then Return True
            Next
            Return False
        End Function

        ''' <summary>Row numbers covered by the selected blocks (no repeats, ascending).</summary>
        Public Function GetSelectionRowList(sheet As SheetView) As List(Of Integer)
            Dim rows As New SortedSet(Of Integer)
            For Each cr As CellRange In sheet.GetSelections()
                Dim first As Integer = If(cr.Row < 0, 0, cr.Row)
                Dim last As Integer = If(cr.Row < 0, sheet.RowCount, cr.Row + cr.RowCount) - 1
                For r As Integer = first To Math.Min(last, sheet.RowCount - 1)
                    rows.Add(r)
                Next
            Next
            Return rows.ToList()
        End Function

        ''' <summary>
        ''' Prints the sheet (sheetIndex -1 is the current sheet). Print errors are shown and passed
        ''' over.
        ''' </summary>
        <Extension>
        Public Sub SafePrint(owner As FpSpread, spr As FpSpread, Optional sheetIndex As Integer = -1)
            Try
                spr.PrintSheet(If(sheetIndex < 0, spr.ActiveSheetIndex, sheetIndex))
            Catch ex As Exception
                Msg("인쇄하지 못했습니다: " & ex.Message, MessageBoxButtons.OK, 1, "")
            End Try
        End Sub
    End Module

End Namespace
