' Copies Bohun claim rows from query results into BohunListRecord values and writes them into the
' four sheets of sprList, one record per sheet row. rsRead fills a record from a DataRow and
' blanks its department and diagnosis fields, so skRead must run after it to look them up in the
' gs table. jinchalSeek and SayuNameSeek resolve further text from other tables. Every lookup
' builds SQL text with values escaped by SqlText and runs it through My_SELECT on the shared
' myCon.
Imports braneTec.modChunggu
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Partial Public Class frmEDIBohun
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Writes one record into sheet 0, locating each cell by its column header name rather than by
    ''' a fixed index.
    ''' </summary>
    Private Sub spreadSheet1Add(ByVal Row As Integer, ByVal blR As BohunListRecord)

        With sprList.Sheets(0)
            ' Sets the row count to exactly Row + 1, so a smaller Row than a previous call would
            ' drop the later rows; callers must write rows in ascending order from 0.
            .RowCount = Row + 1

            ' The serial number is the zero-based Row, so the first row shows 0.
            .Cells(Row, .Columns("일련번호").Index).Text = Row
            .Cells(Row, .Columns("진료월").Index).Text = blR.Ym
            ' Only a trimmed Weibgu of "1" shows inpatient; any other value, blank included, shows
            ' outpatient.
            .Cells(Row, .Columns("진료구분").Index).Text = If(Trim(blR.Weibgu) = "1", "입원", "외래")
            .Cells(Row, .Columns("위탁병원").Index).Text = blR.Yoyangkiho
            .Cells(Row, .Columns("보훈번호").Index).Text = blR.BohunNO
            .Cells(Row, .Columns("수진자명").Index).Text = blR.Suname
            .Cells(Row, .Columns("생년월일").Index).Text = blR.Jumin
            .Cells(Row, .Columns("대상구분").Index).Text = bohunGubunSeek(blR.Bohun)
            .Cells(Row, .Columns("진료과명").Index).Text = blR.kwaMyung
            .Cells(Row, .Columns("상병명").Index).Text = blR.skMyung
            ' Val turns non-numeric text into 0 before formatting, so "1234567" shows "1,234,567"
            ' and "" shows "0".
            .Cells(Row, .Columns("진료기간").Index).Text = Format(Val(blR.Ilsu), "#,0")
            .Cells(Row, .Columns("총진료비").Index).Text = Format(Val(blR.Chong), "#,0")
            .Cells(Row, .Columns("보험자부담금").Index).Text = Format(Val(blR.Chung), "#,0")
            .Cells(Row, .Columns("본인부담금").Index).Text = Format(Val(blR.Bon), "#,0")
            .Cells(Row, .Columns("보훈병원청구액").Index).Text = Format(Val(blR.BohunKumak), "#,0")
            .Cells(Row, .Columns("삭감액").Index).Text = Format(Val(blR.jKumak), "#,0")
            ' The code and its name are joined with a space, so when both are empty the cell holds
            ' a single space.
            .Cells(Row, .Columns("삭감사유").Index).Text = blR.jSayu & " " & blR.jSayuName
            .Cells(Row, .Columns("지급액").Index).Text = blR.sSimsaKumak
            .Cells(Row, .Columns("관계").Index).Text = blR.Kwangye
            .Cells(Row, .Columns("나이").Index).Text = blR.Age
            .Cells(Row, .Columns("비고").Index).Text = blR.Bigo

        End With

    End Sub
    ''' <summary>
    ''' Writes the summary columns of a record into sheet 1, using the same header lookup and
    ''' row-count rule as sheet 0.
    ''' </summary>
    Private Sub spreadSheet2Add(ByVal Row As Integer, ByVal blR As BohunListRecord)

        With sprList.Sheets(1)
            .RowCount = Row + 1

            .Cells(Row, .Columns("일련번호").Index).Text = Row
            .Cells(Row, .Columns("보훈번호").Index).Text = blR.BohunNO
            .Cells(Row, .Columns("대상구분").Index).Text = bohunGubunSeek(blR.Bohun)
            .Cells(Row, .Columns("진료구분").Index).Text = If(Trim(blR.Weibgu) = "1", "입원", "외래")
            .Cells(Row, .Columns("수진자명").Index).Text = blR.Suname
            .Cells(Row, .Columns("생년월일").Index).Text = blR.Jumin
            .Cells(Row, .Columns("진료과명").Index).Text = blR.kwaMyung
            .Cells(Row, .Columns("상병명").Index).Text = blR.skMyung
            .Cells(Row, .Columns("진료기간").Index).Text = Format(blR.Ilsu, "##,###")
            .Cells(Row, .Columns("총진료비").Index).Text = Format(blR.Chong, "#,0")
            .Cells(Row, .Columns("보험자부담금").Index).Text = Format(blR.Chung, "#,0")
            .Cells(Row, .Columns("본인부담금").Index).Text = Format(blR.Bon, "#,0")
            .Cells(Row, .Columns("보훈병원청구액").Index).Text = Format(blR.BohunKumak, "#,0")

        End With

    End Sub
    ''' <summary>
    ''' Fills sheet 2 with the claimed amounts beside the reviewed amounts (the s-prefixed fields),
    ''' plus the claim, bundle and receipt numbers; this sheet has no serial number column.
    ''' </summary>
    Private Sub spreadSheet3Add(ByVal Row As Integer, ByVal blR As BohunListRecord)

        With sprList.Sheets(2)
            .RowCount = Row + 1

            .Cells(Row, .Columns("진료월").Index).Text = blR.Ym
            .Cells(Row, .Columns("진료구분").Index).Text = If(Trim(blR.Weibgu) = "1", "입원", "외래")
            .Cells(Row, .Columns("청구번호").Index).Text = blR.ChugguNO
            .Cells(Row, .Columns("심사차수").Index).Text = blR.sChasu
            .Cells(Row, .Columns("묶음번호").Index).Text = blR.mcNumber
            .Cells(Row, .Columns("접수번호").Index).Text = blR.acNumber
            .Cells(Row, .Columns("명세서일련번호").Index).Text = blR.mIlyun
            .Cells(Row, .Columns("등록번호").Index).Text = blR.Chart
            .Cells(Row, .Columns("수진자명").Index).Text = blR.Suname
            .Cells(Row, .Columns("진료과명").Index).Text = blR.kwaMyung
            .Cells(Row, .Columns("담당의").Index).Text = blR.doctorName
            .Cells(Row, .Columns("청구_총진료비").Index).Text = Format(blR.Chong, "#,0")
            .Cells(Row, .Columns("청구_보험자부담금").Index).Text = Format(blR.Chung, "#,0")
            .Cells(Row, .Columns("청구_본인부담금").Index).Text = Format(blR.Bon, "#,0")
            .Cells(Row, .Columns("심결_총진료비").Index).Text = Format(blR.sChongKumak, "#,0")
            .Cells(Row, .Columns("심결_보험자부담금").Index).Text = Format(blR.sChungKumak, "#,0")
            .Cells(Row, .Columns("심결_본인부담금").Index).Text = Format(blR.sBonKumak, "#,0")
            .Cells(Row, .Columns("심결_보훈병원청구액").Index).Text = Format(blR.sbohunKumak, "#,0")
        End With

    End Sub
    ''' <summary>
    ''' Writes a record into the sheet given by nSheet; cells are set by passing CellX the sheet,
    ''' the row and the column header.
    ''' </summary>
    Private Sub spreadSheet4Add(ByVal nSheet As Integer, ByVal Row As Integer, ByVal blR As BohunListRecord)

        With sprList.Sheets(nSheet)
            .RowCount = Row + 1

            ' Ym is read as a number and shaped as year-month, so "202403" shows "2024-03".
            CellX(sprList.Sheets(nSheet), Row, "진료월").Value = Format(Val(blR.Ym), "0000-00")
            ' Unlike sheets 0 and 1, the number column here is one-based.
            CellX(sprList.Sheets(nSheet), Row, "번호").Value = Row + 1
            ' Hospital name and institution code come from the WKSREC entry indexed by the
            ' record's Saup.
            CellX(sprList.Sheets(nSheet), Row, "병원명").Value = WKSREC(blR.Saup).SangHo
            CellX(sprList.Sheets(nSheet), Row, "요양기관기호").Value = WKSREC(blR.Saup).Yoyangno
            CellX(sprList.Sheets(nSheet), Row, "등록번호").Value = blR.Chart
            CellX(sprList.Sheets(nSheet), Row, "수진자명").Value = blR.Suname
            CellX(sprList.Sheets(nSheet), Row, "생년월일").Value = Format(Val(blR.birthDay), "0000-00-00")
            CellX(sprList.Sheets(nSheet), Row, "보훈번호").Value = blR.BohunNO
            CellX(sprList.Sheets(nSheet), Row, "상병명").Value = blR.skMyung
            CellX(sprList.Sheets(nSheet), Row, "상병코드").Value = blR.skCode

            ' Only inpatient rows get admission date, period and day count; for other rows those
            ' three cells are not written.
            If Trim(blR.Weibgu) = "1" Then
                CellX(sprList.Sheets(nSheet), Row, "입원일자").Value = Format(Val(blR.Ibymd), "0000-00-00")
                CellX(sprList.Sheets(nSheet), Row, "입원기간").Value = Format(Val(blR.Symd), "0000-00-00") & "~" & Format(Val(blR.Eymd), "0000-00-00")
                ' The day count is inclusive: Symd 20240301 and Eymd 20240310 give a difference of
                ' 9, plus 1, so 10 days.
                CellX(sprList.Sheets(nSheet), Row, "입원일수").Value = DateDiff("d", Format(Val(blR.Symd), "0000-00-00"), Format(Val(blR.Eymd), "0000-00-00")) + 1
            End If

            CellX(sprList.Sheets(nSheet), Row, "총진료비").Value = Format(blR.Chong, "#,0")
            CellX(sprList.Sheets(nSheet), Row, "보험자부담금").Value = Format(blR.Chung, "#,0")
            CellX(sprList.Sheets(nSheet), Row, "본인부담").Value = Format(blR.Bon, "#,0")
            CellX(sprList.Sheets(nSheet), Row, "비급여").Value = Format(blR.Bigup, "#,0")
            CellX(sprList.Sheets(nSheet), Row, "보훈청구액").Value = Format(blR.BohunKumak, "#,0")
        End With

    End Sub
    ''' <summary>
    ''' Appending "" turns Nothing into an empty string before escaping; the result is meant to sit
    ''' inside single-quoted SQL literals.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String

        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value & "")

    End Function
    ''' <summary>
    ''' Maps a trimmed category code (1, 2, 3, 4 or 9) to its display text; any other code gives an
    ''' empty string.
    ''' </summary>
    Private Function bohunGubunSeek(ByVal Bohun As String) As String

        bohunGubunSeek = ""
        Select Case Trim(Bohun)


            Case "1"
                bohunGubunSeek = "무공수훈자"
            Case "2"
                bohunGubunSeek = "재일학도의용군인"
            Case "3"
                bohunGubunSeek = "전몰군경,순직군경,4.19혁명대상자및특별공로순직자의 유족중 보상금을 받는 수급권자"
            Case "4"
                bohunGubunSeek = "6.25전몰군경자녀수당을 지급받는자"
            Case "9"
                bohunGubunSeek = "참전유공자"
        End Select

    End Function
    ''' <summary>
    ''' Fills blR from a claim row; nSheet decides which amount columns are used.
    ''' </summary>
    Private Sub rsRead(ByVal dR As DataRow, ByRef blR As BohunListRecord, Optional ByVal nSheet As Integer = 0)

        ' Concatenating "" turns a DBNull column into an empty string so Trim does not fail.
        blR.Week = Trim(dR!gi_week & "")
        blR.Saup = Trim(dR!gi_saup & "")
        blR.Weibgu = Trim(dR!gi_weibgu & "")
        blR.Chart = Trim(dR!gi_chart & "")
        blR.Yuhyung = Trim(dR!gi_yuhyung & "")
        blR.ackGubun = Trim(dR!gi_ackgubun & "")
        blR.Inymd = Trim(dR!gi_inymd & "")
        blR.Dup = dR!gi_dup
        blR.BohunNO = Trim(dR!gi_etc7 & "")
        blR.Bohun = Trim(dR!gi_etc6 & "")
        blR.Suname = Trim(dR!gi_suname & "")

        ' The stored resident number is decrypted using the row's encryption type before it is
        ' kept.
        blR.Jumin = DecryptValue(Trim(dR!gijumin & ""), Trim(dR!gi_enctype & ""))
        ' These four fields are cleared here and filled by skRead, so calling rsRead after skRead
        ' would wipe them.
        blR.Kwamok = ""
        blR.kwaMyung = ""
        blR.skCode = ""
        blR.skMyung = ""
        blR.Ilsu = dR!gi_ilsu

        ' For sheets 3 and 4 each amount is the base column plus its p-prefixed column; for any
        ' other value the base columns are used alone.
        Select Case nSheet
            Case 3, 4
                blR.Chong = dR!gi_chong + dR!gi_pchongkumak
                blR.Bon = dR!gi_bon + dR!gi_pbonkumak
                blR.Chung = dR!gi_chung + dR!gi_pchungkumak


                blR.BohunKumak = dR!gi_bchung + dR!gi_pbchungkumak

            Case Else
                blR.Chong = dR!gi_chong
                blR.Bon = dR!gi_bon
                blR.Chung = dR!gi_chung
                blR.BohunKumak = 0
                ' The Bohun amount stays 0 unless gi_etc8 holds numeric text.
                If IsNumeric(Trim(dR!gi_etc8 & "")) Then
                    blR.BohunKumak = Trim(dR!gi_etc8 & "")
                End If

        End Select

        blR.mIlyun = Trim(dR!gi_ilyun & "")
        blR.acNumber = Trim(dR!gi_jupsuno & "")
        blR.Ibymd = Trim(dR!gi_ibymd & "")
        blR.Chymd = Trim(dR!gi_chymd & "")
        blR.Teymd = Trim(dR!gi_teymd & "")

        ' Ratio of Bohun amount to patient share, rounded to two places: 3000 over 10000 gives
        ' 0.3; a zero share leaves it at 0 so there is no division by zero.
        blR.bonPer = 0
        If blR.Bon <> 0 Then _
        blR.bonPer = RoundD(blR.BohunKumak / blR.Bon, 2, False, "")

        blR.birthDay = modCheck.birthDaySeek(blR.Jumin)
        blR.itJabo = Trim(dR!gi_etc1 & "")

        ' Symd and Eymd take the Chymd and Teymd dates; sheet 4 shows them as the inpatient
        ' period.
        blR.Symd = blR.Chymd
        blR.Eymd = blR.Teymd

    End Sub
    ''' <summary>
    ''' Looks up department and diagnosis for a record already filled by rsRead, matching its key
    ''' fields against the gs table.
    ''' </summary>
    Private Sub skRead(ByRef blR As BohunListRecord)

        Dim Sql As String
        Dim dt As DataTable
        Dim dR(0) As DataRow

        Sql = " SELECT gs_ymd, gs_kwamok, gs_skcode, gs_etc3, "
        ' The department name comes from kt under the code "16" followed by the department code,
        ' so "01" looks up "1601".
        Sql = Sql + " ( SELECT kt_myung " & _
                         " FROM " & WSREC.DBDir & ".kt" & _
                         " WHERE kt_code = CONCAT('16', gs_kwamok) ) AS kormyung, "
        ' Of several sk rows for the diagnosis code, the one with the latest sk_ymd gives the
        ' name.
        Sql = Sql + " ( SELECT sk_kormyung " & _
                         " FROM " & WSREC.DBDir & ".sk" & _
                         " WHERE sk_code = gs_skcode" & _
                         " ORDER BY sk_ymd DESC LIMIT 1) As skmyung "

        ' The gs table name ends with deR.dbGFile, so which table is read depends on that setting.
        Sql = Sql + "  FROM gs" & deR.dbGFile & " "
        Sql = Sql + " WHERE gs_week = '" & SqlText(blR.Week) & "' "
        Sql = Sql + " AND gs_saup = '" & SqlText(blR.Saup) & "' "
        Sql = Sql + " AND gs_weibgu = '" & SqlText(blR.Weibgu) & "' "
        Sql = Sql + " AND gs_chart = '" & SqlText(blR.Chart) & "' "
        Sql = Sql + " AND gs_yuhyung = '" & SqlText(blR.Yuhyung) & "' "
        Sql = Sql + " AND gs_ackgubun = '" & SqlText(blR.ackGubun) & "' "
        Sql = Sql + " AND gs_inymd = '" & SqlText(blR.Inymd) & "' "
        ' Dup is placed in the SQL as a bare number, not a quoted literal.
        Sql = Sql + " AND gs_gidup = " & blR.Dup & " "
        Sql = Sql + " AND gs_dup = 1 "


        dt = My_SELECT(myCon, Sql, deR.dbGDbName)


        ' With no match the record keeps the empty values rsRead gave it.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        dR = dt.Select

        Dim ymd As String = Trim(dR(0)!gs_ymd & "")

        blR.Kwamok = Trim(dR(0)!gs_kwamok & "")
        blR.kwaMyung = Trim(dR(0)!kormyung & "")
        blR.skCode = Trim(dR(0)!gs_skcode & "")
        blR.skMyung = Trim(dR(0)!gs_etc3 & "")
        ' The name stored on the gs row wins; the sk lookup is used only when it is blank.
        If Trim(blR.skMyung) = "" Then blR.skMyung = Trim(dR(0)!skmyung & "")

        dt.Dispose()
        dt = Nothing


    End Sub
    ''' <summary>
    ''' Inpatient records are looked up by chart, admission date and Chymd; all others by the
    ''' outpatient keys and Inymd.
    ''' </summary>
    Private Function jinchalSeek(ByVal blR As BohunListRecord) As String

        If Trim(blR.Weibgu) = "1" Then
            jinchalSeek = ibwonJinchalSeek(blR.Chart, blR.Ibymd, blR.Chymd)
        Else
            jinchalSeek = wereJinchalSeek(blR.Saup, blR.Weibgu, blR.Chart, blR.Yuhyung, blR.Inymd)
        End If


    End Function
    ''' <summary>
    ''' Returns the bsh_jinchal value of the latest bsh row for this chart and admission date dated
    ''' on or before Ymd, or "" when none exists.
    ''' </summary>
    Private Function ibwonJinchalSeek(ByVal Chart As String, ByVal Ibymd As String, ByVal Ymd As String) As String

        Dim dt As DataTable
        Dim Sql As String


        Sql = " SELECT bsh_jinchal FROM bsh "
        Sql = Sql & ControlChars.NewLine & " WHERE bsh_chart = '" & SqlText(Chart) & "' "
        Sql = Sql & ControlChars.NewLine & " AND bsh_ibymd = '" & SqlText(Ibymd) & "' "
        ' Dates are compared as text, which orders correctly only while both sides use the same
        ' fixed-width year-month-day form.
        Sql = Sql & ControlChars.NewLine & " And bsh_ymd <= '" & SqlText(Ymd) & "' "
        Sql = Sql & ControlChars.NewLine & " AND bsh_dc <> '1' "
        ' Newest first, so the first row read below is the latest entry that qualifies.
        Sql = Sql & ControlChars.NewLine & " ORDER BY bsh_ymd DESC "

        dt = My_SELECT(myCon, Sql, "")
        If dt.Rows.Count = 0 Then
            ibwonJinchalSeek = ""
        Else
            Dim dR() As DataRow = dt.Select
            ibwonJinchalSeek = Trim(dR(0)!bsh_jinchal & "")
        End If

        dt = Nothing

    End Function
    ''' <summary>
    ''' Returns the jr_jinchal value for one outpatient visit from that month's table, or "" when
    ''' the date is blank, no row matches or the query fails.
    ''' </summary>
    Private Function wereJinchalSeek(ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Ymd As String) As String

        Dim dt As DataTable
        Dim Sql As String
        Dim jrDbn As String


        If Trim(Ymd) = "" Then
            wereJinchalSeek = ""
            Exit Function
        End If

        ' The table name is built from JinryoDir, Saup and the visit's year-month: Ymd "20240315"
        ' gives a name ending "jr202403", or "cjr202403" when Setup4 is "Y".
        If UCase(WSREC.Setup4) = "Y" Then
            jrDbn = WSREC.JinryoDir & Saup & ".cjr" & Strings.Left(Ymd, 6)
        Else
            jrDbn = WSREC.JinryoDir & Saup & ".jr" & Strings.Left(Ymd, 6)
        End If

        Try


            Sql = " SELECT jr_jinchal FROM " & jrDbn
            Sql = Sql & ControlChars.NewLine & " WHERE jr_saup = '" & SqlText(Saup) & "' "
            Sql = Sql & ControlChars.NewLine & " AND jr_weibgu = '" & SqlText(Weibgu) & "' "
            Sql = Sql & ControlChars.NewLine & " AND jr_chart = '" & SqlText(Chart) & "' "
            Sql = Sql & ControlChars.NewLine & " AND jr_yuhyung = '" & SqlText(Yuhyung) & "' "
            Sql = Sql & ControlChars.NewLine & " And jr_ymd = '" & SqlText(Ymd) & "' "
            Sql = Sql & ControlChars.NewLine & " AND jr_dc <> '1' "

            dt = My_SELECT(myCon, Sql, deR.dbJDbName)
            If dt.Rows.Count = 0 Then
                wereJinchalSeek = ""
            Else
                Dim dR() As DataRow = dt.Select
                wereJinchalSeek = Trim(dR(0)!jr_jinchal & "")
            End If

            dt = Nothing

        Catch ex As Exception
            wereJinchalSeek = ""
        End Try

    End Function
    ''' <summary>
    ''' Returns the name for a reason code and, through Gubun, its category text; Gubun is "" when
    ''' no code matches.
    ''' </summary>
    Public Function SayuNameSeek(ByVal edSite As String, ByVal Sayu As String, Optional ByVal sebuSayu As String = "", Optional ByRef Gubun As String = "") As String

        Dim Sql As String
        Dim dt As DataTable
        Dim Myung As String = ""
        Dim dR() As DataRow

        ' A non-numeric code whose second character is a digit is cut to its first character, so
        ' "A1" is looked up as "A" while "AB" stays as it is.
        If Not IsNumeric(Sayu) Then
            If IsNumeric(Mid(Sayu, 2, 1)) Then Sayu = Strings.Left(Sayu, 1)
        End If

        Sql = " SELECT ed_gubun, ed_myung FROM ed "
        Sql = Sql & ControlChars.NewLine & " WHERE ed_site = '" & SqlText(edSite) & "' "
        Sql = Sql & ControlChars.NewLine & " AND ed_gubun <> 'A' "
        Sql = Sql & ControlChars.NewLine & " AND ed_index = '0' "
        Sql = Sql & ControlChars.NewLine & " AND ed_code = '" & SqlText(Sayu) & "' "
        ' With the default sebuSayu this matches only rows whose ed_sebucode is empty.
        Sql = Sql & ControlChars.NewLine & " AND ed_sebucode = '" & SqlText(sebuSayu) & "' "


        dt = My_SELECT(myCon, Sql, "")
        ' When the exact sub-code does not match, the query is retried without the sub-code
        ' filter.
        If dt.Rows.Count = 0 Then
            dt = Nothing

            Sql = " SELECT ed_gubun, ed_myung FROM ed "
            Sql = Sql & ControlChars.NewLine & " WHERE ed_site = '" & SqlText(edSite) & "' "
            Sql = Sql & ControlChars.NewLine & " AND ed_gubun <> 'A' "
            Sql = Sql & ControlChars.NewLine & " AND ed_index = '0' "
            Sql = Sql & ControlChars.NewLine & " AND ed_code = '" & SqlText(Sayu) & "' "

            dt = My_SELECT(myCon, Sql, "")
            If dt.Rows.Count = 0 Then
                Gubun = ""
                Return ""
            End If
        End If

        ' Only the first returned row is used when several match.
        dR = dt.Select
        Myung = Trim(dR(0)!ed_myung & "")
        Gubun = Trim(dR(0)!ed_gubun & "")

        dt = Nothing

        ' Known category letters become their display words; any other letter is returned in Gubun
        ' unchanged.
        Select Case Trim(Gubun)


            Case "A", "B" : Gubun = "불능" : Exit Select
            Case "C" : Gubun = "보류" : Exit Select
            Case "D" : Gubun = "조정" : Exit Select
            Case "E" : Gubun = "자격" : Exit Select
        End Select

        Return Myung

    End Function

End Class
