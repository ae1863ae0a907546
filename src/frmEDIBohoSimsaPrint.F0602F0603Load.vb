' Fills the two sheets of the sprF spread control with stored EDI review results for one round
' (sChasu) and receipt number (acNumber). F0602Load reads table f0602 into sheet 0 as paired rows,
' one "청구" row and one "심결" row per record. F0603Load reads f0603 detail lines, joined to f0602
' for the name, into sheet 1 with one row per line. For each line it resolves a claim number
' through ChasuChk and queries gi/gn tables in another database for an item name and amount. Both
' return False when the main query finds no rows and True after filling the sheet, and both put
' text values into SQL through EscapeSqlText.
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Partial Public Class frmEDIBohoSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Memeber Variable Area..."

    ''' <summary>
    ''' Returns an empty string for Nothing and otherwise the MySQL-escaped text. Callers must still
    ''' wrap the result in single quotes themselves, because no quotes are added here.
    ''' </summary>
    Private Function EscapeSqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Returns False when no f0602 row matches, leaving sheet 0 with no rows. Otherwise it writes
    ''' two rows per record and returns True.
    ''' </summary>
    Private Function F0602Load(ByVal sChasu As String, ByVal acNumber As String) As Boolean
        Dim SQL As String = ""

        ' Sheet 0 is made active, its cell data cleared and its rows dropped, so rows from an
        ' earlier call never remain when this query returns fewer rows or none.
        sprF.ActiveSheetIndex = 0
        Call sprF.Sheets(0).ClearRange(0, 0, sprF.Sheets(0).RowCount, sprF.Sheets(0).ColumnCount, True)
        sprF.Sheets(0).RowCount = 0

        SQL = " SELECT * FROM f0602 "
        SQL = SQL & ControlChars.CrLf & " WHERE f0602_schasu = '" & EscapeSqlText(sChasu) & "' "
        SQL = SQL & ControlChars.CrLf & " AND f0602_jupnum = '" & EscapeSqlText(acNumber) & "' "
        ' These four sort keys fix the order of record pairs on the sheet. They are also the first
        ' four keys F0603Load sorts by.
        SQL = SQL & ControlChars.CrLf & " ORDER BY f0602_mcnum ASC, f0602_chilyun ASC, f0602_cnum ASC, f0602_milyun ASC "

        Dim dt As DataTable = My_SELECT(myCon, SQL, "")
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        End If

        Call BarShow(sprF, "")

        Dim nCount As Long = dt.Rows.Count
        Dim ii As Long = 0
        Dim nNextLine As Integer = 0
        With sprF.Sheets(0)
            ' Three records give six rows. Record k (counting from 1) uses rows 2k-2 and 2k-1,
            ' because nNextLine is advanced once in the middle of the loop and once at its end.
            .RowCount = nCount * 2  '//  라인수 * 2 (청구, 심결)

            For Each dataRow As DataRow In dt.Rows
                ii = ii + 1

                ' First row of the pair holds identifying fields and the claimed amounts. Format
                ' with "#,###" adds thousands separators, so 1234567 becomes 1,234,567, and a
                ' value of 0 becomes an empty string, so zero amounts show as blank cells.
                .Cells(nNextLine, 0).Value = Trim(dataRow("f0602_jupnum") & "")
                .Cells(nNextLine, 1).Value = Trim(dataRow("f0602_milyun") & "")
                .Cells(nNextLine, 2).Value = Trim(dataRow("f0602_suname") & "")
                ' Code fields are turned into display names by lookup helpers. The first argument
                ' to CodeMyungSeek selects the code group.
                .Cells(nNextLine, 3).Value = CodeMyungSeek("종별", Trim(dataRow("f0602_bojonggubun") & ""), False, "", False)
                .Cells(nNextLine, 4).Value = hyungNameSeek(Trim(dataRow("f0602_jinyuhyung") & ""))
                .Cells(nNextLine, 5).Value = Trim(dataRow("f0602_bongubun") & "")
                .Cells(nNextLine, 6).Value = Format(dataRow("f0602_naewonilsu"), "#,###")

                ' Column 7 labels the row kind. Blue marks this row and red marks the second row,
                ' so the two rows of a pair can be told apart.
                .Cells(nNextLine, 7).Value = "청구"
                .Cells(nNextLine, 7).ForeColor = Color.Blue

                .Cells(nNextLine, 8).Value = Format(dataRow("f0602_cchongkumak"), "#,###")
                .Cells(nNextLine, 9).Value = Format(dataRow("f0602_cbonkumak"), "#,###")
                .Cells(nNextLine, 10).Value = Format(dataRow("f0602_jangkumak"), "#,###")
                .Cells(nNextLine, 11).Value = Format(dataRow("f0602_bohokumak"), "#,###")
                .Cells(nNextLine, 12).Value = Format(dataRow("f0602_csangkumak"), "#,###")

                .Cells(nNextLine, 13).Value = Format(dataRow("f0602_cchong"), "#,###")
                .Cells(nNextLine, 14).Value = Format(dataRow("f0602_cachong"), "#,###")
                .Cells(nNextLine, 15).Value = Format(dataRow("f0602_cbchong"), "#,###")
                .Cells(nNextLine, 16).Value = Format(dataRow("f0602_cbchung"), "#,###")
                .Cells(nNextLine, 17).Value = Format(dataRow("f0602_cdrugmargin"), "#,###")
                .Cells(nNextLine, 18).Value = Format(dataRow("f0602_cschong"), "#,###")

                .Cells(nNextLine, 19).Value = Format(dataRow("f0602_cachongkumak"), "#,###")
                .Cells(nNextLine, 20).Value = Format(dataRow("f0602_ctkumak"), "#,###")
                .Cells(nNextLine, 21).Value = Format(dataRow("f0602_jo1kumak"), "#,###")
                .Cells(nNextLine, 22).Value = Format(dataRow("f0602_shbkumak"), "#,###")
                .Cells(nNextLine, 23).Value = Format(dataRow("f0602_bhbonminus"), "#,###")
                .Cells(nNextLine, 24).Value = Format(dataRow("f0602_cbhbonkumak"), "#,###")
                .Cells(nNextLine, 25).Value = Format(dataRow("f0602_pbonminus"), "#,###")
                .Cells(nNextLine, 26).Value = Format(dataRow("f0602_cpchongkumak"), "#,###")
                .Cells(nNextLine, 27).Value = Format(dataRow("f0602_cpbonkumak"), "#,###")
                .Cells(nNextLine, 28).Value = Format(dataRow("f0602_cpchungkumak"), "#,###")
                .Cells(nNextLine, 29).Value = Format(dataRow("f0602_cpbchungkumak"), "#,###")

                ' Column 30 is not written on this row, so it stays cleared. Only the second row
                ' fills it.
                .Cells(nNextLine, 31).Value = Format(dataRow("f0602_sbonminus"), "#,###")

                nNextLine = nNextLine + 1
                ' Second row reuses columns 0-6 for other fields and holds the "심결" amounts in
                ' columns 8-31, in the same layout as the first row.
                .Cells(nNextLine, 0).Value = Trim(dataRow("f0602_mcnum") & "")
                .Cells(nNextLine, 1).Value = Trim(dataRow("f0602_chilyun") & "")
                .Cells(nNextLine, 2).Value = Trim(dataRow("f0602_saupkiho") & "")
                .Cells(nNextLine, 3).Value = CodeMyungSeek("공상", Trim(dataRow("f0602_gongsang") & ""), False, "", False)
                .Cells(nNextLine, 4).Value = Trim(dataRow("f0602_gaesiil") & "")
                .Cells(nNextLine, 5).Value = Trim(dataRow("f0602_specialkiho") & "")
                .Cells(nNextLine, 6).Value = Format(dataRow("f0602_toyakilsu"), "#,###")

                .Cells(nNextLine, 7).Value = "심결"
                .Cells(nNextLine, 7).ForeColor = Color.Red

                .Cells(nNextLine, 8).Value = Format(dataRow("f0602_schongkumak"), "#,###")
                .Cells(nNextLine, 9).Value = Format(dataRow("f0602_sbonkumak"), "#,###")
                .Cells(nNextLine, 10).Value = Format(dataRow("f0602_sjangkumak"), "#,###")
                .Cells(nNextLine, 11).Value = Format(dataRow("f0602_sbohokumak"), "#,###")
                .Cells(nNextLine, 12).Value = Format(dataRow("f0602_ssangkumak"), "#,###")

                .Cells(nNextLine, 13).Value = Format(dataRow("f0602_schong"), "#,###")
                .Cells(nNextLine, 14).Value = Format(dataRow("f0602_ssbchung"), "#,###")
                .Cells(nNextLine, 15).Value = Format(dataRow("f0602_ssutakkumak"), "#,###")
                .Cells(nNextLine, 16).Value = Format(dataRow("f0602_sbchung"), "#,###")
                .Cells(nNextLine, 17).Value = Format(dataRow("f0602_sdrugmargin"), "#,###")
                .Cells(nNextLine, 18).Value = Format(dataRow("f0602_sschong"), "#,###")

                .Cells(nNextLine, 19).Value = Format(dataRow("f0602_sachongkumak"), "#,###")
                .Cells(nNextLine, 20).Value = Format(dataRow("f0602_ssimsakumak"), "#,###")
                .Cells(nNextLine, 21).Value = Format(dataRow("f0602_jo2kumak"), "#,###")
                .Cells(nNextLine, 22).Value = Format(dataRow("f0602_saddkumak"), "#,###")
                .Cells(nNextLine, 23).Value = Format(dataRow("f0602_bhbonadd"), "#,###")
                .Cells(nNextLine, 24).Value = Format(dataRow("f0602_sbhbonkumak"), "#,###")
                .Cells(nNextLine, 25).Value = Format(dataRow("f0602_pbonadd"), "#,###")
                .Cells(nNextLine, 26).Value = Format(dataRow("f0602_spchongkumak"), "#,###")
                .Cells(nNextLine, 27).Value = Format(dataRow("f0602_spbonkumak"), "#,###")
                .Cells(nNextLine, 28).Value = Format(dataRow("f0602_spchungkumak"), "#,###")
                .Cells(nNextLine, 29).Value = Format(dataRow("f0602_spbchungkumak"), "#,###")
                .Cells(nNextLine, 30).Value = Format(dataRow("f0602_sdaebulkumak"), "#,###")

                ' Unlike the first row's column 31, this value is shown only when it is positive.
                ' A value of 0 or -500 both give a single space.
                .Cells(nNextLine, 31).Value = If(Val(dataRow("f0602_sbonadd")) > 0, Format(dataRow("f0602_sbonadd"), "#,###"), Space(1))

                ' A blue double-line border is applied to this second row across every column,
                ' which sets each record pair apart from the next.
                Call BorderSet(sprF.Sheets(0), nNextLine, 0, nNextLine, (.ColumnCount - 1), New FarPoint.Win.ComplexBorderSide(FarPoint.Win.ComplexBorderSideStyle.DoubleLine, Color.Blue), False, False, False, True)

                ' Progress is reported after both rows are written, with ii counting records from
                ' 1 to nCount.
                Call BarValue(ii, nCount, "")
                nNextLine = nNextLine + 1
            Next
        End With

        dt = Nothing

        ' The progress bar is closed only here. The early return above comes before BarShow, so no
        ' bar is left open on that path.
        Call BarDispose()

        Return True
    End Function

    ''' <summary>
    ''' Fills sheet 1 with one row per f0603 detail line and returns False when the joined query
    ''' finds nothing. Columns 10 and 11 come from a second query per line and stay empty when that
    ''' lookup finds no row or throws.
    ''' </summary>
    Private Function F0603Load(ByVal sChasu As String, ByVal acNumber As String) As Boolean
        Dim SQL As String = ""
        Dim dt As DataTable = Nothing
        Dim dt1 As DataTable = Nothing
        ' Holds the grouping key of the last row whose header columns were written. It starts
        ' empty, so the first row always gets them.
        Dim sPrevCheckDup As String = ""
        Dim sChungguNO As String = ""
        Dim sMcnum As String = ""
        Dim sDupNum As String = ""
        Dim sCheckDup As String = ""
        Dim sAssmd As String = ""
        Dim nNextLine As Integer = 0
        Dim sSayu As String = ""
        Dim sSebusayu As String = ""
        Dim sFullSayu As String = ""
        Dim sSayuName As String = ""

        Dim sPChasu As String = ""
        Dim sPusiCode As String = ""
        Dim sGubun As String = ""
        Dim sChilyun As String = ""
        Dim sMilyun As String = ""
        Dim sWeek As String = ""
        Dim sDBName As String = ""
        Dim gnTable As String = ""
        Dim giTable As String = ""
        Dim sName As String = ""
        Dim sHanbang As String = ""
        Dim sHosp_saup As String = ""
        Dim sHosp_weib As String = ""

        sprF.ActiveSheetIndex = 1
        With sprF.Sheets(1)
            Call .ClearRange(0, 0, .RowCount, .ColumnCount, True)
        End With

        Call sprReSet("f0603")

        ' The join to f0602 on receipt number, mcnum, milyun and round supplies the name
        ' f0602_suname. An f0603 line without a matching f0602 row is not returned.
        SQL = " SELECT f0603.*, f0602.f0602_suname FROM f0603, f0602 "
        SQL = SQL & ControlChars.CrLf & " WHERE f0603.f0603_jupnum = f0602.f0602_jupnum"
        SQL = SQL & ControlChars.CrLf & " AND f0603.f0603_mcnum = f0602.f0602_mcnum"
        SQL = SQL & ControlChars.CrLf & " AND f0603.f0603_milyun = f0602.f0602_milyun"
        SQL = SQL & ControlChars.CrLf & " AND f0603.f0603_schasu = f0602.f0602_schasu"
        SQL = SQL & ControlChars.CrLf & " AND f0603.f0603_schasu = '" & EscapeSqlText(sChasu) & "' "
        SQL = SQL & ControlChars.CrLf & " AND f0603.f0603_jupnum = '" & EscapeSqlText(acNumber) & "'  "
        ' Sorting by the same fields that make up sCheckDup keeps the lines of one entry next to
        ' each other, which the header suppression below depends on. julnum and dup then order the
        ' lines within an entry.
        SQL = SQL & ControlChars.CrLf & " ORDER BY f0603_mcnum ASC, f0603_chilyun ASC, f0603_cnum ASC, f0603_milyun ASC, f0603_julnum ASC, f0603_dup ASC "

        dt = My_SELECT(myCon, SQL, "")
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        End If

        Call BarShow(sprF, "")

        Dim nCount As Long = dt.Rows.Count
        Dim ii As Long = 0
        nNextLine = 0
        With sprF.Sheets(1)
            ' Exactly one row per result row is needed, because nNextLine advances once per
            ' iteration whatever the lookup outcome; the NEXT_READ label sits before the
            ' increment.
            .RowCount = nCount

            For Each dataRow As DataRow In dt.Rows
                ii = ii + 1

                sMcnum = Trim(dataRow("f0603_mcnum") & "")
                sChilyun = Trim(dataRow("f0603_chilyun") & "")
                sChungguNO = Trim(dataRow("f0603_cnum") & "")
                sMilyun = Trim(dataRow("f0603_milyun") & "")
                ' julnum is used both as the displayed line number and, unquoted, as the numeric
                ' gn_dup filter in the lookup query.
                sDupNum = dataRow("f0603_julnum")
                sPusiCode = Trim(dataRow("f0603_ycode") & "")
                sSayu = Trim(dataRow("f0603_sayu") & "")
                sSebusayu = Trim(dataRow("f0603_sebusayu") & "")
                ' The full reason code joins sayu and sebusayu when sebusayu is present, so "A1"
                ' and "02" give "A102". Otherwise it is sayu alone.
                sFullSayu = sSayu
                If Trim(sSebusayu) <> "" Then sFullSayu = sSayu & sSebusayu

                ' sAssmd is passed as it stands. This method never assigns it.
                sSayuName = SayuNameSeek("0", sSayu, sSebusayu, sAssmd, False)
                sName = Trim(dataRow("f0602_suname") & "")

                ' The key is built before the claim-number lookup below, so an empty cnum adds
                ' nothing to it. Columns 0-4 are written only when the key differs from the
                ' previous row's key, so three lines of one entry show receipt number, mcnum,
                ' chilyun, name and milyun on the first line only.
                sCheckDup = sChasu & acNumber & sMcnum & sChilyun & sChungguNO & sMilyun   '//  중복체크
                If Trim(sPrevCheckDup) <> Trim(sCheckDup) Then
                    .Cells(nNextLine, 0).Value = Trim(acNumber)
                    .Cells(nNextLine, 1).Value = Trim(sMcnum)
                    .Cells(nNextLine, 2).Value = Trim(sChilyun)
                    .Cells(nNextLine, 3).Value = Trim(sName)
                    .Cells(nNextLine, 4).Value = Trim(sMilyun)
                    sPrevCheckDup = Trim(sCheckDup)
                End If

                .Cells(nNextLine, 5).Value = sDupNum
                .Cells(nNextLine, 6).Value = gasanNameSeek(Trim(dataRow("f0603_gubun") & ""))
                .Cells(nNextLine, 7).Value = sFullSayu
                .Cells(nNextLine, 8).Value = sSayuName
                .Cells(nNextLine, 9).Value = sPusiCode

                .Cells(nNextLine, 12).Value = Format(dataRow("f0603_jokumak"), "#,###")

                .Cells(nNextLine, 13).Value = Trim(dataRow("f0603_reason") & "")
                ' An empty remark is written as a single space.
                .Cells(nNextLine, 14).Value = If(Trim(dataRow("f0603_bigo") & "") <> "", Trim(dataRow("f0603_bigo") & ""), Space(1))

                ' A blank claim number from f0603 is replaced by one looked up from the receipt
                ' number. If that is also blank, the gi/gn lookup is skipped and columns 10 and 11
                ' stay empty.
                If Trim(sChungguNO) = "" Then
                    sChungguNO = ChungguNOSeek(acNumber, "")
                End If
                If Trim(sChungguNO) <> "" Then
                    Dim sChkNO As String = sChungguNO
                    Dim sOut1 As String = ""
                    Dim sOut2 As String = ""
                    Dim sOut3 As String = ""
                    ' The lookup runs only when ChasuChk returns True. The values it leaves in
                    ' sPChasu, sHosp_saup, sHosp_weib, sWeek and sHanbang choose the tables, the
                    ' database and the filter values.
                    If ChasuChk(sChkNO, sPChasu, sHosp_saup, sHosp_weib, sGubun, sWeek, sHanbang, sOut1, sOut2, sOut3) Then
                        ' giTable gets the gi table name and gnTable the gn table name. Both use
                        ' the suffix from the third character of sPChasu, so "AB0007" gives gi0007
                        ' and gn0007.
                        giTable = "gi" & Mid(sPChasu, 3)
                        gnTable = "gn" & Mid(sPChasu, 3)
                        ' My_SELECT runs the lookup against the database named here, which is
                        ' chosen from the hospital codes and sHanbang.
                        sDBName = GetDBName(sHosp_weib, sHosp_saup, sHanbang)

                        ' Any exception from building or running the lookup is caught and ignored.
                        ' Columns 10 and 11 are then left blank for this line, and the loop goes
                        ' on.
                        Try
                            SQL = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup, gn_ycode, gn_myung, gn_kumak "
                            SQL = SQL & ControlChars.CrLf & " FROM " & giTable & ", " & gnTable & " "
                            SQL = SQL & ControlChars.CrLf & " WHERE gi_week = gn_week"
                            SQL = SQL & ControlChars.CrLf & " AND gi_saup = gn_saup"
                            SQL = SQL & ControlChars.CrLf & " AND gi_weibgu = gn_weibgu"
                            SQL = SQL & ControlChars.CrLf & " AND gi_chart = gn_chart"
                            SQL = SQL & ControlChars.CrLf & " AND gi_yuhyung = gn_yuhyung"
                            SQL = SQL & ControlChars.CrLf & " AND gi_inymd = gn_inymd"
                            SQL = SQL & ControlChars.CrLf & " AND gi_ackgubun = gn_ackgubun"
                            SQL = SQL & ControlChars.CrLf & " AND gi_dup = gn_gidup "
                            SQL = SQL & ControlChars.CrLf & " AND gi_week = '" & EscapeSqlText(sWeek) & "' "
                            SQL = SQL & ControlChars.CrLf & " AND gi_saup = '" & EscapeSqlText(sHosp_saup) & "' "
                            SQL = SQL & ControlChars.CrLf & " AND gi_weibgu = '" & EscapeSqlText(sHosp_weib) & "' "
                            ' The line's milyun is zero-padded to five digits to match gi_ilyun,
                            ' so "12" becomes "00012". Only gi_yuhyung '05' rows count, and gn_dup
                            ' must equal this line's julnum.
                            SQL = SQL & ControlChars.CrLf & " AND gi_ilyun = '" & Format(Val(sMilyun), "00000") & "' "
                            SQL = SQL & ControlChars.CrLf & " AND gi_yuhyung = '05' "
                            SQL = SQL & ControlChars.CrLf & " AND gn_dup =" & sDupNum & " "

                            ' An empty result jumps to NEXT_READ, which skips columns 10 and 11
                            ' but still sizes the row and advances to the next.
                            dt1 = My_SELECT(myCon, SQL, sDBName)
                            If dt1.Rows.Count = 0 Then
                                dt1 = Nothing
                                GoTo NEXT_READ
                            End If
                            ' Only the first returned row is used, even when the join matches
                            ' several.
                            .Cells(nNextLine, 10).Value = Trim(dt1.Rows(0).Item("gn_myung") & "")
                            .Cells(nNextLine, 11).Value = Format(Val(dt1.Rows(0).Item("gn_kumak")), "#,###")
                            dt1 = Nothing
                        Catch ex As Exception

                        End Try
                    End If
                End If

NEXT_READ:
                ' Every row, whether or not the lookup filled it, gets 10 percent more than its
                ' preferred height, so a preferred height of 20 becomes 22.
                .Rows(nNextLine).Height = .GetPreferredRowHeight(nNextLine) * 1.1

                nNextLine = nNextLine + 1
                Call BarValue(ii, nCount, "")
            Next
        End With

        dt = Nothing
        ' Closes the progress bar opened before the loop; the early return above comes before
        ' BarShow, so no bar is left open on that path.
        Call BarDispose()

        Return True
    End Function
#End Region

End Class
