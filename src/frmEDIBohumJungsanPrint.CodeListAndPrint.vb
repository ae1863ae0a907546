' Loads one month of joined settlement records into sheets 2, 3 and 4 of sprJungsan and prints a
' given sheet. Each loader builds a SQL join of f0403 with one detail table on seven key columns,
' keeps rows whose first six characters of the notice date equal Ym, and fetches them with
' My_SELECT. It then fills the sheet while driving the progress bar through BarShow, BarValue per
' record and BarDispose. CodeList and F0406List use two sheet rows per record and SutakList uses
' one. JungsanPrint lends a sheet to a temporary spread, sets its print layout and header, and
' prints it.
Imports cspModCommon.modCommon
Partial Public Class frmEDIBohumJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Fills sheet 2 with two rows per record: a blue first row for the earlier values and a green
    ''' second row for the settled values. Ym is compared with LEFT(f0404_tymd, 6), so a value of
    ''' any other length than six matches no row and leaves the sheet empty.
    ''' </summary>
    Private Sub CodeList(Ym As String)
        Dim SqlStr As String : Dim dt As DataTable : Dim ii As Long : Dim totalCnt As Long : Dim i As Integer

        SqlStr = " SELECT * FROM f0403, f0404 "
        SqlStr = SqlStr & vbCrLf & " WHERE f0403_jchasu = f0404_jchasu "
        SqlStr = SqlStr & vbCrLf & " AND f0403_tymd = f0404_tymd "
        SqlStr = SqlStr & vbCrLf & " AND f0403_jupsuno = f0404_jupsuno "
        SqlStr = SqlStr & vbCrLf & " AND f0403_chilyun = f0404_chilyun "
        SqlStr = SqlStr & vbCrLf & " AND f0403_yeonno = f0404_yeonno "
        SqlStr = SqlStr & vbCrLf & " AND f0403_jilyun = f0404_jilyun "
        SqlStr = SqlStr & vbCrLf & " AND f0403_milyun = f0404_milyun "
        ' Backslashes are doubled and single quotes are doubled before Ym is placed inside the
        ' quoted SQL literal.
        SqlStr = SqlStr & vbCrLf & " AND LEFT(f0404_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        ' The sort keeps all lines of one receipt, sequence and key group together, with julno
        ' ordering the lines inside each group.
        SqlStr = SqlStr & vbCrLf & " ORDER BY f0404_jupsuno ASC, f0404_yeonno ASC, f0404_jilyun ASC, f0404_milyun ASC, f0404_julno ASC "
        dt = My_SELECT(myCon, SqlStr, "")
        ' With no rows the sheet is emptied, so rows from an earlier load do not stay visible, and
        ' the progress bar is never shown.
        If dt.Rows.Count = 0 Then
            sprJungsan.Sheets(2).RowCount = 0
            dt = Nothing
            Exit Sub
        End If

        ' BarShow is only reached when rows exist, and BarDispose at the end of the method closes
        ' the same bar.
        BarShow(sprJungsan, "")
        With sprJungsan.Sheets(2)
            ' Two sheet rows are reserved per record, e.g. 5 records give 10 rows and i runs 0 to
            ' 9. ii counts records for the progress bar, while i counts sheet rows.
            totalCnt = dt.Rows.Count : .RowCount = totalCnt * 2 : ii = 0 : i = 0

            For Each dtRow As DataRow In dt.Rows
                ' DoEvents lets the form repaint, including the progress bar, while a long result
                ' is being copied.
                Application.DoEvents() : ii = ii + 1
                .Cells(i, 0).Value = Trim((dtRow.Item("f0404_jupsuno") & ""))
                .Cells(i, 1).Value = Trim((dtRow.Item("f0404_yeonno") & ""))
                .Cells(i, 2).Value = Trim((dtRow.Item("f0404_jilyun") & ""))
                .Cells(i, 3).Value = Trim((dtRow.Item("f0404_milyun") & ""))
                .Cells(i, 4).Value = Trim((dtRow.Item("f0403_suname") & ""))
                .Cells(i, 5).Value = Trim((dtRow.Item("f0403_saupkiho") & ""))
                .Cells(i, 6).Value = Trim((dtRow.Item("f0403_jungno") & ""))
                .Cells(i, 7).Value = Trim((dtRow.Item("f0404_julno") & ""))
                .Cells(i, 8).Value = "이전심결"
                .Cells(i, 9).Value = Trim((dtRow.Item("f0404_sycode") & ""))
                .Cells(i, 10).Value = Trim((dtRow.Item("f0404_sgasan") & ""))
                ' Column 11 shows the code, a space, then the text SayuSeek returns for that same
                ' code.
                .Cells(i, 11).Value = Trim((dtRow.Item("f0404_ssayu") & "")) & " " & SayuSeek("0", "D", (Trim((dtRow.Item("f0404_ssayu") & ""))), "")
                ' "#,##0.00" gives two fixed decimals, e.g. 1234.5 becomes "1,234.50".
                .Cells(i, 12).Value = Format(dtRow.Item("f0404_silto"), "#,##0.00")
                .Cells(i, 13).Value = Format(dtRow.Item("f0404_schongto"), "##0")
                .Cells(i, 14).Value = Format(dtRow.Item("f0404_shtoyak"), "#,##0.00")
                ' "#,##0.00##" shows two to four decimals, e.g. 12.3 becomes "12.30" and 12.3456
                ' stays "12.3456".
                .Cells(i, 15).Value = Format(dtRow.Item("f0404_sdanga"), "#,##0.00##")
                ' With "#,###" a zero amount formats as an empty string, so zero amounts show as
                ' blank cells.
                .Cells(i, 16).Value = Format(dtRow.Item("f0404_sjokumak"), "#,###")
                .Cells(i, 17).Value = Format(dtRow.Item("f0404_simsakumak"), "#,###")
                ' Empty remarks are stored as a single space rather than an empty string.
                .Cells(i, 18).Value = IIf(Trim((dtRow.Item("f0404_bigo") & "")) <> "", Trim((dtRow.Item("f0404_bigo") & "")), Space(1))
                ' Only columns 8 to the last column take the colour, so the key columns 0 to 7
                ' keep the default colour.
                .Cells(i, 8, i, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 1, 253)
                ' The first row of each pair gets 10% more than its preferred height; the second
                ' row keeps its default height.
                .Rows(i).Height = .GetPreferredRowHeight(i) * 1.1
                i += 1

                ' The second row leaves columns 0 to 7 and 10 empty, so the identifying values
                ' appear once per pair, and column 18 stays blank.
                .Cells(i, 8).Value = "정산심결"
                .Cells(i, 9).Value = Trim((dtRow.Item("f0404_jycode") & ""))
                .Cells(i, 11).Value = Trim((dtRow.Item("f0404_jsayu") & "")) & " " & SayuSeek("0", "D", (Trim((dtRow.Item("f0404_jsayu") & ""))), "")
                .Cells(i, 12).Value = Format(dtRow.Item("f0404_jilto"), "#,##0.00")
                .Cells(i, 13).Value = Format(dtRow.Item("f0404_jchongto"), "##0")
                .Cells(i, 14).Value = Format(dtRow.Item("f0404_jhtoyak"), "#,##0.00")
                .Cells(i, 15).Value = Format(dtRow.Item("f0404_jdanga"), "#,##0.00##")
                .Cells(i, 16).Value = Format(dtRow.Item("f0404_jjokumak"), "#,###")
                .Cells(i, 17).Value = Format(dtRow.Item("f0404_jungsankumak"), "#,###")
                .Cells(i, 8, i, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 130, 0)
                ' Progress advances once per record, after both rows are written, so BarValue goes
                ' from 1 to totalCnt.
                BarValue(ii, totalCnt, "") : i += 1
            Next

        End With
        BarDispose() : dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills sheet 3 with one row per record. Unlike the other loaders, its key columns come from
    ''' the f0403 side of the join.
    ''' </summary>
    Private Sub SutakList(Ym As String)
        Dim SqlStr As String : Dim dt As DataTable : Dim ii As Long : Dim totalCnt As Long : Dim i As Integer

        SqlStr = " SELECT * FROM f0403, f0405 "
        SqlStr = SqlStr & vbCrLf & " WHERE f0403_jchasu = f0405_jchasu "
        SqlStr = SqlStr & vbCrLf & " AND f0403_tymd = f0405_tymd "
        SqlStr = SqlStr & vbCrLf & " AND f0403_jupsuno = f0405_jupsuno "
        SqlStr = SqlStr & vbCrLf & " AND f0403_chilyun = f0405_chilyun "
        SqlStr = SqlStr & vbCrLf & " AND f0403_yeonno = f0405_yeonno "
        SqlStr = SqlStr & vbCrLf & " AND f0403_jilyun = f0405_jilyun "
        SqlStr = SqlStr & vbCrLf & " AND f0403_milyun = f0405_milyun "
        SqlStr = SqlStr & vbCrLf & " AND LEFT(f0405_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        SqlStr = SqlStr & vbCrLf & " ORDER BY f0405_jupsuno ASC, f0405_yeonno ASC, f0405_jilyun ASC, f0405_milyun ASC, f0405_julno ASC "
        dt = My_SELECT(myCon, SqlStr, "")
        If dt.Rows.Count = 0 Then
            sprJungsan.Sheets(3).RowCount = 0
            dt = Nothing
            Exit Sub
        End If

        BarShow(sprJungsan, "")
        With sprJungsan.Sheets(3)
            ' One sheet row per record here, so RowCount equals the record count and i and ii stay
            ' equal after each pass.
            totalCnt = dt.Rows.Count : .RowCount = totalCnt : ii = 0 : i = 0

            For Each dtRow As DataRow In dt.Rows
                Application.DoEvents() : ii = ii + 1
                .Cells(i, 0).Value = Trim((dtRow.Item("f0403_jupsuno") & ""))
                .Cells(i, 1).Value = Trim((dtRow.Item("f0403_yeonno") & ""))
                .Cells(i, 2).Value = Trim((dtRow.Item("f0403_jilyun") & ""))
                .Cells(i, 3).Value = Trim((dtRow.Item("f0403_milyun") & ""))
                .Cells(i, 4).Value = Trim((dtRow.Item("f0403_suname") & ""))
                .Cells(i, 5).Value = Trim((dtRow.Item("f0403_saupkiho") & ""))
                .Cells(i, 6).Value = Trim((dtRow.Item("f0403_jungno") & ""))
                .Cells(i, 7).Value = Trim((dtRow.Item("f0405_julno") & ""))
                .Cells(i, 8).Value = Trim((dtRow.Item("f0405_sutakkiho") & ""))
                ' Val turns the column into a number before formatting; text that Val cannot read
                ' becomes 0 and so displays blank under "#,###".
                .Cells(i, 9).Value = Format(Val(dtRow.Item("f0405_sutakkumak")), "#,###")
                ' Column 10 holds the code followed by the SayuSeek text for that code.
                .Cells(i, 10).Value = Trim((dtRow.Item("f0405_jcode") & "")) & " " & SayuSeek("0", "D", (Trim((dtRow.Item("f0405_jcode") & ""))), "")
                .Cells(i, 11).Value = IIf(Trim((dtRow.Item("f0405_bigo") & "")) <> "", Trim((dtRow.Item("f0405_bigo") & "")), Space(1))
                .Rows(i).Height = .GetPreferredRowHeight(i) * 1.1
                BarValue(ii, totalCnt, "") : i += 1
            Next

        End With
        BarDispose() : dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills sheet 4 with two rows per record in the same blue and green pattern as CodeList, but
    ''' with a different column layout.
    ''' </summary>
    Private Sub F0406List(Ym As String)
        Dim SqlStr As String : Dim dt As DataTable : Dim ii As Long : Dim totalCnt As Long : Dim i As Integer

        SqlStr = " SELECT * FROM f0403, f0406 "
        SqlStr = SqlStr & vbCrLf & " WHERE f0403_jchasu = f0406_jchasu "
        SqlStr = SqlStr & vbCrLf & " AND f0403_tymd = f0406_tymd "
        SqlStr = SqlStr & vbCrLf & " AND f0403_jupsuno = f0406_jupsuno "
        SqlStr = SqlStr & vbCrLf & " AND f0403_chilyun = f0406_chilyun "
        SqlStr = SqlStr & vbCrLf & " AND f0403_yeonno = f0406_yeonno "
        SqlStr = SqlStr & vbCrLf & " AND f0403_jilyun = f0406_jilyun "
        SqlStr = SqlStr & vbCrLf & " AND f0403_milyun = f0406_milyun "
        SqlStr = SqlStr & vbCrLf & " AND LEFT(f0406_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        ' f0406_dup is the last sort key, so lines that share the same julno keep a fixed order.
        SqlStr = SqlStr & vbCrLf & " ORDER BY f0406_jupsuno ASC, f0406_yeonno ASC, f0406_jilyun ASC, f0406_milyun ASC, f0406_julno ASC, f0406_dup ASC "
        dt = My_SELECT(myCon, SqlStr, "")
        If dt.Rows.Count = 0 Then
            sprJungsan.Sheets(4).RowCount = 0
            dt = Nothing
            Exit Sub
        End If

        BarShow(sprJungsan, "")
        With sprJungsan.Sheets(4)
            totalCnt = dt.Rows.Count : .RowCount = totalCnt * 2 : ii = 0 : i = 0

            For Each dtRow As DataRow In dt.Rows
                Application.DoEvents() : ii = ii + 1
                .Cells(i, 0).Value = Trim((dtRow.Item("f0406_jupsuno") & ""))
                .Cells(i, 1).Value = Trim((dtRow.Item("f0406_yeonno") & ""))
                .Cells(i, 2).Value = Trim((dtRow.Item("f0406_jilyun") & ""))
                .Cells(i, 3).Value = Trim((dtRow.Item("f0406_milyun") & ""))
                .Cells(i, 4).Value = Trim((dtRow.Item("f0403_suname") & ""))
                .Cells(i, 5).Value = Trim((dtRow.Item("f0403_saupkiho") & ""))
                .Cells(i, 6).Value = Trim((dtRow.Item("f0403_jungno") & ""))
                .Cells(i, 7).Value = Trim((dtRow.Item("f0406_julno") & ""))
                .Cells(i, 8).Value = "이전심결"
                .Cells(i, 9).Value = Trim((dtRow.Item("f0406_ssayu") & ""))
                .Cells(i, 10).Value = Trim((dtRow.Item("f0406_shcode") & ""))
                .Cells(i, 11).Value = Trim((dtRow.Item("f0406_sycode") & ""))
                ' Val converts each value before Format; the amount patterns "#,###" show zero as
                ' blank.
                .Cells(i, 12).Value = Format(Val(dtRow.Item("f0406_sdanga")), "#,###")
                ' "#,##0.0###" shows one to four decimals, e.g. 0.5 becomes "0.5" and 0.12345
                ' becomes "0.1235".
                .Cells(i, 13).Value = Format(Val(dtRow.Item("f0406_shtoyak")), "#,##0.0###")
                ' "#,##0.0#" shows one or two decimals, e.g. 3 becomes "3.0".
                .Cells(i, 14).Value = Format(Val(dtRow.Item("f0406_silto")), "#,##0.0#")
                .Cells(i, 15).Value = Format(Val(dtRow.Item("f0406_schongto")), "#,###")
                .Cells(i, 16).Value = Format(Val(dtRow.Item("f0406_skumak")), "#,###")
                .Cells(i, 8, i, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 1, 253)
                i += 1

                .Cells(i, 8).Value = "정산심결"
                .Cells(i, 9).Value = Trim((dtRow.Item("f0406_jsayu") & ""))
                .Cells(i, 10).Value = Trim((dtRow.Item("f0406_jhcode") & ""))
                .Cells(i, 11).Value = Trim((dtRow.Item("f0406_jycode") & ""))
                .Cells(i, 12).Value = Format(Val(dtRow.Item("f0406_jdanga")), "#,###")
                .Cells(i, 13).Value = Format(Val(dtRow.Item("f0406_jhtoyak")), "#,##0.0###")
                .Cells(i, 14).Value = Format(Val(dtRow.Item("f0406_jilto")), "#,##0.0#")
                .Cells(i, 15).Value = Format(Val(dtRow.Item("f0406_jchongto")), "#,###")
                .Cells(i, 16).Value = Format(Val(dtRow.Item("f0406_jkumak")), "#,###")
                ' In this layout the remarks go on the second row of the pair, not the first as in
                ' CodeList.
                .Cells(i, 17).Value = IIf(Trim((dtRow.Item("f0406_bigo") & "")) <> "", Trim((dtRow.Item("f0406_bigo") & "")), Space(1))
                .Cells(i, 8, i, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 130, 0)
                ' Here the height adjustment is applied to the second row of each pair.
                .Rows(i).Height = .GetPreferredRowHeight(i) * 1.1
                BarValue(ii, totalCnt, "") : i += 1
            Next

        End With
        BarDispose() : dt = Nothing
    End Sub

    ''' <summary>
    ''' pGubun, trimmed, selects the title suffix from "01" to "05". Any other code leaves GubunText
    ''' empty, so the title ends in empty parentheses.
    ''' </summary>
    Private Sub JungsanPrint(pGubun As String, sprObj As Object)
        Dim GubunText As String = ""
        Dim sGubun As String : Dim headview1 As String : Dim headview2 As String
        Dim HeaderSTR As String : Dim footerStr As String : Dim pTitle As String : Dim hSTR As String
        Dim sprView As FarPoint.Win.Spread.SheetView : sGubun = Trim(pGubun)

        Select Case sGubun
            Case "01"
                GubunText = "총합계" : Exit Select
            Case "02"
                GubunText = "환자별" : Exit Select
            Case "03"
                GubunText = "정산내역" : Exit Select
            Case "04"
                GubunText = "위탁검사" : Exit Select
            Case "05"
                GubunText = "본인부담률변경" : Exit Select
        End Select

        ' The job number, notice date and institution text are read from the form labels at print
        ' time.
        hSTR = " 정산심사차수 : " & Trim(lblJChasu.Text) & "    통보일자 : " & Trim(lblTYmd.Text) & "    요양기관 : " & Trim(lblYoyangKiho.Text)
        footerStr = Format(Today, "yyyy-MM-dd") : pTitle = "건강보험 정산심사내역 출력(" & GubunText & ")"
        ' FarPoint header codes: /fn sets the font name, /fz the size, /fb bold, /fi italic, /fu
        ' underline, /fk strikeout, and /fs stores the font under a number that /f applies later.
        headview1 = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
        headview2 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"
        ' The title is centred in stored font 1, the large underlined one, and followed by two
        ' line breaks.
        HeaderSTR = "/c" & headview1 & "/f1" & pTitle & "/n /n"
        footerStr = headview2 & "/f2/l출력일자 : " & footerStr & "/c" & hSTR & "/rPage: /p///pc /n /n"
        Dim sprHead As New FarPoint.Win.Spread.FpSpread : sprView = New FarPoint.Win.Spread.SheetView
        ' sprObj must be a SheetView, or CType throws InvalidCastException. The cast replaces the
        ' new SheetView created on the line above.
        sprView = CType(sprObj, FarPoint.Win.Spread.SheetView)
        sprHead.Sheets.Add(sprView)

        ' The layout is landscape with the grid, row and column headers and cell colours printed,
        ' so the blue and green rows keep their colours on paper.
        With sprHead.Sheets(0).PrintInfo
            .Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .ShowGrid = True : .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
            .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show : .ShowColor = True
            .ShowBorder = True : .ShowShadows = False : .Margin.Top = 40
            .PrintType = FarPoint.Win.Spread.PrintType.All
            Dim rules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            ' Together with one page wide and up to 1000 pages tall, smart printing fits the
            ' columns first and then scales down in 0.01 steps from 1 to 0.3, so wide sheets
            ' shrink to fit one page width.
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.3F, 0.01F))
            .SmartPrintRules = rules : .SmartPrintPagesWide = 1 : .SmartPrintPagesTall = 1000 : .UseSmartPrint = True
            .Centering = FarPoint.Win.Spread.Centering.Horizontal : .Header = HeaderSTR & footerStr
        End With

        ' SafePrint receives the temporary control and sheet index 0, the only sheet added to it.
        sprHead.SafePrint(sprHead, 0)
        ' Remove runs before Dispose, so the temporary control no longer holds the caller's sheet
        ' when it is disposed.
        sprHead.Sheets.Remove(sprView) : sprHead.Dispose()
    End Sub

    Private Sub frmEDIBohumJungsanPrint_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged
    End Sub
End Class
