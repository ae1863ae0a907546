' Builds the per-record claim listing in the sprPrint sheet and fills PrintKumak with the matching
' totals. KihoPrintShow reads rows from a gi table whose name is assembled from deR fields. It
' writes one sheet row per record. When gi_saupkiho changes it calls HapgaePrint for the group
' just finished and then ChongGaePrint. After the last row it closes the final group, calls
' HapgaePrint with a blank range for the grand total, and then calls LastGaesan. HapgaePrint
' repeats KihoPrintShow's filters inside an aggregate query, so the two filter blocks must be
' changed together or totals will stop matching the listed rows. Both methods share state through
' deR, gData, PrintKumak and the sheet.
Imports cspChungGu.modChunggu
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspModComRecord.modComRecord
Imports cspModCommon.csCombo
Imports cspModCommon.csControl

Partial Public Class frmChungboPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    '합계금액
    Private Sub HapgaePrint(ByVal StartSaupkiho As String, ByVal EndSaupkiho As String)
        ' Totals the gi rows that match the listing filters, optionally narrowed to one key range,
        ' and stores the sums in PrintKumak, where they are left for the ChongGaePrint or
        ' LastGaesan call that KihoPrintShow makes right after.
        Dim dt As DataTable = Nothing
        Dim SelectQuery As String = ""
        Try

            ' The ten aggregates are read back by position, row(0) to row(9), so adding or
            ' reordering columns here means changing the reads below.
            SelectQuery = " SELECT SUM(gi_chong), SUM(gi_bon), SUM(gi_chung), "
            SelectQuery = SelectQuery + " SUM(gi_jangkikum), SUM(gi_chachungkum), SUM(gi_ilsu), SUM(gi_kigan), COUNT(gi_chart), SUM(gi_drugmargin), SUM(gi_schong)  "
            ' The table name is the literal "gi" plus period/batch parts from deR, so every query
            ' in this file must build it the same way.
            SelectQuery = SelectQuery + " FROM gi" + deR.dbSde + deR.dbGubun + deR.dbChasu + deR.dbYm
            SelectQuery = SelectQuery + " WHERE gi_saup = '" + SqlText(gData.Saup) + "' AND gi_weibgu = '" + SqlText(gData.Weibgu) + "' "
            ' Mid takes the second character of dbYuhyung, so "07" becomes "7" and is matched
            ' against the first character of gi_sutak.
            SelectQuery = SelectQuery + " AND LEFT(gi_sutak, 1) = '" + SqlText(Mid(deR.dbYuhyung, 2, 1)) + "' "

            ' With optBo checked, the range applies to gi_jungno; otherwise it applies to trimmed
            ' gi_saupkiho. Both bounds must be non-blank, so a call with ("", "") adds no range
            ' and totals every filtered row.
            If _frmChungGu.optBo.Checked = True Then
                If Trim(StartSaupkiho) <> "" And Trim(EndSaupkiho) <> "" Then
                    SelectQuery = SelectQuery + " AND gi_jungno >= '" + SqlText(Trim(StartSaupkiho)) + "' AND gi_jungno <= '" + SqlText(Trim(EndSaupkiho)) + "' "
                End If
            Else
                If Trim(StartSaupkiho) <> "" And Trim(EndSaupkiho) <> "" Then
                    SelectQuery = SelectQuery + " AND TRIM(gi_saupkiho) >= '" + SqlText(Trim(StartSaupkiho)) + "' AND TRIM(gi_saupkiho) <= '" + SqlText(Trim(EndSaupkiho)) + "' "
                End If
            End If
            ' optBo also drops rows with no gi_jungno, matching the same condition in
            ' KihoPrintShow.
            If _frmChungGu.optBo.Checked = True Then
                SelectQuery = SelectQuery + " AND gi_jungno <> '' "
            End If
            ' Weibgu "2" limits the rows to the selected week.
            If deR.dbWeibgu = "2" Then
                SelectQuery = SelectQuery + " AND gi_week = '" + SqlText(deR.dbWeek) + "' "
            End If
            If chkDaebul.Checked = True Then
                SelectQuery = SelectQuery + " AND gi_daebulkum <> 0 "
            End If
            If chkBohun.Checked = True Then
                SelectQuery = SelectQuery + " AND gi_gongsangchk IN ( '4', '7' ) "
            End If

            '2017-03-19 수정 - 공제조합 명세 출력
            If deR.dbGongjae = True Then
                SelectQuery = SelectQuery + " AND gi_gongjechk = '1' "
            End If

            ' For 110000 and 110020, rows with a blank gi_etc20 are also caught by their gi_etc15
            ' short code (Z002 or Z007). Any other category matches gi_etc20 exactly.
            If Trim(deR.dbCategory) <> "" Then
                Select Case UCase(deR.dbCategory)
                    '***비급여 단축코드로 찾음
                    Case "110000"
                        SelectQuery = SelectQuery + " AND (( gi_etc20 = '' AND gi_etc15 = 'Z002' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" + SqlText(deR.dbCategory) + "' )) "
                    Case "110020"
                        SelectQuery = SelectQuery + " AND (( gi_etc20 = '' AND gi_etc15 = 'Z007' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" + SqlText(deR.dbCategory) + "' )) "
                    Case Else
                        SelectQuery = SelectQuery + " AND gi_etc20 = '" + SqlText(deR.dbCategory) + "' "
                End Select
            End If

            ' A combo value of "1" keeps gi_yulaek '0', "2" keeps '9', and any other value adds no
            ' filter.
            Dim v1 = SelectedValue(cmbYulaek, 0)
            If v1 = "1" Then
                SelectQuery = SelectQuery & " And gi_yulaek = '0' "
            ElseIf v1 = "2" Then
                SelectQuery = SelectQuery & " And gi_yulaek = '9' "
            End If

            ' If the query fails it is only logged, dt stays Nothing, and every PrintKumak value
            ' is left as it was.
            dt = My_SELECT(myCon, SelectQuery, deR.dbGDbName)
        Catch ex As Exception
            '2016-04-28 수정 
            ErrLog2(SelectQuery, False)
        End Try

        ' The aggregate query yields one row. When nothing matches, each SUM is NULL, which
        ' becomes "" after & "", so those guarded fields keep their earlier values. COUNT still
        ' gives 0.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

            '2013-08-26 추가
            If _frmChungGu.optBo.Checked = False Then
                ' Key and name are set only for a single-key total (start equals end, not blank).
                ' The grand-total call ("", "") leaves the last group's key and name in place.
                If Trim(StartSaupkiho) = Trim(EndSaupkiho) And Trim(StartSaupkiho) <> "" Then
                    PrintKumak.saupKiho = StartSaupkiho

                    '실제 사업장 명 표시
                    If Trim(deR.dbYuhyung) <> "07" Then
                        PrintKumak.saupMyung = SaupkihoNameSeek2(myCon, StartSaupkiho, "")
                    Else
                        PrintKumak.saupMyung = brMyungSeek("09" & StartSaupkiho, False)
                    End If
                End If
            End If


            For Each row As DataRow In dt.Rows
                PrintKumak.ChongKumak1 = myVal(row(0))
                PrintKumak.BoninKumak1 = myVal(row(1))
                PrintKumak.ChungKumak1 = myVal(row(2))

                If Not String.IsNullOrEmpty(row(3) & "") Then
                    PrintKumak.Jangkikum = row(3)
                End If
                If Not String.IsNullOrEmpty(row(4) & "") Then
                    PrintKumak.ChachungKumak = row(4)
                End If
                If Not String.IsNullOrEmpty(row(5) & "") Then
                    PrintKumak.Newonilsu = row(5)
                End If
                ' Tuakilsu is total period minus total days, e.g. SUM(gi_kigan) 30 and
                ' SUM(gi_ilsu) 12 give 18. Both sums must be present.
                If Not String.IsNullOrEmpty(row(5) & "") And Not String.IsNullOrEmpty(row(6) & "") Then
                    PrintKumak.Tuakilsu = CLng(row(6)) - CLng(row(5))
                End If
                If Not String.IsNullOrEmpty(row(7) & "") Then
                    PrintKumak.ChongSu1 = row(7)
                End If
                If Not String.IsNullOrEmpty(row(8) & "") Then
                    PrintKumak.DrugmarginKumak = row(8)
                End If
                If Not String.IsNullOrEmpty(row(9) & "") Then
                    PrintKumak.SchongKumak = row(9)
                End If

            Next
        End If

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Rebuilds the listing from scratch: it clears the sheet, runs the filtered detail query,
    ''' writes rows with group totals between groups, and ends with the grand total.
    ''' </summary>
    Private Sub KihoPrintShow()
        Dim dt As DataTable = Nothing
        Dim SelectQuery As String = ""

        Dim lastRow As Integer

        ' The sheet is emptied and its header and column visibility are reset on every run, so a
        ' previous report never leaks into this one.
        With sprPrint.Sheets(0)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If

            .RowCount = 0

            .ColumnHeader.Cells(0, 0).Value = "차트번호"

            .Columns(1).Visible = True
            .Columns(2).Visible = True
            .Columns(5).Visible = False
            .Columns(6).Visible = True
            .Columns(7).Visible = True

        End With

        '2014-06-02 사업장기호에서 모든 사업장 기호로 수정
        Dim sCnt As Long

        Try

            SelectQuery = " SELECT * FROM gi" + deR.dbSde + deR.dbGubun + deR.dbChasu + deR.dbYm
            SelectQuery = SelectQuery + " WHERE gi_saup = '" + SqlText(gData.Saup) + "' AND gi_weibgu = '" + SqlText(gData.Weibgu) + "' "
            SelectQuery = SelectQuery + " AND LEFT(gi_sutak,1) = '" + SqlText(Mid(deR.dbYuhyung, 2, 1)) + "' "
            ' Unlike HapgaePrint, the range here is always on gi_saupkiho and is skipped entirely
            ' when dbAllChart is set. Only the start bound is checked for blank.
            If deR.dbAllChart = False Then
                If gData.StartSaupkiho <> "" Then
                    SelectQuery = SelectQuery + " AND TRIM(gi_saupkiho) >= '" + SqlText(Trim(gData.StartSaupkiho)) + "' AND TRIM(gi_saupkiho ) <= '" + SqlText(Trim(gData.EndSaupkiho)) + "' "
                End If
            End If
            If _frmChungGu.optBo.Checked = True Then
                SelectQuery = SelectQuery + " AND gi_jungno <> '' "
            End If
            If deR.dbWeibgu = "2" Then
                SelectQuery = SelectQuery + " AND gi_week = '" + SqlText(deR.dbWeek) + "' "
            End If
            If chkDaebul.Checked = True Then
                SelectQuery = SelectQuery + " AND gi_daebulkum <> 0 "
            End If
            '====================================================================
            '2014-08-01 일부부담금 없는 보류건 제외
            '2014-09-09 포함으로 조건 변경
            If chkBohun.Checked = True Then
                SelectQuery = SelectQuery + " AND gi_gongsangchk IN ( '4', '7' ) "
            End If
            '====================================================================

            '2017-03-19 공제조합 명세 출력
            If deR.dbGongjae = True Then
                SelectQuery = SelectQuery + " AND gi_gongjechk = '1' "
            End If


            If Trim(deR.dbCategory) <> "" Then
                Select Case UCase(deR.dbCategory)
                    '***비급여 단축코드로 찾음
                    Case "110000"
                        SelectQuery = SelectQuery + " AND (( gi_etc20 = '' AND gi_etc15 = 'Z002' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" + SqlText(deR.dbCategory) + "' )) "
                    Case "110020"
                        SelectQuery = SelectQuery + " AND (( gi_etc20 = '' AND gi_etc15 = 'Z007' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" + SqlText(deR.dbCategory) + "' )) "
                    Case Else
                        SelectQuery = SelectQuery + " AND gi_etc20 = '" + SqlText(deR.dbCategory) + "' "
                End Select
            End If

            Dim v1 = SelectedValue(cmbYulaek, 0)
            If v1 = "1" Then
                SelectQuery = SelectQuery & " And gi_yulaek = '0' "
            ElseIf v1 = "2" Then
                SelectQuery = SelectQuery & " And gi_yulaek = '9' "
            End If

            ' Sorting by gi_saupkiho (after gi_jungno under optBo) keeps each key's rows together,
            ' which the group-break test in the loop relies on.
            If _frmChungGu.optBo.Checked = True Then '2015-06-01 정렬순서 수정
                SelectQuery = SelectQuery + " ORDER BY gi_jungno ASC, gi_saupkiho ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC "
            Else
                SelectQuery = SelectQuery + " ORDER BY gi_saupkiho ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC "
            End If

            dt = My_SELECT(myCon, SelectQuery, deR.dbGDbName)
        Catch ex As Exception
            '2016-04-28 수정 
            ErrLog2(SelectQuery, False)
            ' On a query error the user sees the message and nothing is written to the sheet.
            Msg(ex.Message, MessageBoxButtons.OK, 1, "")
            Exit Sub
        End Try

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Msg("자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' The gs table's existence is checked once here, so the per-row lookup below is skipped
        ' when that table is absent.
        Dim gsExist As Boolean = TableExist(myCon, "gumsaek", deR.dbGDbName, "gs" + deR.dbSde + deR.dbGubun + deR.dbChasu + deR.dbYm, False)

        Dim lastGum As String = ""
        lastRow = 0

        Bar.Value = 0
        Bar.Maximum = dt.Rows.Count

        ' A very large row count lets GetLastNonEmptyRow append freely. It is cut back to the real
        ' data at the end.
        sprPrint.ActiveSheet.RowCount = 9999999

        With sprPrint.ActiveSheet
            For Each row As DataRow In dt.Rows
                ' DoEvents keeps the form and progress bar repainting during long loops. The guard
                ' below stops Value from passing Maximum.
                Application.DoEvents()

                If Bar.Maximum > Bar.Value Then
                    Bar.Value += 1
                End If

                ' Rows with an empty gi_saupkiho are skipped completely: no detail row, and no
                ' group change.
                If Not String.IsNullOrEmpty(row("gi_saupkiho")) Then
                    ' sCnt grows on every key change and again at each group close. It is only
                    ' tested for being above zero after the loop.
                    If lastGum <> row("gi_saupkiho") Then
                        sCnt = sCnt + 1
                    End If

                    ' A changed key after the first group closes the previous group before the new
                    ' row is written, so its totals appear between the two groups.
                    If lastGum <> row("gi_saupkiho") And lastGum <> "" Then
                        sCnt = sCnt + 1
                        HapgaePrint(lastGum, lastGum)
                        ChongGaePrint()
                    End If

                    '마지막 행 다음행 추가
                    lastRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

                    ' The next row is one below the last row holding data, so it lands after
                    ' anything ChongGaePrint just wrote.
                    .Cells(lastRow, 0).Value = row("gi_chart")

                    ' Coverage codes 1, 2, 4, 7 and 9 get labels. Any other non-empty code is
                    ' shown blank.
                    If Not String.IsNullOrEmpty(row("gi_jongbl")) Then
                        If Trim(row("gi_jongbl")) = "1" Then
                            .Cells(lastRow, 1).Value = "1종"
                        ElseIf Trim(row("gi_jongbl")) = "2" Then
                            .Cells(lastRow, 1).Value = "2종"
                        ElseIf Trim(row("gi_jongbl")) = "4" Then
                            .Cells(lastRow, 1).Value = "행려"
                        ElseIf Trim(row("gi_jongbl")) = "7" Then
                            .Cells(lastRow, 1).Value = "2장애"
                        ElseIf Trim(row("gi_jongbl")) = "9" Then
                            .Cells(lastRow, 1).Value = "외국인"
                        Else
                            .Cells(lastRow, 1).Value = ""
                        End If
                    End If

                    If Not String.IsNullOrEmpty(row("gi_suname")) Then
                        .Cells(lastRow, 2).Value = row("gi_suname")
                    End If

                    ' These gData fields carry this record's keys into the gs lookup query below.
                    gData.Chart = row("gi_chart")
                    gData.Yuhyung = row("gi_yuhyung")
                    gData.ackGubun = row("gi_ackgubun")
                    gData.Yulaek = Trim(row("gi_yulaek") & "")
                    gData.giDup = row("gi_dup")

                    If Not String.IsNullOrEmpty(row("gi_saupkiho")) Then
                        .Cells(lastRow, 3).Value = Trim(row("gi_saupkiho"))
                    End If
                    ' A value of "0" is shown as blank, and any other value is shown trimmed.
                    If Not String.IsNullOrEmpty(row("gi_gongsangchk")) Then
                        If Trim(row("gi_gongsangchk")) = "0" Then
                            .Cells(lastRow, 4).Value = ""
                        Else
                            .Cells(lastRow, 4).Value = Trim(row("gi_gongsangchk"))
                        End If
                    End If

                    '2020-06-02 급여율 숨김 처리
                    .Columns(5).Visible = False

                    If Not String.IsNullOrEmpty(row("gi_drugmargin")) Then
                        ' Amounts are shown with thousands separators, e.g. 1234567 becomes
                        ' "1,234,567".
                        .Cells(lastRow, 6).Value = Format(Val(CDbl(row("gi_drugmargin"))), "#,##0")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_schong")) Then
                        .Cells(lastRow, 7).Value = Format(Val(CDbl(row("gi_schong"))), "#,##0")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_chong")) Then
                        .Cells(lastRow, 8).Value = Format(Val(CDbl(row("gi_chong"))), "#,##0")
                    End If

                    If Not String.IsNullOrEmpty(row("gi_bon")) Then
                        .Cells(lastRow, 9).Value = Format(Val(CDbl(row("gi_bon"))), "#,##0")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_chung")) Then
                        .Cells(lastRow, 10).Value = Format(Val(CDbl(row("gi_chung"))), "#,##0")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_jangkikum")) Then
                        .Cells(lastRow, 11).Value = Format(Val(row("gi_jangkikum")), "#,##0")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_jiwon")) Then
                        .Cells(lastRow, 12).Value = Format(Val(row("gi_jiwon")), "#,##0")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_daebulkum")) Then
                        .Cells(lastRow, 13).Value = Format(Val(row("gi_daebulkum")), "#,##0")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_bchung")) Then
                        .Cells(lastRow, 14).Value = Format(Val(row("gi_bchung")), "#,##0")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_chachungkum")) Then
                        .Cells(lastRow, 15).Value = Format(Val(row("gi_chachungkum")), "#,##0")
                    End If

                    If Not String.IsNullOrEmpty(row("gi_ilyun")) Then
                        .Cells(lastRow, 16).Value = row("gi_ilyun")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_jupsuno")) Then
                        .Cells(lastRow, 17).Value = Trim(row("gi_jupsuno")) '아카이브에서 사용하는 번호
                    End If
                    If Not String.IsNullOrEmpty(row("gi_ilsu")) Then
                        .Cells(lastRow, 18).Value = row("gi_ilsu")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_ibymd")) Then
                        .Cells(lastRow, 20).Value = row("gi_ibymd")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_chymd")) Then
                        .Cells(lastRow, 21).Value = row("gi_chymd")
                    End If
                    If Not String.IsNullOrEmpty(row("gi_teymd")) Then
                        .Cells(lastRow, 22).Value = row("gi_teymd")
                    End If
                    .Cells(lastRow, 28).Value = Trim(row("gi_inymd"))
                    ' This column is found by its header label, so renaming that header breaks the
                    ' write. The same holds for the 면허 columns below.
                    .Cells(lastRow, .Columns("구분").Index).Value = gData.ackGubun

                    Dim dtGum As DataTable = Nothing
                    ' Looks up this record's matching gs row by saup, weibgu, chart, type, rate
                    ' kind, ack flag, sutak prefix, gs_gidup = gi_dup and gs_dup = 1. Only the
                    ' first result is used.
                    If gsExist = True Then  '2015-10-06 추가
                        Try

                            SelectQuery = " SELECT gs_skcode, gs_etc1, gs_etc2 FROM gs" + deR.dbSde + deR.dbGubun + deR.dbChasu + deR.dbYm
                            SelectQuery = SelectQuery + " WHERE gs_saup = '" + SqlText(gData.Saup) + "' AND gs_weibgu = '" + SqlText(gData.Weibgu) + "' "
                            SelectQuery = SelectQuery + " AND gs_chart = '" + SqlText(gData.Chart) + "' AND gs_yuhyung = '" + SqlText(gData.Yuhyung) + "' "
                            SelectQuery = SelectQuery + " AND gs_yulaek = '" + SqlText(gData.Yulaek) + "' AND gs_ackgubun = '" + SqlText(gData.ackGubun) + "' "
                            SelectQuery = SelectQuery + " AND LEFT(gs_sutak, 1) = '" + SqlText(Mid(deR.dbYuhyung, 2, 1)) + "' "   '09인 경우 9로 변환
                            ' giDup is concatenated as a number with no quotes, unlike the other
                            ' values.
                            SelectQuery = SelectQuery & " AND gs_gidup = " & gData.giDup & " AND gs_dup = 1 "
                            If deR.dbWeibgu = "2" Then
                                SelectQuery = SelectQuery + " AND gs_week = '" + SqlText(deR.dbWeek) + "' "
                            End If
                            dtGum = My_SELECT(myCon, SelectQuery, deR.dbGDbName)

                        Catch ex As Exception
                            '2016-04-28 수정 
                            ErrLog2(SelectQuery, False)
                        End Try

                        If dtGum IsNot Nothing AndAlso dtGum.Rows.Count > 0 Then
                            .Cells(lastRow, 19).Value = dtGum.Rows(0)("gs_skcode")

                            .Cells(lastRow, .Columns("면허종류").Index).Value = Trim(dtGum.Rows(0)("gs_etc1") & "")
                            .Cells(lastRow, .Columns("면허번호").Index).Value = Trim(dtGum.Rows(0)("gs_etc2") & "")

                        End If
                        dtGum = Nothing

                    End If

                    ' Rate kind '9' is labelled 정율. Anything else, including blank, is labelled
                    ' 정액.
                    CellX(sprPrint.ActiveSheet, lastRow, "정율/정액").Value = If(Trim(row("gi_yulaek") & "") = "9", "정율", "정액")

                    ' The key is remembered only after a row is written, so the next iteration can
                    ' detect a group change.
                    lastGum = row("gi_saupkiho")

                    lastRow += 1

                End If

            Next

            ' Closes the last group, which the loop never closes itself, and puts its key in
            ' hidden column 5 at lastRow.
            If sCnt > 0 Then
                HapgaePrint(lastGum, lastGum)
                ChongGaePrint()

                .Cells(lastRow, 5).Value = lastGum
            End If

            ' The blank range removes the key filter in HapgaePrint, so PrintKumak gets totals
            ' over every filtered row before LastGaesan runs.
            HapgaePrint("", "")
            LastGaesan()

            ' The admission, discharge and end date columns are shown only when weibgu is "1".
            If deR.dbWeibgu = "1" Then
                .Columns(20).Visible = True
                .Columns(21).Visible = True
                .Columns(22).Visible = True
            Else
                .Columns(20).Visible = False
                .Columns(21).Visible = False
                .Columns(22).Visible = False
            End If

            ' Trims the oversized row count from earlier down to the last row that holds data.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1

        End With


    End Sub

    ''' <summary>
    ''' Escapes a value for use inside single-quoted MySQL literals. Nothing is treated as "", so it
    ''' becomes ''.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function


End Class
