' Fills the sprPrint sheet with one row per claim record from a gi table whose name is built from
' deR's fields, and handles the form's Excel, print, setup and OK buttons. btnOk_Click clears the
' sheet, checks the conditions and confirms the gi table exists. It then hands off to the
' code-based or total routines when one of _frmChungGu's code options is checked, and otherwise
' calls PrintShow. PrintShow filters records in SQL, removes some rows in memory, writes each
' record into fixed columns and adds its amounts into the PrintKumak totals. For each record it
' also reads a matching gs row for licence details, then calls ChongGaePrint; deR, gData and
' PrintKumak carry the shared state.
Imports cspModCommon.modCommon
Imports cspModCommon.csCombo
Imports System.Math
Imports DevComponents.DotNetBar
Imports MySql.Data
Imports cspModComSpread.modComSpread

Partial Public Class frmChungboPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Builds and runs the gi query, writes every remaining row into sheet 0, and leaves the
    ''' running totals in PrintKumak for ChongGaePrint. If the query fails or returns nothing, the
    ''' method exits and the sheet stays empty.
    ''' </summary>
    Private Sub PrintShow()

        Dim dr As DataRow = Nothing
        Dim SqlQuery As String = ""
        Dim GiTable As DataTable = Nothing

        ' The header text and column visibility are set again on every run, so this view always
        ' starts from the same layout: columns 1, 2, 6 and 7 are shown and column 5 is hidden.
        With Me.sprPrint.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0   '일단 clear

            .ColumnHeader.Cells(0, 0).Value = "차트번호"
            .Columns(1).Visible = True
            .Columns(2).Visible = True
            .Columns(5).Visible = False
            .Columns(6).Visible = True
            .Columns(7).Visible = True

        End With

        Try
            ' The table name is "gi" followed by dbSde, dbGubun, dbChasu and dbYm joined with no
            ' separator, and the same suffix is used for the gs lookup further down. Each quoted
            ' value in the WHERE clause goes through SqlText first.
            SqlQuery = " SELECT * FROM gi" & deR.dbSde & deR.dbGubun & deR.dbChasu & deR.dbYm & " "
            SqlQuery = SqlQuery & " WHERE gi_saup = '" & SqlText(deR.dbSaup) & "' "
            SqlQuery = SqlQuery & " And gi_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
            ' Compares the first character of gi_sutak with the second character of dbYuhyung. For
            ' example, a dbYuhyung of "A3" keeps only rows whose gi_sutak starts with "3".
            SqlQuery = SqlQuery & " AND LEFT(gi_sutak, 1) = '" & SqlText(Mid(deR.dbYuhyung, 2, 1)) & "' "

            If deR.dbWeibgu = "2" Then
                SqlQuery = SqlQuery & " AND gi_week = '" & SqlText(deR.dbWeek) & "' "
            End If

            If chkDaebul.Checked = True Then
                SqlQuery = SqlQuery & " AND gi_daebulkum <> 0 "
            End If

            ' The chart range is applied only when StartChart is not blank. EndChart is then used
            ' as it stands, so a StartChart of "0100" with an EndChart of "0200" keeps charts
            ' "0100" through "0200" by string order.
            If Trim(gData.StartChart) <> "" Then
                SqlQuery = SqlQuery & " AND gi_chart >= '" & SqlText(gData.StartChart) & "' "
                SqlQuery = SqlQuery & " AND gi_chart <= '" & SqlText(gData.EndChart) & "' "
            End If

            If chkBohun.Checked = True Then
                SqlQuery = SqlQuery & " AND gi_gongsangchk IN ( '4', '7' ) "
            End If

            If Trim(deR.dbCategory) <> "" Then
                ' For the two listed categories, a row with an empty gi_etc20 still matches when
                ' gi_etc15 holds the paired code: Z002 for 110000 and Z007 for 110020. Any other
                ' category must match gi_etc20 exactly.
                Select Case UCase(deR.dbCategory)
                    Case "110000"
                        SqlQuery = SqlQuery & " AND (( gi_etc20 = '' AND gi_etc15 = 'Z002' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" & SqlText(deR.dbCategory) & "' )) "
                    Case "110020"
                        SqlQuery = SqlQuery & " AND (( gi_etc20 = '' AND gi_etc15 = 'Z007' ) OR ( gi_etc20 <> '' AND gi_etc20 = '" & SqlText(deR.dbCategory) & "' )) "
                    Case Else
                        SqlQuery = SqlQuery & " AND gi_etc20 = '" & SqlText(deR.dbCategory) & "' "
                End Select
            End If

            Dim yulaekGb As Object = cspModCommon.csCombo.SelectedValue(cmbYulaek, 0)

            '# 20200507 추가 율액
            Select Case yulaekGb
                ' A combo value of 1 keeps gi_yulaek '0' and a value of 2 keeps gi_yulaek '9'. Any
                ' other value adds no filter, so both kinds are listed.
                Case "1"
                    SqlQuery = SqlQuery & " And gi_yulaek = '0' "
                Case "2"
                    SqlQuery = SqlQuery & " And gi_yulaek = '9' "
            End Select

            SqlQuery = SqlQuery & " ORDER BY gi_chart "
            ' The rows come back sorted by gi_chart, and that order becomes the row order on the
            ' sheet.
            GiTable = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, SqlQuery, deR.dbGDbName)
        Catch ex As Exception
            ' On a query error the SQL text is logged and the method returns with the sheet
            ' already cleared.
            ErrLog2(SqlQuery, False)
            Exit Sub
        End Try

        If GiTable.Rows.Count > 0 Then
            If deR.dbAllChart = False Then
                GiTable.Select(" gi_chart  >= '" & gData.StartChart & "' AND gi_chart <= '" & gData.EndChart & "' ")
            End If
        End If

        '공동청구 제외
        If deR.dbGongjae Then
            ' Select returns a separate array, which is why rows can be removed from GiTable
            ' inside this loop. Only rows whose gi_gongjechk is '1' remain, and a null
            ' gi_gongjechk counts as empty, so those rows are removed.
            For Each gjRow As DataRow In GiTable.Select("ISNULL(gi_gongjechk, '') <> '1' ")
                GiTable.Rows.Remove(gjRow)
            Next
        End If


        If GiTable.Rows.Count = 0 Then
            ' When no rows are left, the user sees a message and nothing is written to the sheet.
            GiTable = Nothing : Msg("자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
            '자료가 없을경우 종료
            Exit Sub
        End If

        '최종 스프레드에 인서트
        Bar.Value = 0
        Bar.Maximum = GiTable.Rows.Count
        ' The sheet gets one more row than there are records, so the row after the last record is
        ' not filled by the loop below.
        sprPrint.Sheets(0).RowCount = GiTable.Rows.Count + 1

        Dim i As Integer = 0

        With sprPrint.Sheets(0)

            For Each dr In GiTable.Rows

                ' Lets the form repaint and the progress bar update while a long list fills. Other
                ' UI events can also run in the middle of the loop.
                Application.DoEvents()

                ' Keeps Bar.Value from going past Maximum, which was set to the record count
                ' above.
                If Bar.Maximum > Bar.Value Then
                    Bar.Value = Bar.Value + 1
                End If

                .Cells(i, 0).Value = dr("gi_chart")
                ' The PrintKumak fields are only ever added to in this method, so their starting
                ' values depend on whatever reset them before PrintShow was called.
                PrintKumak.ChongSu1 += 1

                ' These gData fields hold the current record's keys, and the gs query below reads
                ' them for this same row.
                gData.Chart = dr("gi_chart")
                gData.Yuhyung = dr("gi_yuhyung")
                gData.ackGubun = dr("gi_ackgubun")
                gData.Yulaek = dr("gi_yulaek")
                gData.giDup = dr("gi_dup")

                ' Codes 1, 2, 4, 7 and 9 map to fixed labels and any other code blanks the cell.
                ' When the field is empty, the cell is left as it was.
                If String.IsNullOrEmpty(dr("gi_jongbl")) = False Then
                    If Trim(dr("gi_jongbl")) = "1" Then
                        .Cells(i, 1).Value = "1종"
                    ElseIf Trim(dr("gi_jongbl")) = "2" Then
                        .Cells(i, 1).Value = "2종"
                    ElseIf Trim(dr("gi_jongbl")) = "4" Then
                        .Cells(i, 1).Value = "행려"
                    ElseIf Trim(dr("gi_jongbl")) = "7" Then
                        .Cells(i, 1).Value = "2장애"
                    ElseIf Trim(dr("gi_jongbl")) = "9" Then
                        .Cells(i, 1).Value = "외국인"
                    Else
                        .Cells(i, 1).Value = ""
                    End If

                End If

                If String.IsNullOrEmpty(dr("gi_suname")) = False Then
                    .Cells(i, 2).Value = Trim(dr("gi_suname"))
                End If

                If String.IsNullOrEmpty(dr("gi_saupkiho")) = False Then
                    .Cells(i, 3).Value = Trim(dr("gi_saupkiho"))
                End If

                If String.IsNullOrEmpty(dr("gi_gongsangchk")) = False Then
                    ' A gi_gongsangchk of "0" is shown as blank, and any other code is shown as it
                    ' is.
                    If Trim(dr("gi_gongsangchk")) = "0" Then
                        .Cells(i, 4).Value = ""
                    Else
                        .Cells(i, 4).Value = Trim(dr("gi_gongsangchk"))
                    End If
                End If

                If String.IsNullOrEmpty(dr("gi_drugmargin")) = False Then
                    ' Each amount is shown with thousands separators, so 1234567 appears as
                    ' "1,234,567". The raw field value, not the formatted text, is what gets added
                    ' to the total.
                    .Cells(i, 6).Value = Format((Val(CDbl(dr("gi_drugmargin")))), "#,##0")
                    PrintKumak.DrugmarginKumak += dr("gi_drugmargin")
                End If

                If String.IsNullOrEmpty(dr("gi_schong")) = False Then
                    .Cells(i, 7).Value = Format((Val(CDbl(dr("gi_schong")))), "#,##0")
                    PrintKumak.SchongKumak += dr("gi_schong")
                End If

                If String.IsNullOrEmpty(dr("gi_chong")) = False Then
                    .Cells(i, 8).Value = Format((Val(CDbl(dr("gi_chong")))), "#,##0")
                    PrintKumak.ChongKumak1 += dr("gi_chong")
                End If

                If String.IsNullOrEmpty(dr("gi_bon")) = False Then
                    .Cells(i, 9).Value = Format((Val(CDbl(dr("gi_bon")))), "#,##0")
                    PrintKumak.BoninKumak1 += dr("gi_bon")
                End If

                If String.IsNullOrEmpty(dr("gi_chung")) = False Then
                    .Cells(i, 10).Value = Format((Val(CDbl(dr("gi_chung")))), "#,##0")
                    PrintKumak.ChungKumak1 += dr("gi_chung")
                End If

                If String.IsNullOrEmpty(dr("gi_jangkikum")) = False Then
                    .Cells(i, 11).Value = Format((Val(dr("gi_jangkikum"))), "#,##0")
                    PrintKumak.Jangkikum += dr("gi_jangkikum")
                End If

                If String.IsNullOrEmpty(dr("gi_jiwon")) = False Then
                    .Cells(i, 12).Value = Format((Val(dr("gi_jiwon"))), "#,##0")
                    PrintKumak.JiwonKumak += dr("gi_jiwon")
                End If

                If String.IsNullOrEmpty(dr("gi_daebulkum")) = False Then
                    .Cells(i, 13).Value = Format((Val(dr("gi_daebulkum"))), "#,##0")
                    PrintKumak.DaebulKumak += dr("gi_daebulkum")
                End If

                If String.IsNullOrEmpty(dr("gi_bchung")) = False Then
                    .Cells(i, 14).Value = Format((Val(dr("gi_bchung"))), "#,##0")
                    PrintKumak.BChungKumak += dr("gi_bchung")
                End If

                If String.IsNullOrEmpty(dr("gi_chachungkum")) = False Then
                    .Cells(i, 15).Value = Format((Val(dr("gi_chachungkum"))), "#,##0")
                    PrintKumak.ChachungKumak += dr("gi_chachungkum")
                End If

                If String.IsNullOrEmpty(dr("gi_ilyun")) = False Then
                    .Cells(i, 16).Value = dr("gi_ilyun")
                End If

                If String.IsNullOrEmpty(dr("gi_jupsuno")) = False Then
                    .Cells(i, 17).Value = Trim(dr("gi_jupsuno"))
                End If

                ' Day counts are written without formatting and added to Newonilsu.
                If String.IsNullOrEmpty(dr("gi_ilsu")) = False Then
                    .Cells(i, 18).Value = dr("gi_ilsu")
                    PrintKumak.Newonilsu += dr("gi_ilsu")
                End If

                If String.IsNullOrEmpty(dr("gi_ibymd")) = False Then
                    .Cells(i, 20).Value = dr("gi_ibymd")
                End If

                If String.IsNullOrEmpty(dr("gi_chymd")) = False Then
                    .Cells(i, 21).Value = dr("gi_chymd")
                End If

                If String.IsNullOrEmpty(dr("gi_teymd")) = False Then
                    .Cells(i, 22).Value = dr("gi_teymd")
                End If

                ' Columns 23 to 27 are formatted and added to their totals without the empty check
                ' used for the earlier amounts.
                .Cells(i, 23).Value = Format((Val(dr("gi_bhbonkumak"))), "#,##0")
                PrintKumak.bhBonKumak += dr("gi_bhbonkumak")

                .Cells(i, 24).Value = Format((Val(dr("gi_pchongkumak"))), "#,##0")
                PrintKumak.pChongKumak += dr("gi_pchongkumak")

                .Cells(i, 25).Value = Format((Val(dr("gi_pbonkumak"))), "#,##0")
                PrintKumak.pBonKumak += dr("gi_pbonkumak")

                .Cells(i, 26).Value = Format((Val(dr("gi_pchungkumak"))), "#,##0")
                PrintKumak.pChungKumak += dr("gi_pchungkumak")

                .Cells(i, 27).Value = Format((Val(dr("gi_pbchungkumak"))), "#,##0")
                PrintKumak.pBChungKumak += dr("gi_pbchungkumak")

                .Cells(i, 28).Value = Trim(dr("gi_inymd"))


                '20200612 추가--------------------------------------------------------------
                .Cells(i, .Columns("구분").Index).Value = gData.ackGubun
                ' These columns are found by their header key rather than by a fixed index.
                .Cells(i, .Columns("보험100/100총액").Index).Value = Format((Val(dr("gi_achongkumak"))), "#,##0")
                PrintKumak.uChongKumak += dr("gi_achongkumak")

                '-------------------------------------------------------------------------------------------
                Dim gsTable2 As DataTable = Nothing
                Dim ex As Exception
                Try
                    '면허번호가져오기
                    SqlQuery = " SELECT gs_skcode, gs_etc1, gs_etc2 FROM gs" & deR.dbSde & deR.dbGubun & deR.dbChasu & deR.dbYm
                    ' The gs lookup takes the business and in/out values from gData, not from deR.
                    ' It matches the current record on chart, type, rate/fixed flag and ack code,
                    ' using gi_dup as a number without quotes and requiring gs_dup = 1.
                    SqlQuery = SqlQuery & " WHERE gs_saup = '" & SqlText(gData.Saup) & "' AND gs_weibgu = '" & SqlText(gData.Weibgu) & "' "
                    SqlQuery = SqlQuery & " AND gs_chart = '" & SqlText(gData.Chart) & "' AND gs_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
                    SqlQuery = SqlQuery & " AND gs_yulaek = '" & SqlText(gData.Yulaek) & "' AND gs_ackgubun = '" & SqlText(gData.ackGubun) & "' "
                    SqlQuery = SqlQuery & " AND LEFT(gs_sutak, 1) = '" & SqlText(Mid(deR.dbYuhyung, 2, 1)) & "' "
                    SqlQuery = SqlQuery & " AND gs_gidup = " & gData.giDup & " AND gs_dup = 1 "

                    If deR.dbWeibgu = "2" Then
                        SqlQuery = SqlQuery & " AND gs_week = '" & SqlText(deR.dbWeek) & "' "
                    End If

                    gsTable2 = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, SqlQuery, deR.dbGDbName)
                Catch ex
                    ' A failed lookup is logged and the loop goes on, leaving this row's licence
                    ' cells empty.
                    ErrLog2(SqlQuery, False)
                End Try
                ' gsTable2 stays Nothing when the query threw, which is why it is checked before
                ' use. Only the first matching gs row is shown.
                If gsTable2 IsNot Nothing AndAlso gsTable2.Rows.Count > 0 Then
                    .Cells(i, 19).Value = gsTable2.Rows(0).Item("gs_skcode")
                    .Cells(i, .Columns("면허종류").Index).Value = Trim(gsTable2.Rows(0).Item("gs_etc1") & "")
                    .Cells(i, .Columns("면허번호").Index).Value = Trim(gsTable2.Rows(0).Item("gs_etc2") & "")
                End If
                gsTable2 = Nothing

                '정율/정액
                CellX(sprPrint.Sheets(0), i, "정율/정액").Value = If(Trim(dr("gi_yulaek") & "") = "9", "정율", "정액")

                i = i + 1
            Next

            ' Runs after every record has been added into PrintKumak, so it sees the complete
            ' totals.
            ChongGaePrint()

            ' Columns 20 to 22, which hold the gi_ibymd, gi_chymd and gi_teymd values, are shown
            ' only when dbWeibgu is "1".
            If deR.dbWeibgu = "1" Then
                With Me.sprPrint.ActiveSheet

                    .Columns(20).Visible = True
                    .Columns(21).Visible = True
                    .Columns(22).Visible = True

                End With
            Else
                With Me.sprPrint.ActiveSheet

                    .Columns(20).Visible = False
                    .Columns(21).Visible = False
                    .Columns(22).Visible = False

                End With
            End If

        End With

        ' Resets the progress bar once the sheet has been filled.
        Bar.Value = 0
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' Exports the whole sprPrint sheet under the title 보관용출력.
        SaveExcel("보관용출력", sprPrint, True)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Print and setup call the same ListPrint routine: print passes False and setup passes
        ' True.
        Call ListPrint(False)
    End Sub

    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        Call ListPrint(True)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        With Me.sprPrint.Sheets(0)
            ' Clears the previous result before any condition is checked, so a failed check leaves
            ' an empty sheet.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0   '일단 clear
        End With
        Clear()

        ' Each check in the chain must pass in order: the _frmChungGu conditions, BoPrintJogun,
        ' and then the gi table existing in the gumsaek schema. If any step fails, the method ends
        ' without a message.
        If _frmChungGu.Jogun(deR) = True Then
            If BoPrintJogun() Then
                If cspModCommon.modCommon.TableExist(cspModCommon.modCommon.myCon, "gumsaek", deR.dbGDbName, "gi" & deR.dbSde & deR.dbGubun & deR.dbChasu & deR.dbYm, False) Then
                    ' If any of the eight code options on _frmChungGu is checked, the code-based
                    ' routines run instead of PrintShow.
                    If _frmChungGu.optBohoKiho.CheckState = CheckState.Checked Or _frmChungGu.optJaboKiho.CheckState = CheckState.Checked Or _
                        _frmChungGu.OptSjKiho.CheckState = CheckState.Checked Or _frmChungGu.optNpKiho.CheckState = CheckState.Checked Or _
                        _frmChungGu.optBo.CheckState = CheckState.Checked Or _frmChungGu.optBOJaboLDRGKiho.CheckState = CheckState.Checked Or _
                        _frmChungGu.optLDRGKiho.CheckState = CheckState.Checked Or _frmChungGu.optWDRGKiho.CheckState = CheckState.Checked Then

                        '2019.04.02 장기요양 기호별 총괄 추가

                        If chkTotal.Checked Then
                            '# 총괄
                            If TableExist(myCon, "gumsaek", deR.dbGDbName, "gt" & deR.dbGubun & deR.dbChasu & deR.dbYm, False) Then
                                ' The total view also needs the gt table, whose name has no dbSde
                                ' part. When that table is missing, nothing is shown.
                                If _frmChungGu.optBo.Checked Then
                                    BoKihoTotal()
                                Else
                                    KihoTotal()
                                End If
                            End If

                        Else

                            ' optBo chooses the Bo variant in both the total and the per-code
                            ' paths.
                            If _frmChungGu.optBo.Checked Then
                                BoKihoPrintShow()
                            Else
                                KihoPrintShow()
                            End If

                        End If

                    Else
                        ' Runs when none of the code options is checked.
                        PrintShow()
                    End If
                End If
            End If
        End If

    End Sub

End Class
