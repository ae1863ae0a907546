' Loads one period's records from table f0503 into the second sheet of sprJungsan, writing each
' record as a pair of rows. The first row, labelled 이전심결, holds the record's identifying columns
' and the s-prefixed amounts; the second, labelled 정산심결, holds the j-prefixed amounts in the same
' columns. Lookup helpers turn coded fields into display text, modComSpread.BorderSet draws a line
' under each pair, and modCommon.BarValue moves the progress bar once per record. The sheet's row
' count is rebuilt on every call, so a new load replaces the earlier rows instead of adding to
' them.
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIBohoJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Ym is compared with the first six characters of f0503_tymd, so it must be exactly six
    ''' characters for any row to match; the whole sheet layout is built here from that single
    ''' query.
    ''' </summary>
    Private Sub ChartList(ByVal Ym As String)
        Dim Sql As String
        Dim MyTable As DataTable
        Sql = " SELECT * FROM f0503 "
        ' Backslashes and single quotes in Ym are doubled before Ym is joined into the SQL text,
        ' so those characters stay inside the quoted literal.
        Sql = Sql & vbCrLf & " WHERE Left(f0503_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        ' The sort keeps records in a stable order, so each pair of sheet rows always appears in
        ' the same sequence on reload.
        Sql = Sql & vbCrLf & " ORDER BY f0503_jupsuno ASC, f0503_yeonno ASC, f0503_jilyun ASC, f0503_milyun ASC "
        MyTable = modCommon.My_SELECT(myCon, Sql, "")
        ' With no records the sheet is emptied, so rows from an earlier load do not stay visible,
        ' and the progress bar is not moved.
        If MyTable.Rows.Count = 0 Then
            sprJungsan.Sheets(1).RowCount = 0
            MyTable = Nothing
            Exit Sub
        End If
        ' i is the sheet row being written and moves by two per record, so record k (counting from
        ' 0) uses rows 2k and 2k+1.
        Dim i As Integer
        Dim RecCount As Long = 0
        Dim MaxCount As Long
        With sprJungsan.Sheets(1)
            MaxCount = MyTable.Rows.Count
            ' Setting RowCount to 0 before resizing drops any cells left from an earlier load.
            ' Then each record is given two rows, so 3 records give 6 rows.
            .RowCount = 0
            .RowCount = MaxCount * 2
            i = 0
            For Each MyRow As DataRow In MyTable.Rows
                ' DoEvents lets the form repaint and show the progress bar while a long result set
                ' is being written.
                Application.DoEvents()
                RecCount += 1
                ' Columns 0 to 9 are written only on the first row of the pair, so on the second
                ' row they stay blank.
                .Cells(i, 0).Value = Trim(MyRow("f0503_jupsuno") & "")
                .Cells(i, 1).Value = Trim(MyRow("f0503_yeonno") & "")
                .Cells(i, 2).Value = Trim(MyRow("f0503_jilyun") & "")
                ' Val turns the text into a number before zero padding, so "12" becomes "00012".
                ' Text that does not start with a digit becomes 0 and shows as "00000".
                .Cells(i, 3).Value = Format(Val(Trim(MyRow("f0503_milyun") & "")), "00000")
                .Cells(i, 4).Value = Trim(MyRow("f0503_suname") & "")
                .Cells(i, 5).Value = Trim(MyRow("f0503_saupkiho") & "")
                ' Columns 6 to 8 show names looked up from the stored codes rather than the raw
                ' codes.
                .Cells(i, 6).Value = ChungResultMyungSeekt(Trim(MyRow("f0503_gubun") & ""))
                .Cells(i, 7).Value = modCommon.CodeMyungSeek("종별", Trim(MyRow("f0503_jongbl") & ""), False, "", False)
                .Cells(i, 8).Value = JyMyungSeek(Trim(MyRow("f0503_jy") & ""))
                .Cells(i, 9).Value = Trim(MyRow("f0503_gaesiil") & "")
                .Cells(i, 10).Value = "이전심결"
                .Cells(i, 11).Value = Trim(MyRow("f0503_sspecailcode") & "")
                .Cells(i, 12).Value = Trim(MyRow("f0503_sgongsang") & "")
                .Cells(i, 13).Value = Trim(MyRow("f0503_sbongubun") & "")
                ' Amounts are written only when greater than zero, so a zero, a negative value or
                ' a blank field leaves the cell empty. A positive value gets thousands separators,
                ' so 1234567 shows as "1,234,567".
                If Val(MyRow("f0503_swhankumak")) > 0 Then .Cells(i, 14).Value = Format(Val(MyRow("f0503_swhankumak")), "#,###")
                If Val(MyRow("f0503_sbhbonminus")) > 0 Then .Cells(i, 15).Value = Format(Val(MyRow("f0503_sbhbonminus")), "#,###")
                If Val(MyRow("f0503_spbonminus")) > 0 Then .Cells(i, 16).Value = Format(Val(MyRow("f0503_spbonminus")), "#,###")
                If Val(MyRow("f0503_ssbonminus")) > 0 Then .Cells(i, 17).Value = Format(Val(MyRow("f0503_ssbonminus")), "#,###")
                If Val(MyRow("f0503_saddkumak")) > 0 Then .Cells(i, 18).Value = Format(Val(MyRow("f0503_saddkumak")), "#,###")
                If Val(MyRow("f0503_sbhbonadd")) > 0 Then .Cells(i, 19).Value = Format(Val(MyRow("f0503_sbhbonadd")), "#,###")
                If Val(MyRow("f0503_spbonadd")) > 0 Then .Cells(i, 20).Value = Format(Val(MyRow("f0503_spbonadd")), "#,###")
                If Val(MyRow("f0503_ssbonadd")) > 0 Then .Cells(i, 21).Value = Format(Val(MyRow("f0503_ssbonadd")), "#,###")
                If Val(MyRow("f0503_schongkumak")) > 0 Then .Cells(i, 22).Value = Format(Val(MyRow("f0503_schongkumak")), "#,###")
                If Val(MyRow("f0503_sctkumak")) > 0 Then .Cells(i, 23).Value = Format(Val(MyRow("f0503_sctkumak")), "#,###")
                If Val(MyRow("f0503_sachong")) > 0 Then .Cells(i, 24).Value = Format(Val(MyRow("f0503_sachong")), "#,###")
                If Val(MyRow("f0503_sbchong")) > 0 Then .Cells(i, 25).Value = Format(Val(MyRow("f0503_sbchong")), "#,###")
                If Val(MyRow("f0503_sbonkumak")) > 0 Then .Cells(i, 26).Value = Format(Val(MyRow("f0503_sbonkumak")), "#,###")
                If Val(MyRow("f0503_sdaebulkumak")) > 0 Then .Cells(i, 27).Value = Format(Val(MyRow("f0503_sdaebulkumak")), "#,###")
                If Val(MyRow("f0503_sjangkumak")) > 0 Then .Cells(i, 28).Value = Format(Val(MyRow("f0503_sjangkumak")), "#,###")
                If Val(MyRow("f0503_schungkumak")) > 0 Then .Cells(i, 29).Value = Format(Val(MyRow("f0503_schungkumak")), "#,###")
                If Val(MyRow("f0503_schong")) > 0 Then .Cells(i, 30).Value = Format(Val(MyRow("f0503_schong")), "#,###")
                If Val(MyRow("f0503_sbchung")) > 0 Then .Cells(i, 31).Value = Format(Val(MyRow("f0503_sbchung")), "#,###")
                If Val(MyRow("f0503_ssimsakumak")) > 0 Then .Cells(i, 32).Value = Format(Val(MyRow("f0503_ssimsakumak")), "#,###")
                If Val(MyRow("f0503_ssutakkumak")) > 0 Then .Cells(i, 33).Value = Format(Val(MyRow("f0503_ssutakkumak")), "#,###")
                If Val(MyRow("f0503_sdrugmargin")) > 0 Then .Cells(i, 34).Value = Format(Val(MyRow("f0503_sdrugmargin")), "#,###")
                If Val(MyRow("f0503_sschong")) > 0 Then .Cells(i, 35).Value = Format(Val(MyRow("f0503_sschong")), "#,###")
                If Val(MyRow("f0503_sachongkumak")) > 0 Then .Cells(i, 36).Value = Format(Val(MyRow("f0503_sachongkumak")), "#,###")
                If Val(MyRow("f0503_sbhbonkumak")) > 0 Then .Cells(i, 37).Value = Format(Val(MyRow("f0503_sbhbonkumak")), "#,###")
                If Val(MyRow("f0503_spchongkumak")) > 0 Then .Cells(i, 38).Value = Format(Val(MyRow("f0503_spchongkumak")), "#,###")
                If Val(MyRow("f0503_spbonkumak")) > 0 Then .Cells(i, 39).Value = Format(Val(MyRow("f0503_spbonkumak")), "#,###")
                If Val(MyRow("f0503_spchungkumak")) > 0 Then .Cells(i, 40).Value = Format(Val(MyRow("f0503_spchungkumak")), "#,###")
                If Val(MyRow("f0503_spbchungkumak")) > 0 Then .Cells(i, 41).Value = Format(Val(MyRow("f0503_spbchungkumak")), "#,###")
                ' Column 42 is skipped on this row; only the second row fills it, from
                ' f0503_jungsanchaek.
                If Val(MyRow("f0503_silsu")) > 0 Then .Cells(i, 43).Value = Format(Val(MyRow("f0503_silsu")), "#,###")
                If Val(MyRow("f0503_skigan")) > 0 Then .Cells(i, 44).Value = Format(Val(MyRow("f0503_skigan")), "#,###")
                If Val(MyRow("f0503_scherhaesu")) > 0 Then .Cells(i, 45).Value = Format(Val(MyRow("f0503_scherhaesu")), "#,###")
                If Val(MyRow("f0503_sjohaesu")) > 0 Then .Cells(i, 46).Value = Format(Val(MyRow("f0503_sjohaesu")), "#,###")
                ' When the remark is blank, a single space is written instead, so this cell is
                ' never left empty on the first row.
                .Cells(i, 47).Value = If(Trim(MyRow("f0503_bigo") & "") <> "", Trim(MyRow("f0503_bigo") & ""), Space(1))
                ' The label and amount columns of the first row, from column 10 to the last
                ' column, are coloured blue to tell them apart from the green second row.
                .Cells(i, 10, i, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 1, 253)
                ' The height is computed after all cells of the row are filled, so it fits the
                ' row's content, plus 10 percent. The second row keeps its default height.
                .Rows(i).Height = .GetPreferredRowHeight(i) * 1.1

                i += 1
                ' From here the same columns 10 to 46 are filled for the same record, with the
                ' j-prefixed fields in place of the s-prefixed ones.
                .Cells(i, 10).Value = "정산심결"
                .Cells(i, 11).Value = Trim(MyRow("f0503_jspecailcode") & "")
                .Cells(i, 12).Value = Trim(MyRow("f0503_jgongsang") & "")
                .Cells(i, 13).Value = Trim(MyRow("f0503_jbongubun") & "")
                If Val(MyRow("f0503_jwhankumak")) > 0 Then .Cells(i, 14).Value = Format(Val(MyRow("f0503_jwhankumak")), "#,###")
                If Val(MyRow("f0503_jbhbonminus")) > 0 Then .Cells(i, 15).Value = Format(Val(MyRow("f0503_jbhbonminus")), "#,###")
                If Val(MyRow("f0503_jpbonminus")) > 0 Then .Cells(i, 16).Value = Format(Val(MyRow("f0503_jpbonminus")), "#,###")
                If Val(MyRow("f0503_jsbonminus")) > 0 Then .Cells(i, 17).Value = Format(Val(MyRow("f0503_jsbonminus")), "#,###")
                If Val(MyRow("f0503_jaddkumak")) > 0 Then .Cells(i, 18).Value = Format(Val(MyRow("f0503_jaddkumak")), "#,###")
                If Val(MyRow("f0503_jbhbonadd")) > 0 Then .Cells(i, 19).Value = Format(Val(MyRow("f0503_jbhbonadd")), "#,###")
                If Val(MyRow("f0503_jpbonadd")) > 0 Then .Cells(i, 20).Value = Format(Val(MyRow("f0503_jpbonadd")), "#,###")
                If Val(MyRow("f0503_jsbonadd")) > 0 Then .Cells(i, 21).Value = Format(Val(MyRow("f0503_jsbonadd")), "#,###")
                If Val(MyRow("f0503_jchongkumak")) > 0 Then .Cells(i, 22).Value = Format(Val(MyRow("f0503_jchongkumak")), "#,###")
                If Val(MyRow("f0503_jctkumak")) > 0 Then .Cells(i, 23).Value = Format(Val(MyRow("f0503_jctkumak")), "#,###")
                If Val(MyRow("f0503_jachong")) > 0 Then .Cells(i, 24).Value = Format(Val(MyRow("f0503_jachong")), "#,###")
                If Val(MyRow("f0503_jbchong")) > 0 Then .Cells(i, 25).Value = Format(Val(MyRow("f0503_jbchong")), "#,###")
                If Val(MyRow("f0503_jbonkumak")) > 0 Then .Cells(i, 26).Value = Format(Val(MyRow("f0503_jbonkumak")), "#,###")
                If Val(MyRow("f0503_jdaebulkumak")) > 0 Then .Cells(i, 27).Value = Format(Val(MyRow("f0503_jdaebulkumak")), "#,###")
                If Val(MyRow("f0503_jjangkumak")) > 0 Then .Cells(i, 28).Value = Format(Val(MyRow("f0503_jjangkumak")), "#,###")
                If Val(MyRow("f0503_jchungkumak")) > 0 Then .Cells(i, 29).Value = Format(Val(MyRow("f0503_jchungkumak")), "#,###")
                If Val(MyRow("f0503_jchong")) > 0 Then .Cells(i, 30).Value = Format(Val(MyRow("f0503_jchong")), "#,###")
                If Val(MyRow("f0503_jbchung")) > 0 Then .Cells(i, 31).Value = Format(Val(MyRow("f0503_jbchung")), "#,###")
                ' Column 32 takes f0503_jungsankumak here, while the first row put
                ' f0503_ssimsakumak in the same column.
                If Val(MyRow("f0503_jungsankumak")) > 0 Then .Cells(i, 32).Value = Format(Val(MyRow("f0503_jungsankumak")), "#,###")
                If Val(MyRow("f0503_jsutakkumak")) > 0 Then .Cells(i, 33).Value = Format(Val(MyRow("f0503_jsutakkumak")), "#,###")
                If Val(MyRow("f0503_jdrugmargin")) > 0 Then .Cells(i, 34).Value = Format(Val(MyRow("f0503_jdrugmargin")), "#,###")
                If Val(MyRow("f0503_jschong")) > 0 Then .Cells(i, 35).Value = Format(Val(MyRow("f0503_jschong")), "#,###")
                If Val(MyRow("f0503_jachongkumak")) > 0 Then .Cells(i, 36).Value = Format(Val(MyRow("f0503_jachongkumak")), "#,###")
                If Val(MyRow("f0503_jbhbonkumak")) > 0 Then .Cells(i, 37).Value = Format(Val(MyRow("f0503_jbhbonkumak")), "#,###")
                If Val(MyRow("f0503_jpchongkumak")) > 0 Then .Cells(i, 38).Value = Format(Val(MyRow("f0503_jpchongkumak")), "#,###")
                If Val(MyRow("f0503_jpbonkumak")) > 0 Then .Cells(i, 39).Value = Format(Val(MyRow("f0503_jpbonkumak")), "#,###")
                If Val(MyRow("f0503_jpchungkumak")) > 0 Then .Cells(i, 40).Value = Format(Val(MyRow("f0503_jpchungkumak")), "#,###")
                If Val(MyRow("f0503_jpbchungkumak")) > 0 Then .Cells(i, 41).Value = Format(Val(MyRow("f0503_jpbchungkumak")), "#,###")
                If Val(MyRow("f0503_jungsanchaek")) > 0 Then .Cells(i, 42).Value = Format(Val(MyRow("f0503_jungsanchaek")), "#,###")
                If Val(MyRow("f0503_jilsu")) > 0 Then .Cells(i, 43).Value = Format(Val(MyRow("f0503_jilsu")), "#,###")
                If Val(MyRow("f0503_jkigan")) > 0 Then .Cells(i, 44).Value = Format(Val(MyRow("f0503_jkigan")), "#,###")
                If Val(MyRow("f0503_jcherhaesu")) > 0 Then .Cells(i, 45).Value = Format(Val(MyRow("f0503_jcherhaesu")), "#,###")
                ' Unlike the other amounts, this last column gets a single space instead of
                ' staying empty when the value is not positive.
                .Cells(i, 46).Value = If(Val(MyRow("f0503_jjohaesu")) > 0, Format(Val(MyRow("f0503_jjohaesu")), "#,###"), Space(1))
                .Cells(i, 10, i, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 130, 0)

                ' The border is drawn along the second row of the pair, across every column, with
                ' a blue line of style 6. Only the last of the four side flags is set, so a single
                ' edge gets the line and each record pair is set off from the next.
                modComSpread.BorderSet(sprJungsan.Sheets(1), i, 0, i, .ColumnCount - 1,
                                   New FarPoint.Win.ComplexBorderSide(CType(6, FarPoint.Win.ComplexBorderSideStyle), Color.Blue),
                                   False, False, False, True)

                ' The bar is moved after each record, not each sheet row, so it reaches MaxCount
                ' when the last pair is written. Both counters are converted to Integer for the
                ' call.
                modCommon.BarValue(CInt(RecCount), CInt(MaxCount), "")
                ' This second increment moves i past the pair, to the first row of the next
                ' record.
                i += 1
            Next
        End With
        ' The table reference is dropped once the sheet is filled; no cell keeps a reference to
        ' its rows.
        MyTable = Nothing
    End Sub


End Class
