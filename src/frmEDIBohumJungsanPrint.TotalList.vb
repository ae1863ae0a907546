' Loads one month's settlement records and shows them in the sprJungsan grid, with two grid rows
' per record. The first row holds the earlier review values and the second the settlement review
' values. Header table f0401 is joined to detail table f0402, and records are kept only where the
' first six characters of f0401_tymd equal Ym. BarShow, BarValue and BarDispose wrap the fill loop
' to show progress, and Application.DoEvents lets the form keep repainting while rows are written.
Imports System.Data.SqlClient
Imports cspModCommon.modCommon
Imports cspChungGu.modChunggu
Imports cspChungGu.ModSpread
Imports cspChungGu.modChungguStruct
Imports FarPoint.Win

Partial Public Class frmEDIBohumJungsanPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub TotalList(ByVal Ym As String)
        Dim Dt As DataTable
        Dim mSQL As String
        ' The two tables are matched on four key columns (jchasu, tymd, jupsuno and chilyun), so
        ' each f0402 detail row is paired with its own f0401 header row.
        mSQL = " SELECT * FROM f0401, f0402 "
        mSQL += vbCrLf + " WHERE f0401_jchasu = f0402_jchasu "
        mSQL += vbCrLf + " AND f0401_tymd = f0402_tymd "
        mSQL += vbCrLf + " AND f0401_jupsuno = f0402_jupsuno "
        mSQL += vbCrLf + " AND f0401_chilyun = f0402_chilyun "
        ' Single quotes in Ym are doubled so they cannot end the SQL string literal, and
        ' backslashes are doubled as well. Ym must equal the six-character prefix exactly, so a
        ' value of any other length matches no rows.
        mSQL += vbCrLf + " AND LEFT(f0401_tymd, 6) = '" & Replace(Replace(Ym, "\", "\\"), "'", "''") & "' "
        ' Sorting by receipt number and then by yeonno keeps all lines of one receipt next to each
        ' other in the grid.
        mSQL += vbCrLf + " ORDER BY f0401_jupsuno ASC, f0402_yeonno ASC "
        Dt = My_SELECT(myCon, mSQL, "")
        ' An empty month clears the grid and returns before the progress bar is shown.
        If Dt.Rows.Count = 0 Then sprJungsan.Sheets(0).RowCount = 0 : Dt = Nothing : Exit Sub

        '----------------------------------------------------------
        BarShow(sprJungsan, "")

        Dim ChungDanwi As String
        Dim SimsaGubun As String
        Dim Counter As Integer
        Dim RecCount As Long
        Dim mCount As Long

        mCount = 0
        Counter = 0
        With sprJungsan.Sheets(0)
            RecCount = Dt.Rows.Count
            ' Each record takes two grid rows, so 5 records need 10 rows (indices 0 to 9). Counter
            ' always points at the first row of the current pair.
            .RowCount = RecCount * 2
            For Each row As DataRow In Dt.Rows
                Application.DoEvents()
                ' Appending an empty string turns a DBNull field into "" before Trim, so null
                ' columns do not throw here.
                ChungDanwi = Trim(row("f0401_chungdanwi") & "")
                SimsaGubun = Trim(row("f0402_simsagubun") & "")
                .Cells(Counter, 0).Value = Trim(row("f0401_jupsuno") & "")
                .Cells(Counter, 1).Value = dbWeekSeek(ChungDanwi)
                .Cells(Counter, 2).Value = Trim(row("f0402_yeonno") & "")
                ' After trimming, "1" is shown as 재심. Any other numeric value is shown as that
                ' value plus one followed by 심: for example "2" gives "3심", and "01" gives "2심"
                ' because it does not equal "1". A non-numeric or empty value leaves the cell
                ' blank.
                Select Case Trim(SimsaGubun)
                    Case "1" : .Cells(Counter, 3).Value = "재심"
                    Case Else
                        If IsNumeric(SimsaGubun) Then
                            .Cells(Counter, 3).Value = CStr(CDbl(SimsaGubun) + 1) & "심"
                        End If
                End Select
                ' Column 4 labels the first row of the pair as the earlier decision. Columns 0 to
                ' 3 are filled only on this row, so the receipt details appear once per pair.
                .Cells(Counter, 4).Value = "이전심결"
                ' With the "#,###" pattern, Format writes a zero amount as an empty string, so
                ' zero amounts show as blank cells.
                .Cells(Counter, 5).Value = Format(row("f0402_swhankumak"), "#,###")
                .Cells(Counter, 6).Value = Format(row("f0402_sbhbonminus"), "#,###")
                .Cells(Counter, 7).Value = Format(row("f0402_spbonminus"), "#,###")
                .Cells(Counter, 8).Value = Format(row("f0402_ssbonminus"), "#,###")
                .Cells(Counter, 9).Value = Format(row("f0402_saddkumak"), "#,###")
                .Cells(Counter, 10).Value = Format(row("f0402_sbhbonadd"), "#,###")
                .Cells(Counter, 11).Value = Format(row("f0402_spbonadd"), "#,###")
                .Cells(Counter, 12).Value = Format(row("f0402_ssbonadd"), "#,###")
                .Cells(Counter, 13).Value = Format(row("f0402_schongkumak"), "#,###")
                .Cells(Counter, 14).Value = Format(row("f0402_sbonkumak"), "#,###")
                .Cells(Counter, 15).Value = Format(row("f0402_sjiwon"), "#,###")
                .Cells(Counter, 16).Value = Format(row("f0402_sjangkumak"), "#,###")
                .Cells(Counter, 17).Value = Format(row("f0402_ssangkumak"), "#,###")
                .Cells(Counter, 18).Value = Format(row("f0402_ssangchakumak"), "#,###")
                .Cells(Counter, 19).Value = Format(row("f0402_schungkumak"), "#,###")
                .Cells(Counter, 20).Value = Format(row("f0402_sbchung"), "#,###")
                .Cells(Counter, 21).Value = Format(row("f0402_ssimsakumak"), "#,###")
                .Cells(Counter, 22).Value = Format(row("f0402_ssutakkumak"), "#,###")

                ' Column 23 is skipped on this row. Only the settlement row fills it, along with
                ' columns 33 to 35 and 42 to 43.
                .Cells(Counter, 24).Value = Format(row("f0402_sdrugmargin"), "#,###")
                .Cells(Counter, 25).Value = Format(row("f0402_sschong"), "#,###")
                .Cells(Counter, 26).Value = Format(row("f0402_sachongkumak"), "#,###")
                .Cells(Counter, 27).Value = Format(row("f0402_sbhbonkumak"), "#,###")
                .Cells(Counter, 28).Value = Format(row("f0402_spchongkumak"), "#,###")
                .Cells(Counter, 29).Value = Format(row("f0402_spbonkumak"), "#,###")
                .Cells(Counter, 30).Value = Format(row("f0402_spchungkumak"), "#,###")
                .Cells(Counter, 31).Value = Format(row("f0402_spbchungkumak"), "#,###")
                .Cells(Counter, 32).Value = Format(row("f0402_sgunsu"), "#,###,###")
                ' This ratio keeps up to seven decimal places. The count columns use grouping with
                ' no decimals, and the day and doctor columns keep two decimals.
                .Cells(Counter, 36).Value = Format(row("f0402_schajisu"), "#.#######")
                .Cells(Counter, 37).Value = Format(row("f0402_sjinhaesu"), "#,###,###")
                .Cells(Counter, 38).Value = Format(row("f0402_sjinilsu"), "###0.00")
                .Cells(Counter, 39).Value = Format(row("f0402_sdoccnt"), "#0.00")
                .Cells(Counter, 40).Value = Format(row("f0402_sjinkumak"), "#,###")
                .Cells(Counter, 41).Value = Format(row("f0402_schachung"), "#,###")


                ' The colour is applied from column 4 to the last column, so the key columns 0 to
                ' 3 keep the grid's default colour.
                .Cells(Counter, 4, Counter, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 1, 253)

                ' Move to the second row of the pair, which holds the same measures taken from the
                ' j-prefixed columns.
                Counter += 1
                .Cells(Counter, 4).Value = "정산심결"
                .Cells(Counter, 5).Value = Format(row("f0402_jwhankumak"), "#,###")

                .Cells(Counter, 6).Value = Format(row("f0402_jbhbonminus"), "#,###")
                .Cells(Counter, 7).Value = Format(row("f0402_jpbonminus"), "#,###")
                .Cells(Counter, 8).Value = Format(row("f0402_jsbonminus"), "#,###")
                .Cells(Counter, 9).Value = Format(row("f0402_jaddkumak"), "#,###")
                .Cells(Counter, 10).Value = Format(row("f0402_jbhbonadd"), "#,###")
                .Cells(Counter, 11).Value = Format(row("f0402_jpbonadd"), "#,###")
                .Cells(Counter, 12).Value = Format(row("f0402_jsbonadd"), "#,###")
                .Cells(Counter, 13).Value = Format(row("f0402_jchongkumak"), "#,###")
                .Cells(Counter, 14).Value = Format(row("f0402_jbonkumak"), "#,###")
                .Cells(Counter, 15).Value = Format(row("f0402_jjiwon"), "#,###")
                .Cells(Counter, 16).Value = Format(row("f0402_jjangkumak"), "#,###")
                .Cells(Counter, 17).Value = Format(row("f0402_jsangkumak"), "#,###")
                .Cells(Counter, 18).Value = Format(row("f0402_jsangchakumak"), "#,###")
                .Cells(Counter, 19).Value = Format(row("f0402_jchungkumak"), "#,###")
                .Cells(Counter, 20).Value = Format(row("f0402_jbchung"), "#,###")
                .Cells(Counter, 21).Value = Format(row("f0402_jsimsakumak"), "#,###")
                .Cells(Counter, 22).Value = Format(row("f0402_jsutakkumak"), "#,###")
                .Cells(Counter, 23).Value = Format(row("f0402_jungsanchaek"), "#,###")
                .Cells(Counter, 24).Value = Format(row("f0402_jdrugmargin"), "#,###")
                .Cells(Counter, 25).Value = Format(row("f0402_jschong"), "#,###")
                .Cells(Counter, 26).Value = Format(row("f0402_jachongkumak"), "#,###")
                .Cells(Counter, 27).Value = Format(row("f0402_jbhbonkumak"), "#,###")
                .Cells(Counter, 28).Value = Format(row("f0402_jpchongkumak"), "#,###")
                .Cells(Counter, 29).Value = Format(row("f0402_jpbonkumak"), "#,###")
                .Cells(Counter, 30).Value = Format(row("f0402_jpchungkumak"), "#,###")
                .Cells(Counter, 31).Value = Format(row("f0402_jpbchungkumak"), "#,###")
                .Cells(Counter, 32).Value = Format(row("f0402_jgunsu"), "#,###")
                .Cells(Counter, 33).Value = Format(row("f0402_jungsankumak"), "#,###")
                .Cells(Counter, 34).Value = Format(row("f0402_idrugmargin"), "#,###")
                .Cells(Counter, 35).Value = Format(row("f0402_jungsangunsu"), "#,###")
                .Cells(Counter, 36).Value = Format(row("f0402_jchajisu"), "#.#######")
                .Cells(Counter, 37).Value = Format(row("f0402_jjinhaesu"), "#,###")
                .Cells(Counter, 38).Value = Format(row("f0402_jjinilsu"), "###0.00")
                .Cells(Counter, 39).Value = Format(row("f0402_jdoccnt"), "#0.00")
                .Cells(Counter, 40).Value = Format(row("f0402_jjinkumak"), "#,###")
                .Cells(Counter, 41).Value = Format(row("f0402_jchachung"), "#,###")
                .Cells(Counter, 42).Value = Format(row("f0402_chachaek"), "#,###")
                ' A blank remark is written as a single space rather than an empty string.
                .Cells(Counter, 43).Value = If(Trim(row("f0402_chamgo") & "") <> "", Trim(row("f0402_chamgo") & ""), Space(1))
                ' Green text marks the settlement row, setting it apart from the blue first row.
                .Cells(Counter, 4, Counter, .ColumnCount - 1).ForeColor = Color.FromArgb(0, 130, 0)
                ' The row height is the grid's preferred height for its content scaled by 1.1, so
                ' a preferred height of 20 becomes 22.
                .Rows(Counter).Height = .GetPreferredRowHeight(Counter) * 1.1

                ' After this second increment, Counter points at the first row of the next pair.
                ' mCount counts finished records for the progress bar.
                Counter += 1
                mCount += 1
                ' Progress is reported as finished records out of RecCount, the total number of
                ' records, not grid rows.
                BarValue(mCount, RecCount, "")
            Next
        End With


        '----------------------------------------------------------
        BarDispose()
        ' Releasing the table reference ends the method. The grid keeps the formatted strings that
        ' were written into it.
        Dt = Nothing
    End Sub

End Class
