Imports System.Drawing
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports cspModCommon.modCommon

Namespace cspModComSpread

    ''' <summary>그리드(FpSpread) 공통 도우미: 셀 찾기, 병합, 테두리, 정렬, 찾기, 엑셀 저장, 인쇄.</summary>
    Public Module modComSpread

        ''' <summary>
        ''' 행(번호 또는 행 머리글 글자)과 열(번호 또는 열 머리글 글자/Tag)로 셀을 찾는다.
        ''' 글자가 어느 머리글에도 없으면 Nothing.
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

        ' 열 머리글 (어느 머리글 줄이든) 글자나 열 Tag 가 label 인 열 번호, 없으면 -1
        Private Function ColumnOf(sheet As SheetView, label As String) As Integer
            For c As Integer = 0 To sheet.ColumnCount - 1
                If sheet.Columns(c).Label = label OrElse Convert.ToString(sheet.Columns(c).Tag) = label Then Return c
                For h As Integer = 0 To sheet.ColumnHeader.RowCount - 1
                    If sheet.ColumnHeader.Cells(h, c).Text = label Then Return c
                Next
            Next
            Return -1
        End Function

        ''' <summary>폼 안의 모든 그리드에 화살표 커서를 건다 (커서가 글자를 가리지 않게).</summary>
        Public Sub SpreadSetCursor(owner As Control)
            For Each ctl As Control In owner.Controls
                If TypeOf ctl Is FpSpread Then ctl.Cursor = Cursors.Arrow
                If ctl.HasChildren Then SpreadSetCursor(ctl)
            Next
        End Sub

        ''' <summary>저장할 곳을 물어 그리드를 엑셀(.xls) 파일로 저장한다. withHeaders 면 열 머리글도 쓴다.</summary>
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

        ''' <summary>셀을 병합한다 (행, 열, 행 수, 열 수).</summary>
        Public Sub AddSpanCells(sheet As SheetView, row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            sheet.AddSpanCell(row, column, rowCount, columnCount)
        End Sub

        ''' <summary>셀을 병합하고 값, 글꼴(Nothing 이면 그대로), 정렬을 넣는다.</summary>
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
        ''' 범위(r1, c1 ~ r2, c2)의 셀마다 고른 변(왼쪽, 위, 오른쪽, 아래)에 선을 긋는다.
        ''' 선이 Nothing 이면 얇은 검은 선, 고르지 않은 변은 그대로 둔다.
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
        ''' 검색칸(ctl)을 그리드의 열 머리글 위에 그 열 크기로 올려 놓는다.
        ''' headerRow 가 0 이상이면 그 머리글 줄에만, -1 이면 머리글 전체 높이로.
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
        ''' 지금 시트의 한 열에서 글자를 찾아 그 행으로 간다. exact 면 같은 글자만, 아니면 포함하는 글자.
        ''' fromNext 면 지금 행 다음부터 찾는다. 찾으면 True.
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

        ''' <summary>열 머리글을 누르면 그 열로 정렬한다 (누를 때마다 오름/내림 바꿈).</summary>
        Public Sub SpreadSort(spr As FpSpread, e As CellClickEventArgs)
            If Not e.ColumnHeader OrElse e.Column < 0 Then Return
            Dim sv As SheetView = spr.ActiveSheet
            Dim ascending As Boolean = sv.Columns(e.Column).SortIndicator <> SortIndicator.Ascending
            For Each col As Column In sv.Columns
                col.SortIndicator = SortIndicator.None
            Next
            sv.SortRows(e.Column, ascending, True)
        End Sub

        ''' <summary>오른쪽 단추로 누른 데이터 셀을 활성 셀로 만든다 (오른쪽 메뉴가 그 행에 듣게).</summary>
        Public Sub SetActiveCell_RClick(spr As FpSpread, e As CellClickEventArgs)
            If e.Button <> MouseButtons.Right OrElse e.ColumnHeader OrElse e.RowHeader OrElse e.Row < 0 Then Return
            spr.ActiveSheet.SetActiveCell(e.Row, Math.Max(0, e.Column))
        End Sub

        ''' <summary>시트에 셀 두 개 이상을 덮는 블록 선택이 있으면 True.</summary>
        Public Function IsBlockedSpread(spr As FpSpread, sheetIndex As Integer) As Boolean
            For Each cr As CellRange In spr.Sheets(sheetIndex).GetSelections()
                If cr.Row < 0 OrElse cr.Column < 0 OrElse cr.RowCount > 1 OrElse cr.ColumnCount > 1 Then Return True
            Next
            Return False
        End Function

        ''' <summary>선택된 블록들이 덮는 행 번호 (겹치지 않게, 오름차순).</summary>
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

        ''' <summary>시트를 인쇄한다 (sheetIndex 가 -1 이면 지금 시트). 인쇄 오류는 알림으로 보이고 넘어간다.</summary>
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
