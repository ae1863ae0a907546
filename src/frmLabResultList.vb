Imports cspModCommon.modCommon
Imports MySql.Data.MySqlClient
Imports cspModComRecord.modComRecord
Imports FarPoint.Win.Spread
Imports System.Windows.Forms

Public Class frmLabResultList
    Public Chart As String
    Public Symd As String
    Public Eymd As String
    Public Sub firstSetting()
        ' The filter panel appears only when Setup75 is "Y", in either case.
        If UCase$(WSREC.Setup75) = "Y" Then
            panSelect.Visible = True
        Else
            panSelect.Visible = False
        End If

        ComNameSeek()

    End Sub
    ''' <summary>
    ''' Stores the criteria so that cmdFind can rerun the same query. Symd and Eymd are yyyyMMdd.
    ''' </summary>
    Public Sub labResultList(ByVal sChart As String, ByVal sSymd As String, ByVal sEymd As String)
        Chart = sChart
        Symd = sSymd
        Eymd = sEymd
        labList()
    End Sub
    Public Sub labList()
        Dim Labs As String
        Dim ysCode As String
        Dim subCode As String
        Dim kk As Integer

        ' cmbLabs items put the code in a 10-character field, as padded by labsComboSet.
        Labs = Trim(Microsoft.VisualBasic.Left(cmbLabs.Text, 10))
        If Trim(Labs) = "" Then
            Labs = "00"
        End If

        ysCode = "00"
        subCode = "00"
        If Trim(cmbLabCode.Text) <> "" Then
            Dim Values() As String
            ' Items read "name,ysCode,subCode". With fewer than three parts, both codes stay "00",
            ' meaning all.
            Values = Split(cmbLabCode.Text, ",")
            If UBound(Values) >= 2 Then
                ysCode = Trim(Values(1))
                subCode = Trim(Values(2))
            End If

        End If

        kk = 1
        ' labResult is always called with 1 from here. Case Else is reached only through its
        ' default of 0.
        If optList2.CheckState = CheckState.Checked Then kk = 2
        If kk = 2 Then
            labResultOfDate(Labs, ysCode, subCode)
        Else
            labResult(kk, Labs, ysCode, subCode)
        End If

    End Sub
    Private Sub labResult(Optional ByVal labType As Integer = 0, Optional ByVal Labs As String = "", Optional ByVal ysCode As String = "", Optional ByVal subCode As String = "")
        '0 = All, 1 = 수가별, 2 = 사용자별

        Dim chTable As String
        Dim laTable As String

        Dim gdSql As String
        Dim gdDt As DataTable
        Dim gdRec As gdRecord

        Dim chSql As String
        Dim chDt As DataTable
        Dim chRec As chRecord

        Dim laSql As String
        Dim laDt As DataTable
        Dim laRec As laRecord

        Dim SaveChartYM As String
        Dim findChartDate As String
        Dim findChartWeib As String
        Dim findChartYscode As String


        Dim row As Int32
        Dim bColor As String

        Dim spd0 As FarPoint.Win.Spread.SheetView
        Dim spd As FarPoint.Win.Spread.SheetView
        spd0 = sprLabResult1.ActiveSheet
        With spd0
            ' Cleared before the query, so an empty result leaves an empty sheet rather than old
            ' results.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0

        End With
        spd0 = Nothing

        gdSql = " SELECT * FROM gd03 "
        gdSql = gdSql & " WHERE gd_chart = '" & SqlEsc(Chart) & "'   "
        gdSql = gdSql & " AND gd_gubun = '03' "

        gdSql = gdSql & " AND gd_ymd >= '" & SqlEsc(Symd) & "' "
        gdSql = gdSql & " AND gd_ymd <= '" & SqlEsc(Eymd) & "' "
        gdSql = gdSql & " AND gd_dc <> '1' "


        ' Grouping below works by change detection, so rows with the same date and weibgu must be
        ' adjacent. Keep gd_ymd and gd_weibgu as the leading sort keys.
        gdSql = gdSql & " ORDER BY gd_ymd " & If(WSREC.listAscending, "ASC", "DESC") & ", gd_weibgu ASC, gd_gubun ASC "
        gdDt = My_SELECT(myCon, gdSql, "")

        If gdDt.Rows.Count = 0 Then
            gdDt = Nothing
            Exit Sub
        End If

        findChartDate = ""
        findChartWeib = ""
        findChartYscode = ""
        SaveChartYM = ""

        ' row is the last written row. Each gd row takes one line for date, in/out and notes, and
        ' each ch or la row takes one more.
        row = -1


        spd = sprLabResult1.ActiveSheet
        With spd
            For Each gdDr As DataRow In gdDt.Rows
                ' DoEvents lets other UI events run in the middle of this loop, including another
                ' 조회 click.
                System.Windows.Forms.Application.DoEvents()
                gdRec = gdReadFromRs(gdDr)

                chTable = "ch" & Microsoft.VisualBasic.Left(gdRec.Ymd, 6)
                laTable = "la" & Microsoft.VisualBasic.Left(gdRec.Ymd, 6)

                ' findChartDate holds the last yyyyMM. This way TableCreate runs once per month
                ' change, not once per row.
                If Trim(findChartDate) <> Microsoft.VisualBasic.Left(gdRec.Ymd, 6) Then
                    TableCreate(myCon, "support", WSREC.DBDir, chTable)
                    If labType <> 0 Then TableCreate(myCon, "support", WSREC.DBDir, laTable)
                    findChartDate = Microsoft.VisualBasic.Left(gdRec.Ymd, 6)
                End If

                row = row + 1
                ' The sheet grows 100 rows at a time. It is trimmed to the used rows after the
                ' loop.
                If .RowCount <= row + 1 Then
                    .RowCount += 100
                End If

                ' A new date prints the date and resets the in/out and code trackers, so both are
                ' printed again under it.
                If Trim(findChartWeib) <> Trim(gdRec.Ymd) Then
                    ' Turns the 8-digit value into dashed form. Example: 12345678 becomes
                    ' "1234-56-78".
                    .Cells(row, 0).Value = Format(myVal(gdRec.Ymd), "0000-00-00")
                    findChartWeib = Trim(gdRec.Ymd)

                    SaveChartYM = ""
                    findChartYscode = ""
                End If

                If Trim(SaveChartYM) <> Trim(gdRec.Weibgu) Then
                    ' Weibgu "1" shows as 입원. Every other value shows as 외래.
                    If Trim(gdRec.Weibgu) = "1" Then
                        .Cells(row, 1).Value = "입원"
                    Else
                        .Cells(row, 1).Value = "외래"
                    End If
                    SaveChartYM = Trim(gdRec.Weibgu)

                    findChartYscode = ""

                End If

                .Cells(row, 7).Text = "참고사항"
                .Cells(row, 8).Text = gdRec.Chamgo

                chSql = " Select * FROM " & chTable & " "
                chSql = chSql & " WHERE ch_gdauto = " & gdRec.Auto & " "
                chSql = chSql & " And ch_jrauto = " & gdRec.jrAuto & " "
                chSql = chSql & " And ch_chart = '" & SqlEsc(gdRec.Chart) & "' "
                chSql = chSql & " AND ch_ymd = '" & SqlEsc(gdRec.Ymd) & "' "
                chSql = chSql & " AND ch_gubun = '03' "
                chSql = chSql & " AND ch_sebugubun = '" & SqlEsc(gdRec.sebuGubun) & "' "

                chSql = chSql & " AND ( ch_mcodegubun = 'J' or ch_mcodegubun = 'M' ) "
                chSql = chSql & " AND ch_dc <> '1' "
                chSql = chSql & " ORDER BY ch_dup1 ASC "
                chDt = My_SELECT(myCon, chSql, "")

                If chDt.Rows.Count = 0 Then
                    chDt = Nothing
                    GoTo nextChDatRow
                End If

                For Each chDr As DataRow In chDt.Rows
                    Application.DoEvents()

                    chRec = chReadFromRs(chDr)

                    row = row + 1
                    If .RowCount <= row + 1 Then
                        .RowCount += 100
                    End If

                    Select Case labType
                        Case 1
                            .Cells(row, 2).Value = chRec.ysCode
                            .Cells(row, 3).Value = chRec.Myung

                            If Trim(chRec.mCodeGubun) = "M" Then
                                ' FromOle reads &H80FF as BGR, giving red 255, green 128, blue 0.
                                ' M rows are tinted this way and get no la detail.
                                .Cells(row, 2, row, .ColumnCount - 1).ForeColor = ColorTranslator.FromOle(&H80FF)
                            Else
                                laSql = " SELECT * FROM " & laTable & " "
                                laSql = laSql & " WHERE la_chauto  = " & chRec.Auto & " "
                                laSql = laSql & " AND la_dc <> '1' "
                                laSql = laSql & " ORDER BY la_dup ASC "
                                laDt = My_SELECT(myCon, laSql, "")

                                ' With no la rows, row is not stepped back, and the line keeps
                                ' only the code and name.
                                If laDt.Rows.Count = 0 Then
                                    laDt = Nothing
                                    GoTo nextLaDatRow
                                End If

                                ' Steps back so that the first la result shares the line that
                                ' already holds the order code and name.
                                row = row - 1
                                For Each laDr As DataRow In laDt.Rows
                                    Application.DoEvents()
                                    laRec = laReadFromRs(laDr)

                                    ' Recomputed only for checked orders whose stored flag is not
                                    ' already "1". A stored "1" is always honoured.
                                    If Trim(chRec.Chk) = "1" And Trim(laRec.abNormal) <> "1" Then
                                        If IsNumeric(laRec.Values) Then
                                            If abNormalCheck(gdRec.Sex, myVal(gdRec.Nai), chRec.ysCode, laRec.subCode, laRec.Values) Then
                                                laRec.abNormal = "1"
                                            End If
                                        End If
                                    End If

                                    row = row + 1
                                    If .RowCount <= row + 1 Then
                                        .RowCount += 100
                                    End If

                                    If Trim(laRec.Chk) = "1" Then
                                        .Cells(row, 4).Value = True
                                    End If

                                    .Cells(row, 5).Value = laRec.subMyung
                                    .Cells(row, 6).Value = Format(myVal(laRec.Beginymd), "0000-00-00")
                                    .Cells(row, 7).Value = labBaseNameSeek("B", laRec.sampleType)

                                    ' Results of unchecked orders are shown blank, even when a
                                    ' value exists.
                                    If Trim(chRec.Chk) = "1" Then
                                        .Cells(row, 8).Value = laRec.Values
                                        If Trim(laRec.abNormal) = "1" Then
                                            .Cells(row, 8).ForeColor = Color.Red
                                        End If
                                    Else
                                        .Cells(row, 8).Value = ""
                                    End If

                                    .Cells(row, 9).Value = laRec.Danwi
                                    .Cells(row, 10).Value = laRec.Jungsang

                                    .Cells(row, 11).Value = laRec.subCode

                                    .Cells(row, 12).Value = gdRec.Jinchal
                                    .Cells(row, 13).Value = gdRec.sebuGubun

                                    If Trim(chRec.sutakChk) = "1" Then
                                        .Cells(row, 14).Value = "위탁"
                                    End If
                                    .Cells(row, 15).Value = laRec.Username
                                    .Cells(row, 16).Value = laRec.Etc3
                                Next
nextLaDatRow:
                                laDt = Nothing

                            End If
                        Case Else
                            bColor = "0"
                            If Trim(chRec.Chk) = "1" Then
                                If IsNumeric(chRec.Values) Then
                                    If abNormalCheck(gdRec.Sex, myVal(gdRec.Nai), chRec.ysCode, chRec.subCode, chRec.Values) Then
                                        bColor = "1"
                                    End If
                                End If
                            End If

                            ' Code and name are printed only on the first row of a code within the
                            ' same date and in/out group.
                            If Trim(findChartYscode) <> Trim(chRec.ysCode) Then
                                .Cells(row, 2).Value = chRec.ysCode
                                .Cells(row, 3).Value = chRec.Myung
                                findChartYscode = Trim(chRec.ysCode)
                            End If

                            If Trim(chRec.mCodeGubun) = "M" Then
                                .Cells(row, 0, row, .ColumnCount - 1).BackColor = ColorTranslator.FromOle(&H80FF)
                            Else
                                If Trim(chRec.Chk) = "1" Then
                                    .Cells(row, 4).Value = True
                                End If

                                .Cells(row, 5).Value = chRec.subMyung
                                .Cells(row, 6).Value = Format(myVal(chRec.Gumymd), "0000-00-00")

                                If Trim(chRec.Chk) = "1" Then
                                    .Cells(row, 8).Value = chRec.Values
                                    If Trim(bColor) = "1" Then .Cells(row, 8).ForeColor = Color.Red
                                Else
                                    .Cells(row, 8).Value = ""
                                End If

                                .Cells(row, 10).Value = chRec.Jungsang
                                .Cells(row, 11).Value = chRec.subCode

                                .Cells(row, 12).Value = gdRec.Jinchal
                                .Cells(row, 13).Value = gdRec.sebuGubun

                                If Trim(chRec.sutakChk) = "1" Then
                                    .Cells(row, 14).Value = "위탁"
                                End If
                                .Cells(row, 15).Value = chRec.Username
                            End If

                    End Select
                Next
nextChDatRow:
                chDt = Nothing

            Next gdDr

            ' row is at least 0 here, because gdDt had rows and each one wrote a line.
            .RowCount = row + 1

            ' Fits each row to its wrapped text, since several columns are multiline.
            For row = 0 To .RowCount - 1
                .SetRowHeight(row, CInt(.GetPreferredRowHeight(row)))
            Next

        End With

        spd = Nothing

        gdDt = Nothing

    End Sub
    Private Sub tmpTableCreate()
        Dim Sql As String

        ' The table is dropped and rebuilt on every date-grid load. COMNAME in the name keeps each
        ' COMNAME's copy apart in the "test" database.
        If TableExist(myCon, "", "test", "labhistory" & COMNAME, False) = True Then
            Sql = " DROP TABLE labhistory" & COMNAME & " "
            My_EXECUTE(myCon, Sql, "test")
        End If

        Sql = " CREATE TABLE labhistory" & COMNAME & " ( "
        Sql = Sql & vbCrLf & " lh_ymd VARCHAR(8) NOT NULL, "
        Sql = Sql & vbCrLf & " lh_yscode VARCHAR(20) NOT NULL, "
        Sql = Sql & vbCrLf & " lh_subcode VARCHAR(20) NOT NULL, "
        Sql = Sql & vbCrLf & " lh_submyung VARCHAR(100), "

        Sql = Sql & vbCrLf & " lh_jungsang VARCHAR(100), "

        Sql = Sql & vbCrLf & " lh_values TEXT, "
        Sql = Sql & vbCrLf & " lh_col INTEGER DEFAULT 0, "

        ' REPLACE INTO on this key keeps one value per day per test. Source rows come ordered by
        ' la_dup ascending, so the last duplicate of a day wins.
        Sql = Sql & vbCrLf & " PRIMARY KEY ( lh_ymd, lh_yscode, lh_subcode )) "

        My_EXECUTE(myCon, Sql, "test")

    End Sub
    Private Sub labResultOfDate(Optional ByVal Labs As String = "", Optional ByVal ysCode As String = "", Optional ByVal subCode As String = "")

        tmpTableCreate()

        Dim Sql As String
        Dim dt As DataTable
        Dim YM As String
        Dim nYear, nMonth As Integer
        Dim Bd, Ed As String
        Dim LaTable As String

        Dim laymd As String
        Dim laysCode As String
        Dim lasubCode As String
        Dim lasubMyung As String
        Dim lavalues As String
        Dim lajungsang As String

        Dim k As Long

        k = 0
        YM = Microsoft.VisualBasic.Left(Symd, 6)
        ' Months are compared as 6-digit yyyyMM strings. This only orders correctly while Symd and
        ' Eymd are 8-digit yyyyMMdd.
        Do While Trim(YM) <= Microsoft.VisualBasic.Left(Eymd, 6)
            nYear = CInt(Microsoft.VisualBasic.Left(YM, 4))
            nMonth = CInt(Microsoft.VisualBasic.Mid$(YM, 5, 2))

            ' The first month starts at Symd and the last month ends at Eymd. Months in between
            ' start at day 01, and their end day comes from NalsuGaesan2.
            If Trim(YM) = Microsoft.VisualBasic.Left(Symd, 6) Then
                Bd = Trim(Symd)
                If Trim(YM) = Microsoft.VisualBasic.Left(Eymd, 6) Then
                    Ed = Trim(Eymd)
                Else
                    Ed = Trim(YM) & NalsuGaesan2(CInt(Microsoft.VisualBasic.Left(YM, 4)), CInt(Microsoft.VisualBasic.Mid$(YM, 5, 2)))
                End If
            Else
                If Trim(YM) = Microsoft.VisualBasic.Left(Eymd, 6) Then
                    Bd = Trim(YM) + "01"
                    Ed = Trim(Eymd)
                Else
                    Bd = Trim(YM) + "01"
                    Ed = Trim(YM) & NalsuGaesan2(CInt(Microsoft.VisualBasic.Left(YM, 4)), CInt(Microsoft.VisualBasic.Mid$(YM, 5, 2)))
                End If
            End If

            LaTable = "la" & Trim(YM)
            ' A month with no la table contributes nothing and is skipped.
            If TableExist(myCon, "support", WSREC.DBDir, LaTable, False) = True Then
                ' la_key is fixed-width. MID is 1-based, so chars 6–13 hold the chart and chars
                ' 21–28 hold the yyyyMMdd date.
                Sql = " SELECT MID(la_key, 21, 8) AS laymd, la_yscode, la_subcode, la_submyung, la_values, la_jungsang "
                Sql = Sql & " FROM " & LaTable & " "
                Sql = Sql & " WHERE MID(la_key, 6, 8) = '" & SqlEsc(Chart) & "' "
                Sql = Sql & " AND MID(la_key, 21, 8) >= '" & SqlEsc(Bd) & "' "
                Sql = Sql & " AND MID(la_key, 21, 8) <= '" & SqlEsc(Ed) & "' "
                ' The lab filter applies only when a lab is chosen. The test filter also needs
                ' both codes to differ from "00".
                If Trim(Labs) <> "00" Then
                    Sql = Sql & " AND la_labs = '" & SqlEsc(Labs) & "' "
                    If Trim(ysCode) <> "00" And Trim(subCode) <> "00" Then
                        Sql = Sql & " AND la_yscode = '" & SqlEsc(ysCode) & "' "
                        Sql = Sql & " AND la_subcode = '" & SqlEsc(subCode) & "' "
                    End If
                End If
                Sql = Sql & " AND la_dc <> '1' "

                Sql = Sql & " ORDER BY laymd ASC, la_labs ASC, la_key ASC, la_dup ASC "

                dt = My_SELECT(myCon, Sql, "")

                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        laymd = Trim(dr("Laymd") & "")
                        laysCode = Trim(dr("la_yscode") & "")
                        lasubCode = Trim(dr("la_subcode") & "")
                        lasubMyung = Trim(dr("la_submyung") & "")
                        lavalues = Trim(dr("la_values") & "")
                        lajungsang = Trim(dr("la_jungsang") & "")

                        Sql = " REPLACE INTO labhistory" & COMNAME & " VALUES ( "

                        Sql = Sql & vbCrLf & " '" & SqlEsc(laymd) & "', '" & SqlEsc(laysCode) & "', '" & SqlEsc(lasubCode) & "', "

                        Sql = Sql & vbCrLf & " '" & SqlEsc(lasubMyung) & "', '" & SqlEsc(lajungsang) & "', '" & SqlEsc(lavalues) & "', 0 )"

                        My_EXECUTE(myCon, Sql, "test")

                    Next
                End If

                dt = Nothing
            End If

            ' Roll month 12 over to month 1 of the next year before rebuilding YM.
            nMonth += 1
            If nMonth > 12 Then
                nYear += 1
                nMonth = 1
            End If

            YM = Format(myVal(CStr(nYear)), "0000") + Format(myVal(CStr(nMonth)), "00")

        Loop

        Dim spd As FarPoint.Win.Spread.SheetView
        spd = sprLabResult2.ActiveSheet
        With spd
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .ColumnCount = 2
        End With
        spd = Nothing

        Dim kk As Long
        kk = 1


        Sql = " SELECT DISTINCT lh_ymd FROM labhistory" & COMNAME & " "
        Sql = Sql & " ORDER BY lh_ymd ASC "

        dt = My_SELECT(myCon, Sql, "test")
        If dt.Rows.Count > 0 Then
            spd = sprLabResult2.ActiveSheet
            spd.ColumnCount = dt.Rows.Count + 2

            For Each dr As DataRow In dt.Rows
                YM = Trim(dr("lh_ymd") & "")

                ' kk starts at 1, so the first date lands in column 2. Columns 0 and 1 hold the
                ' name and range. Example: 3 distinct dates give ColumnCount 5, with dates in
                ' columns 2, 3 and 4.
                kk = kk + 1
                spd.ColumnHeader.Cells(0, CInt(kk)).Text = Format(myVal(YM), "0000-00-00")

                ' lh_col stores each date's grid column, so the next pass can place a value
                ' without searching the headers.
                Sql = " UPDATE labhistory" & COMNAME & " SET "
                Sql = Sql & vbCrLf & " lh_col = " & kk & " "
                Sql = Sql & vbCrLf & " WHERE lh_ymd = '" & SqlEsc(YM) & "' "

                My_EXECUTE(myCon, Sql, "test")

            Next

            spd = Nothing

        End If

        dt = Nothing

        Dim yCode, subCode2 As String
        Dim subMyung As String

        yCode = ""
        subCode2 = ""
        Dim findCode As String

        findCode = ""
        k = -1
        Sql = " SELECT lh_yscode, lh_subcode, lh_submyung, lh_ymd, lh_jungsang, lh_values, lh_col FROM labhistory" & COMNAME & " "
        ' Ordering by code pair puts each test's rows together. One grid row is then started per
        ' code change.
        Sql = Sql & " ORDER BY lh_yscode ASC, lh_subcode ASC, lh_ymd ASC "

        dt = My_SELECT(myCon, Sql, "test")
        If dt.Rows.Count > 0 Then
            spd = sprLabResult2.ActiveSheet
            For Each dr As DataRow In dt.Rows
                yCode = Trim(dr("lh_yscode") & "") & Trim(dr("lh_subcode") & "")
                subMyung = Trim(dr("lh_submyung") & "")
                lajungsang = Trim(dr("lh_jungsang") & "")
                lavalues = Trim(dr("lh_values") & "")
                kk = CLng(dr("lh_col"))

                ' The name and range shown are those of the test's earliest date.
                If Trim(findCode) <> Trim(yCode & "") Then
                    k = k + 1
                    If spd.RowCount <= k + 1 Then
                        spd.RowCount += 100
                    End If
                    spd.Cells(CInt(k), 0).Value = Trim(subMyung)
                    spd.Cells(CInt(k), 1).Value = Trim(lajungsang)
                    findCode = Trim(yCode)
                End If

                spd.Cells(CInt(k), CInt(kk)).Value = Trim(lavalues)

            Next

            spd = Nothing

        End If

        dt = Nothing

    End Sub
    ''' <summary>
    ''' Returns "" when no labbase row matches. Otherwise it returns the first row's name.
    ''' </summary>
    Private Function labBaseNameSeek(ByVal Inx As String, ByVal Code As String) As String
        Dim Sql As String
        Dim dt As DataTable

        Sql = " SELECT lb_myung FROM labbase "
        Sql = Sql & " WHERE lb_index = '" & SqlEsc(Inx) & "' "
        Sql = Sql & " AND lb_code = '" & SqlEsc(Code) & "' "
        dt = My_SELECT(myCon, Sql, "")

        If dt.Rows.Count = 0 Then
            labBaseNameSeek = ""
        Else
            labBaseNameSeek = Trim(dt.Select()(0).Item("lb_myung") & "")
        End If

        dt = Nothing

    End Function
    ''' <summary>
    ''' Returns True when Values falls outside the kgs normal range chosen by age and sex. The
    ''' caller checks IsNumeric first, because CDbl(Values) throws on text.
    ''' </summary>
    Private Function abNormalCheck(ByVal Sex As String, ByVal Nai As String, ByVal ysCode As String, ByVal subCode As String, ByVal Values As String) As Boolean
        Dim Sql As String
        Dim dt As DataTable

        Dim gsMaleHigh As String
        Dim gsMaleLow As String
        Dim gsFemaleHigh As String
        Dim gsFemaleLow As String
        Dim gsChildHigh As String
        Dim gsChildLow As String

        Dim dr() As DataRow

        gsMaleHigh = ""
        gsMaleLow = ""
        gsFemaleHigh = ""
        gsFemaleLow = ""
        gsChildHigh = ""
        gsChildLow = ""

        '정상 범위가 있는 경우만...
        Sql = " SELECT * FROM kgs "
        Sql = Sql & " WHERE gs_code = '" & SqlEsc(ysCode) & "' "
        Sql = Sql & " AND gs_subcode = '" & SqlEsc(subCode) & "' "
        dt = My_SELECT(myCon, Sql, "")


        ' Only the first kgs row for the code pair is read. Bounds that are empty or non-numeric
        ' become 0 below.
        If dt.Rows.Count > 0 Then
            dr = dt.Select()
            gsMaleHigh = Trim(dr(0).Item("gs_malehigh") & "")
            gsMaleLow = Trim(dr(0).Item("gs_malelow") & "")
            gsFemaleHigh = Trim(dr(0).Item("gs_femalehigh") & "")
            gsFemaleLow = Trim(dr(0).Item("gs_femalelow") & "")
            gsChildHigh = Trim(dr(0).Item("gs_childhigh") & "")
            gsChildLow = Trim(dr(0).Item("gs_childlow") & "")

        End If

        dr = Nothing
        dt = Nothing


        Dim fHigh, fLow As Single
        ' Under age 8 the child range is used whatever the sex. From 8 up, "M" picks the male
        ' range and any other sex value picks the female range.
        If CInt(Nai) < 8 Then
            fHigh = 0
            If IsNumeric(gsChildHigh) Then
                fHigh = CSng(gsChildHigh)
            End If
            fLow = 0
            If IsNumeric(gsChildLow) Then
                fLow = CSng(gsChildLow)
            End If
        Else
            If Trim(Sex) = "M" Then
                fHigh = 0
                If IsNumeric(gsMaleHigh) Then
                    fHigh = CSng(gsMaleHigh)
                End If
                fLow = 0
                If IsNumeric(gsMaleLow) Then
                    fLow = CSng(gsMaleLow)
                End If
            Else
                fHigh = 0
                If IsNumeric(gsFemaleHigh) Then
                    fHigh = CSng(gsFemaleHigh)
                End If
                fLow = 0
                If IsNumeric(gsFemaleLow) Then
                    fLow = CSng(gsFemaleLow)
                End If
            End If
        End If


        ' Both bounds at 0 means no usable range, so the value is never flagged. Otherwise it is
        ' flagged when strictly outside. Example: male low 3.5, high 5.0 gives 5.2 flagged, while
        ' 5.0 and 3.5 are not.
        If Not (fHigh = 0 And fLow = 0) And (CDbl(Values) > fHigh Or CDbl(Values) < fLow) Then
            abNormalCheck = True
        Else
            abNormalCheck = False
        End If

    End Function

    ''' <summary>
    ''' Handles both radios. The combos are enabled only for the date grid, because only
    ''' labResultOfDate uses the lab and code filters.
    ''' </summary>
    Private Sub optList1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optList1.CheckedChanged, optList2.CheckedChanged
        If optList1.CheckState = CheckState.Checked Then
            sprLabResult1.Visible = True
            sprLabResult2.Visible = False
            cmbLabs.Enabled = False
            cmbLabCode.Enabled = False
        Else
            sprLabResult2.Visible = True
            sprLabResult1.Visible = False
            cmbLabs.Enabled = True
            cmbLabCode.Enabled = True
        End If
    End Sub

    Private Sub cmbLabs_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLabs.DropDown
        labsComboSet()
    End Sub
    Private Sub labsComboSet()
        With cmbLabs
            Dim T_Text As String

            ' Items.Clear can reset Text, so the typed or selected text is restored afterwards.
            T_Text = .Text

            .Items.Clear()

            .Text = T_Text

            .Items.Add(LSet("00", 10) + " " + "전체")

            Dim Sql As String
            Dim dt As DataTable

            Dim lbCode As String
            Dim lbMyung As String

            Sql = " SELECT lb_code, lb_myung FROM labbase "
            Sql = Sql & " WHERE lb_index = 'E' "
            Sql = Sql & " ORDER BY lb_code ASC "
            dt = My_SELECT(myCon, Sql, "")
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    lbCode = Trim(dr("lb_code") & "")
                    lbMyung = Trim(dr("lb_myung") & "")
                    cmbLabs.Items.Add(LSet(lbCode, 10) + " " + lbMyung)
                Next
            End If

            dt = Nothing

        End With

        ' The code list depends on the chosen lab, so it is emptied whenever the lab list is
        ' rebuilt.
        With cmbLabCode
            .Items.Clear()
            .Text = ""
        End With

    End Sub
    Private Sub cmbLabCode_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLabCode.DropDown
        Dim strLabs As String

        strLabs = Microsoft.VisualBasic.Left(cmbLabs.Text, 8)

        If Trim(strLabs) = "" Then Exit Sub
        labCodeComboSet(strLabs)


    End Sub
    Private Sub labCodeComboSet(ByVal Labs As String)

        Dim Sql As String
        Dim dt As DataTable
        Dim ysCode, subCode As String
        Dim subMyung As String

        subMyung = "전 체"
        LSet(subMyung, 30)

        With cmbLabCode
            Dim T_Text As String

            T_Text = .Text

            .Items.Clear()

            .Text = T_Text

            ' The ",00,00" tail makes labList parse this entry as all tests.
            .Items.Add(subMyung & ",00,00")
            If Trim(Labs) <> "00" Then
                Sql = " SELECT gs_code, gs_subcode, gs_submyung FROM kgs "
                Sql = Sql & " WHERE gs_labs = '" & SqlEsc(Labs) & "' "
                Sql = Sql & " ORDER BY gs_code ASC, gs_dup ASC "
                dt = My_SELECT(myCon, Sql, "")
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows
                        ysCode = Trim(dr("gs_code") & "")
                        subCode = Trim(dr("gs_subcode") & "")
                        subMyung = Trim(dr("gs_submyung") & "")
                        cmbLabCode.Items.Add(LSet(subMyung, 30) + "," + ysCode + "," + subCode)
                    Next
                End If
                dt = Nothing
            End If

        End With

    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        labList()
    End Sub

    Private Function SqlEsc(ByVal value As String) As String
        ' Appending "" turns Nothing into an empty string before escaping. The result is only
        ' valid inside single quotes.
        Return MySqlHelper.EscapeString(value & "")
    End Function
End Class
