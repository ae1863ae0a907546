Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the EDI send files for the current selection. It writes one header line to H010 from
    ''' summed gt totals. Then, for each gi row, it writes one K020.1 line plus that row's K020.2
    ''' (diagnosis), K020.3 (item) and K020.4 (note) lines, and K020.5 lines when deR.dbGubun is
    ''' "Q". Every detail line starts with the same claim number and the gi row's five-digit
    ''' gi_ilyun, which ties it to its K020.1 line. ediEnding is True only after the normal path has
    ''' closed all writers.
    ''' </summary>
    Private Sub V087Ready_Han(ByVal SAMVersion As String, ByVal Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)
        Dim dr As H010V087
        Dim ex As K0201V087
        Dim gi As K0202V086
        Dim gn As K0203V086
        Dim gc As K0204V064
        Dim ge As K0205V092
        Dim i As Integer
        Dim SqlQuery As String
        ge = New K0205V092
        cBar.IsRunning = True
        cBar.Visible = True
        Dim myYuhyung As String
        Dim myCnt As Long
        Dim CurCnt As Long

        ' Reset first, so that every Exit Sub below leaves the caller seeing False, whether the
        ' run stopped on a message or was cancelled.
        ediEnding = False
        myYuhyung = deR.dbSYuhyung
        ' IlyunAdd_Han must succeed before a claim number is taken. On failure the method returns
        ' before any output file is opened, so files from an earlier run are left untouched.
        If Not IlyunAdd_Han(myYuhyung, "") Then Exit Sub

        '청구번호를 생성한다.
        ErrLog2("ChungNoSave", False)
        Dim chasuRec As chasuRecord = Nothing
        ' ChungNo is later passed through Val and Format "0000", so a numeric reply such as "12"
        ' becomes "0012". A non-numeric reply yields "0000".
        Dim ChungNo As String = ChungNoSave(myYuhyung, "", chasuRec)
        ErrLog2("ChungNoSave==" & ChungNo, False)

        ' Only the label text is chosen here. The same myYuhyung "05" and deR.dbGubun "C"/"M"
        ' tests are repeated further down to pick the header codes.
        If Trim(myYuhyung) = "05" Then
            If UCase(deR.dbGubun) = "C" Then
                lblinfo.Text = "한방 노숙자및외국인 EDI 준비작업"
            Else
                lblinfo.Text = "한방 의료급여 EDI 준비작업"
            End If
        Else
            If UCase(deR.dbGubun) = "M" Then
                lblinfo.Text = "한방 보훈(무자격자) EDI 준비작업"
            Else
                lblinfo.Text = "한방 건강보험 EDI 준비작업"
            End If
        End If


        ' The reply is read as a flag in its first character. "N" stops the run and shows the text
        ' from the third character on, so a reply like "N:text" displays only "text". This check
        ' runs before any output file is opened.
        Dim myGunsuChk As String = GunsuCheck(myYuhyung, "")
        If Strings.Left(myGunsuChk, 1) = "N" Then
            Msg(Mid(myGunsuChk, 3), MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' medlog.enc is written into EDISendDir ahead of the data files. It stays written even if
        ' a later check ends the run.
        ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        Dim H010File As String = EDISendDir & "H010"
        Dim K020File1 As String = EDISendDir & "K020.1"
        Dim K020File2 As String = EDISendDir & "K020.2"
        Dim K020File3 As String = EDISendDir & "K020.3"
        Dim K020File4 As String = EDISendDir & "K020.4"

        ' Each writer opens with append set to False, so a file of the same name left in
        ' EDISendDir is truncated as soon as this line runs. All text is written in the Korean
        ' ks_c_5601-1987 code page, and the field widths below are counted in that encoding.
        Dim H010Writer As New System.IO.StreamWriter(H010File, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Dim K020Writer1 As New System.IO.StreamWriter(K020File1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Dim K020Writer2 As New System.IO.StreamWriter(K020File2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Dim K020Writer3 As New System.IO.StreamWriter(K020File3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        Dim K020Writer4 As New System.IO.StreamWriter(K020File4, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))


        ' K020.5 is created only for deR.dbGubun "Q". In every other case K020Writer5 stays
        ' Nothing, which is why the closing code tests it or tests dbGubun again.
        Dim K020Writer5 As StreamWriter = Nothing
        Dim K020File5 As String
        If UCase(deR.dbGubun) = "Q" Then
            K020File5 = EDISendDir & "K020.5"
            K020Writer5 = New System.IO.StreamWriter(K020File5, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        End If

        Dim dbDoctorCnt As Double = 0
        Dim dbSililsu As Double = 0
        Dim dbChajisu As Double = 0
        Dim dbVersion As String = ""

        Dim rsH10 As DataTable
        ' Doctor count, sililsu and chajisu are fetched only for deR.dbWeibgu "2" with myYuhyung
        ' "04"; gt_version is read in both branches. The gt_sutak range comes from the second
        ' character of myYuhyung, compared as strings: "04" selects "40" to "41", and "05" selects
        ' "50" to "51".
        If Trim(deR.dbWeibgu) = "2" And Trim(myYuhyung) = "04" Then
            SqlQuery = " SELECT gt_doctorcnt, gt_sililsu, gt_chajisu, gt_version FROM gt" & deR.dbGFile & "  "
            SqlQuery = SqlQuery & vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND gt_sutak >= '" & Mid(myYuhyung, 2, 1) & "0' "
            SqlQuery = SqlQuery & vbCrLf & " AND gt_sutak <= '" & Mid(myYuhyung, 2, 1) & "1' "
            ErrLog2(SqlQuery, False)

            rsH10 = My_SELECT(myCon, SqlQuery, deR.dbGDbName)
            If rsH10.Rows.Count > 0 Then
                Dim h10Rows As DataRow() = rsH10.Select()
                ' Only the first matching gt row supplies these values; any further rows are
                ' ignored.
                dbDoctorCnt = h10Rows(0)("gt_doctorcnt")
                dbSililsu = h10Rows(0)("gt_Sililsu")
                dbChajisu = h10Rows(0)("gt_chajisu")
                dbVersion = Trim(h10Rows(0)("gt_version") & "")
            End If
        Else
            SqlQuery = " SELECT gt_version FROM gt" & deR.dbGFile & "  "
            SqlQuery = SqlQuery & " WHERE gt_week = '" & deR.dbWeek & "' "
            SqlQuery = SqlQuery & " AND gt_saup = '" & deR.dbSaup & "' "
            SqlQuery = SqlQuery & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
            SqlQuery = SqlQuery & vbCrLf & " AND gt_sutak >= '" & Mid(myYuhyung, 2, 1) & "0' "
            SqlQuery = SqlQuery & vbCrLf & " AND gt_sutak <= '" & Mid(myYuhyung, 2, 1) & "1' "
            rsH10 = My_SELECT(myCon, SqlQuery, deR.dbGDbName)
            If rsH10.Rows.Count > 0 Then
                ' dbVersion stays empty when no row matches. Because "" sorts below "087", that
                ' sends the K020.3 step down the older remapping branch.
                dbVersion = Trim(rsH10.Rows(0)("gt_version") & "")
            End If
            rsH10 = Nothing
        End If

        ' Zeroes the three figures unless myYuhyung is not "05" and deR.dbWeibgu is "2". Since
        ' they were only filled for "04" with weibgu "2", they keep their values in that case and
        ' are zero otherwise.
        If Not (Trim(myYuhyung) <> "05" And Trim(deR.dbWeibgu) = "2") Then
            dbDoctorCnt = 0
            dbSililsu = 0
            dbChajisu = 0
        End If

        Dim rsGT As DataTable
        ' Each total adds the same five column groups (noon, yul, aek, old, san). IFNULL turns an
        ' all-null sum into 0, so every header amount reaches Val as a number. The WHERE clause
        ' matches the version query above, so the totals cover the same gt rows.
        SqlQuery = " SELECT IFNULL(SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ), 0) AS gttoyak, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ), 0) AS gtilsu, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ), 0) AS gtcnt, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ), 0) AS gtchong, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ), 0) AS gtbon, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ), 0) AS gtchung, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ), 0) AS gtkikum, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_sang), 0) AS gtsang, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_chachung), 0) AS gtchachung, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_chongkumak), 0) AS gtchongkumak, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_bchung), 0) AS gtbchung, "
        SqlQuery = SqlQuery & vbCrLf & " IFNULL(SUM(gt_jiwon), 0) AS gtjiwon, IFNULL(SUM(gt_achongkumak), 0) AS gtachongkumak, IFNULL(SUM(gt_bhbonkumak), 0) AS gtbhbonkumak, "
        Sqlquery &= vbCrLf & " IFNULL(SUM(gt_pchongkumak), 0) AS gtpchongkumak, IFNULL(SUM(gt_pbonkumak), 0) AS gtpbonkumak, IFNULL(SUM(gt_pchungkumak), 0) AS gtpchungkumak, "
        Sqlquery &= vbCrLf & " IFNULL(SUM(gt_pbchungkumak), 0) AS gtpbchungkumak "
        SqlQuery = SqlQuery & vbCrLf & " FROM gt" & deR.dbGFile & "  "
        SqlQuery = SqlQuery & vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gt_sutak >= '" & Mid(myYuhyung, 2, 1) & "0' "
        SqlQuery = SqlQuery & vbCrLf & " AND gt_sutak <= '" & Mid(myYuhyung, 2, 1) & "1' "
        rsGT = My_SELECT(myCon, SqlQuery, deR.dbGDbName)

        ' Stops with a message when the totals query returns no row.
        If rsGT.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            rsGT = Nothing
            H010Writer.Close()
            Exit Sub
        End If

        Dim gtRows As DataRow() = rsGT.Select()

        Dim strTemp = ""
        ' The H010 line is one string built field by field in a fixed order, each value passed
        ' through HLeft with its width. The fields are read back by position, so moving, removing
        ' or resizing one shifts every field after it.
        With dr
            ' A "Q" run writes "561" into both version fields instead of deR.dbPVersion.
            .Version = If(UCase(deR.dbGubun) = "Q", "561", deR.dbPVersion)
            strTemp = strTemp & HLeft(.Version, 3, False)
            .MVersion = If(UCase(deR.dbGubun) = "Q", "561", deR.dbPVersion)
            strTemp = strTemp & HLeft(.MVersion, 3, False)
            ' The claim number is deR.dbYm (written with width 6 further down) followed by four
            ' digits. With ChungNo "7" it ends in "0007", ten characters in all. K020.1 to K020.4
            ' rebuild it the same way, so every line carries the same value.
            .ChungguNO = deR.dbYm & Format(Val(ChungNo), "0000")
            strTemp = strTemp & HLeft(.ChungguNO, 10, False)
            If Trim(myYuhyung) = "05" Then
                .Seosikno = "H011"
            Else
                .Seosikno = "H010"
            End If
            strTemp = strTemp & HLeft(.Seosikno, 4, False)
            .Yoyangkiho = Yoyangkiho
            strTemp = strTemp & HLeft(.Yoyangkiho, 8, False)
            .SusinSite = "1"
            strTemp = strTemp & HLeft(.SusinSite, 1, False)
            ' For myYuhyung "05", BohumGubun is "9" when dbGubun is "C", otherwise the site's Boho
            ' setting from WKSREC. For any other myYuhyung it is "7" when dbGubun is "M",
            ' otherwise "4".
            If Trim(myYuhyung) = "05" Then
                If UCase(deR.dbGubun) = "C" Then
                    .BohumGubun = "9"
                Else
                    .BohumGubun = WKSREC(deR.dbSaup).Boho
                End If
            ElseIf UCase(deR.dbGubun) = "M" Then
                .BohumGubun = "7"
            Else
                .BohumGubun = "4"
            End If

            strTemp = strTemp & HLeft(.BohumGubun, 1, False)
            .Chunggu = deR.dbChunggu
            ' A value of "0" is written as a blank, not as the digit.
            If Trim(.Chunggu) = "0" Then .Chunggu = ""

            strTemp = strTemp & HLeft(.Chunggu, 1, False)
            .WeekDanwi = Trim(deR.dbWeek)
            strTemp = strTemp & HLeft(.WeekDanwi, 1, False)
            .JinryoGu = "9"
            strTemp = strTemp & HLeft(.JinryoGu, 1, False)
            .Jinryobunya = ""
            strTemp = strTemp & HLeft(.Jinryobunya, 1, False)
            ' Weibgu "1" always gives "8", whatever dbGubun is. Only the other case separates "Q"
            ' ("F") from the rest ("9").
            If Trim(deR.dbWeibgu) = "1" Then
                .HyungTae = "8"
            Else
                .HyungTae = If(UCase(deR.dbGubun) = "Q", "F", "9")
            End If
            strTemp = strTemp & HLeft(.HyungTae, 1, False)
            .Jinym = deR.dbYm
            strTemp = strTemp & HLeft(.Jinym, 6, False)
            ' Counts and amounts come from the single aggregate row, zero-padded by Format: six
            ' digits for the count and twelve for each amount. For example, a gtchong of 1234500
            ' becomes "000001234500".
            .Gensu = Format(Val(gtRows(0)("gtcnt")), "000000")
            strTemp = strTemp & HLeft(.Gensu, 6, False)
            .Chong = Format(Val(gtRows(0)("gtChong")), "000000000000")
            strTemp = strTemp & HLeft(.Chong, 12, False)
            .Bon = Format(Val(gtRows(0)("gtBon")), "000000000000")
            strTemp = strTemp & HLeft(.Bon, 12, False)
            .Sang = Format(Val(gtRows(0)("gtsang")), "000000000000")
            strTemp = strTemp & HLeft(.Sang, 12, False)
            .Chung = Format(Val(gtRows(0)("gtChung")), "000000000000")
            strTemp = strTemp & HLeft(.Chung, 12, False)
            .Jiwon = Format(Val(gtRows(0)("GtJiwon")), "000000000000")
            strTemp = strTemp & HLeft(.Jiwon, 12, False)
            .Kikum = Format(Val(gtRows(0)("gtkikum")), "000000000000")
            strTemp = strTemp & HLeft(.Kikum, 12, False)

            .chongKumak = Format(Val(gtRows(0)("gtchongkumak")), "000000000000")
            strTemp = strTemp & HLeft(.chongKumak, 12, False)
            .BChung = Format(Val(gtRows(0)("gtbchung")), "000000000000")
            strTemp = strTemp & HLeft(.BChung, 12, False)
            .aChongKumak = Format(Val(gtRows(0)("gtachongkumak")), "000000000000")
            strTemp = strTemp & HLeft(.aChongKumak, 12, False)
            .bhBonKumak = Format(Val(gtRows(0)("gtbhbonkumak")), "000000000000")
            strTemp = strTemp & HLeft(.bhBonKumak, 12, False)
            .pChongKumak = Format(Val(gtRows(0)("gtpchongkumak")), "000000000000")
            strTemp = strTemp & HLeft(.pChongKumak, 12, False)
            .pBonKumak = Format(Val(gtRows(0)("gtpbonkumak")), "000000000000")
            strTemp = strTemp & HLeft(.pBonKumak, 12, False)
            .pChungKumak = Format(Val(gtRows(0)("gtpchungkumak")), "000000000000")
            strTemp = strTemp & HLeft(.pChungKumak, 12, False)
            .pBChungKumak = Format(Val(gtRows(0)("gtpbchungkumak")), "000000000000")
            strTemp = strTemp & HLeft(.pBChungKumak, 12, False)
            ' Same condition as the gt lookup. Decimals are written without the point: Format
            ' applies a fixed pattern, then Replace drops ".". Sililsu 123.5 gives "0123.50", then
            ' "012350" (6 digits). Doctor count 2.5 gives "02.50", then "0250" (4 digits). Chajisu
            ' 0.95 gives "0.9500000", then "09500000" (8 digits).
            If Trim(deR.dbWeibgu) = "2" And Trim(myYuhyung) = "04" Then
                .Sililsu = Replace(Format(Val(dbSililsu), "0000.00"), ".", "")
                strTemp = strTemp & HLeft(.Sililsu, 6, False)
                .Doctorcnt = Replace(Format(Val(dbDoctorCnt), "00.00"), ".", "")
                strTemp = strTemp & HLeft(.Doctorcnt, 4, False)
                .Chajisu = Replace(Format(Val(dbChajisu), "0.0000000"), ".", "")
                strTemp = strTemp & HLeft(.Chajisu, 8, False)
                .Chachung = Format(Val(gtRows(0)("gtchachung")), "000000000000")
                strTemp = strTemp & HLeft(.Chachung, 12, False)
            Else
                ' Outside that case the same widths are filled with zeros, so every later field
                ' keeps its position.
                .Sililsu = "000000"
                strTemp = strTemp & HLeft(.Sililsu, 6, False)
                .Doctorcnt = "0000"
                strTemp = strTemp & HLeft(.Doctorcnt, 4, False)
                .Chajisu = "00000000"
                strTemp = strTemp & HLeft(.Chajisu, 8, False)
                .Chachung = "000000000000"
                strTemp = strTemp & HLeft(.Chachung, 12, False)
            End If
            .Chungymd = deR.dbCymd
            strTemp = strTemp & HLeft(.Chungymd, 8, False)
            .Chungname = WKSREC(deR.dbSaup).Daepyo
            strTemp = strTemp & HLeft(.Chungname, 20, False)
            .Damdang = WKSREC(deR.dbSaup).ChungName
            strTemp = strTemp & HLeft(.Damdang, 20, False)
            ' Hyphens are removed and only the first six characters are kept, followed by seven
            ' zeros, for 13 characters in all.
            .Damdangjumin = HLeft(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6, False) & "0000000"
            strTemp = strTemp & HLeft(.Damdangjumin, 13, False)
            .SeunginNo = WKSREC(deR.dbSaup).kSetup9
            strTemp = strTemp & HLeft(.SeunginNo, 35, False)
            .Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
            strTemp = strTemp & HLeft(.Daehang, 5, False)
            '비고
            If deR.dbChamgo Is Nothing Then
                ' With no note, the 1750-wide field is built from vbNullChar rather than from an
                ' empty string.
                .Chamgo = ""
                strTemp = strTemp & HLeft(vbNullChar, 1750, False)
            Else
                .Chamgo = deR.dbChamgo
                strTemp = strTemp & HLeft(.Chamgo, 1750, False)
            End If
        End With

        rsGT = Nothing

        ' The header is a single line, and its writer is closed here, before any detail query
        ' runs.
        H010Writer.WriteLine(strTemp)
        H010Writer.Close()

        '-----------------------------------------------
        '01내역서 (명세내역서)을 처리한다.---------------------
        strTemp = ""

        ' Reads every gi row for the selection, plus the decrypted gi_jumin exposed as gijumin,
        ' which is read back below. A non-blank deR.dbWeek orders by chart first. A blank one
        ' (Trim gives "", which sorts below "0") orders by gi_jy first. This row order becomes the
        ' line order in every K020 file.
        SqlQuery = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM " & "gi" & deR.dbGFile & " "
        SqlQuery = SqlQuery & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        SqlQuery = SqlQuery & vbCrLf & " AND gi_yuhyung = '" & myYuhyung & "' "
        If Trim(deR.dbWeek) >= "0" Then
            SqlQuery = SqlQuery & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
        Else
            SqlQuery = SqlQuery & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If
        Dim rsgi As DataTable = My_SELECT(myCon, SqlQuery, deR.dbGDbName)
        ' Without gi rows there is nothing to detail, so the K020 writers are closed before
        ' returning. H010 has already been written by this point.
        If rsgi.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            rsgi = Nothing
            CloseWriters(K020Writer1, K020Writer2, K020Writer3, K020Writer4, K020Writer5)
            Exit Sub
        End If

        myCnt = rsgi.Rows.Count
        CurCnt = 0

        ' Each gi row is handled completely, K020.1 through K020.5, before the next one starts, so
        ' every file lists its lines grouped by gi row.
        For Each gitemp As DataRow In rsgi.Rows
            ' DoEvents keeps the form responsive and lets the user set _frmChungGu.subFormEnd. The
            ' flag is checked here and in every inner loop; when set, the K020 writers are closed
            ' and the method returns with ediEnding still False.
            System.Windows.Forms.Application.DoEvents()
            If _frmChungGu.subFormEnd = True Then CloseWriters(K020Writer1, K020Writer2, K020Writer3, K020Writer4, K020Writer5) : Exit Sub
            CurCnt = CurCnt + 1

            strTemp = ""

            ' Slot 0 stays unused. Accepted diagnoses are stored from index 1, which is why the
            ' K020.2 loop and ex.Result both start at 1.
            Dim aySang(0) As SangV086

            ' Diagnoses are matched to the gi row on week, saup, weibgu, chart, yuhyung, ackgubun,
            ' inymd and gs_gidup = gi_dup. The gn and gc queries below use the same keys. Sorting
            ' by gs_skgubun puts rows stored as "1" or "2" ahead of "3".
            SqlQuery = " SELECT * FROM gs" & deR.dbGFile & " "
            SqlQuery = SqlQuery & " WHERE gs_week = '" & Trim(gitemp("gi_week") & "") & "' "
            SqlQuery = SqlQuery & " AND gs_saup = '" & Trim(gitemp("gi_saup") & "") & "' "
            SqlQuery = SqlQuery & " AND gs_weibgu = '" & Trim(gitemp("gi_weibgu") & "") & "' "
            SqlQuery = SqlQuery & " AND gs_chart = '" & Trim(gitemp("gi_chart") & "") & "' "
            SqlQuery = SqlQuery & " AND gs_yuhyung = '" & Trim(gitemp("gi_yuhyung") & "") & "' "
            SqlQuery = SqlQuery & " AND gs_ackgubun = '" & Trim(gitemp("gi_ackgubun") & "") & "' "
            SqlQuery = SqlQuery & " AND gs_inymd = '" & Trim(gitemp("gi_inymd") & "") & "' "
            SqlQuery = SqlQuery & " AND gs_gidup = " & gitemp("gi_dup") & " "
            SqlQuery = SqlQuery & " ORDER BY gs_skgubun ASC, gs_dup ASC "

            Dim rsgs As DataTable = My_SELECT(myCon, SqlQuery, deR.dbGDbName)
            ' Every gi row must have at least one diagnosis. Since the first gs row is always
            ' accepted, this check guarantees that aySang(1) exists below.
            If rsgs.Rows.Count = 0 Then
                Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                H010Writer.Close()
                K020Writer1.Close()
                K020Writer2.Close()
                K020Writer3.Close()
                K020Writer4.Close()
                If K020Writer5 IsNot Nothing Then K020Writer5.Close()
                rsgi = Nothing
                rsgs = Nothing
                Exit Sub
            End If

            Dim mySanghaeChk As Boolean
            Dim mySkgubun As String
            Dim m1Cnt As Integer = 0
            Dim m2Cnt As Long = 0
            Dim m3Cnt As Long = 0
            For Each gstemp As DataRow In rsgs.Rows

                System.Windows.Forms.Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then CloseWriters(K020Writer1, K020Writer2, K020Writer3, K020Writer4, K020Writer5) : Exit Sub

                mySanghaeChk = False

                ' Every stored value other than "3" is renumbered: the first accepted diagnosis
                ' becomes "1" and each later one "2". For example, stored "1","1","2","3" become
                ' "1","2","2","3".
                mySkgubun = Trim(gstemp("gs_skgubun") & "")
                If Trim(mySkgubun) <> "3" Then
                    If m1Cnt = 0 Then
                        mySkgubun = "1"
                    Else
                        mySkgubun = "2"
                    End If
                End If
                Select Case Trim(mySkgubun)
                    Case "1"
                        mySanghaeChk = True
                    Case "2"
                        mySanghaeChk = True
                        m2Cnt += 1
                    Case "3"
                        mySanghaeChk = True
                        m3Cnt += 1
                    Case Else
                        Msg(Trim(gitemp("gi_suname") & "") & "(" & Trim(gitemp("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!", MessageBoxButtons.OK, 1, "")
                        rsgs = Nothing
                        rsgi = Nothing
                        CloseWriters(K020Writer1, K020Writer2, K020Writer3, K020Writer4, K020Writer5)
                        Exit Sub
                End Select


                ' At most 29 "2" rows and 10 "3" rows are kept. The counter is clamped back, so
                ' once a cap is passed every further row of that kind is rejected too. A rejected
                ' row does not advance m1Cnt.
                If m2Cnt > 29 Then
                    m2Cnt = 29
                    mySanghaeChk = False
                End If
                If m3Cnt > 10 Then
                    m3Cnt = 10
                    mySanghaeChk = False
                End If

                If mySanghaeChk = True Then
                    m1Cnt = m1Cnt + 1

                    ' Accepted rows are limited to 40. The 41st stops the loop before ReDim, so
                    ' the highest index of aySang is at most 40.
                    If m1Cnt > 40 Then
                        Exit For
                    End If
                    ReDim Preserve aySang(m1Cnt)

                    ' Dots are removed before taking six characters, so "A12.3" becomes "A123".
                    aySang(m1Cnt).skCode = HLeft(Replace(Trim(gstemp("gs_skcode") & ""), ".", ""), 6, False)
                    aySang(m1Cnt).Specialcode = Trim(gstemp("gs_specialcode") & "")
                    aySang(m1Cnt).Sanghae = Trim(gstemp("gs_sanghae") & "")
                    aySang(m1Cnt).skGubun = mySkgubun
                    aySang(m1Cnt).Susul = Trim(gstemp("gs_susul") & "")
                    aySang(m1Cnt).Kwamok = Trim(gstemp("gs_kwamok") & "")
                    aySang(m1Cnt).Skymd = Trim(gstemp("gs_ymd") & "")
                    aySang(m1Cnt).Fill = ""
                    aySang(m1Cnt).Gyungro = Trim(gstemp("gs_chakgyungro") & "") & Trim(gstemp("gs_ibgyungro") & "")
                    aySang(m1Cnt).Result = Trim(gstemp("gs_result") & "")
                    ' docType and docMeonheo come from gs_etc1 and gs_etc2 and become the last two
                    ' K020.2 fields.
                    aySang(m1Cnt).docType = Trim(gstemp("gs_etc1") & "")
                    aySang(m1Cnt).docMeonheo = Trim(gstemp("gs_etc2") & "")
                End If
            Next
            rsgs = Nothing

            With ex
                ' The K020.1 line follows the same pattern as the header: fields appended in a
                ' fixed order at fixed widths.
                .ChungguNO = deR.dbYm & Format(Val(ChungNo), "0000")
                strTemp = strTemp & HLeft(.ChungguNO, 10, False)

                .Ilyun = Format(Val(gitemp("gi_ilyun")), "00000")
                strTemp = strTemp & HLeft(.Ilyun, 5, False)

                ' Weibgu "1" gives K030 for myYuhyung "05" and K020 otherwise. Any other weibgu
                ' gives K031 or K021 respectively.
                If Trim(deR.dbWeibgu) = "1" Then
                    If Trim(myYuhyung) = "05" Then
                        .Seosikno = "K030"
                    Else
                        .Seosikno = "K020"
                    End If
                Else
                    If Trim(myYuhyung) = "05" Then
                        .Seosikno = "K031"
                    Else
                        .Seosikno = "K021"
                    End If
                End If
                strTemp = strTemp & HLeft(.Seosikno, 4, False)

                .Yoyangkiho = Yoyangkiho
                strTemp = strTemp & HLeft(.Yoyangkiho, 8, False)

                .saupKiho = Trim(gitemp("gi_saupkiho") & "")
                strTemp = strTemp & HLeft(.saupKiho, 11, False)

                '종별코드
                .Jongbl = Format(Val(gitemp("gi_jongbl") & ""), "0")
                ' Format "0" reduces gi_jongbl to a whole number. A value of 7 is rewritten: "6"
                ' when the site's kSetup10 is "M" or weibgu is "1", otherwise "8". The rewritten
                ' value also feeds the gn filter and the Kikum rule below.
                If Trim(.Jongbl) = "7" Then
                    If UCase(Trim(WKSREC(deR.dbSaup).kSetup10)) = "M" Then
                        .Jongbl = "6"
                    ElseIf Trim(deR.dbWeibgu) = "1" Then
                        .Jongbl = "6"
                    Else
                        .Jongbl = "8"
                    End If
                End If
                strTemp = strTemp & HLeft(.Jongbl, 1, False)

                .Gongsang = Trim(gitemp("gi_gongsangchk") & "")
                strTemp = strTemp & HLeft(.Gongsang, 1, False)

                .Jy = Trim(gitemp("gi_yulaek") & "")
                strTemp = strTemp & HLeft(.Jy, 1, False)

                ' deR.dbChunggu is compared as a string, so any value sorting above "0", such as
                ' "1" to "9", takes this branch. Here Jupsuno prefers gi_etc3 over gi_jupsuno,
                ' Myungilyun is written even when it is "00000", and Sayu is filled only for "1".
                If Trim(deR.dbChunggu) > "0" Then
                    .Chunggu = deR.dbChunggu
                    strTemp = strTemp & HLeft(.Chunggu, 1, False)

                    .Jupsuno = If(Trim(gitemp("gi_etc3") & "") <> "", Trim(gitemp("gi_etc3") & ""), Trim(gitemp("gi_jupsuno") & ""))
                    strTemp = strTemp & HLeft(.Jupsuno, 7, False)

                    .Myungilyun = Format(Val(gitemp("gi_beforeilyun")), "00000")

                    strTemp = strTemp & HLeft(.Myungilyun, 5, False)

                    .Sayu = ""
                    If Trim(deR.dbChunggu) = "1" Then
                        .Sayu = Trim(gitemp("gi_sayu") & "")
                    End If
                    strTemp = strTemp & HLeft(.Sayu, 2, False)
                Else
                    .Chunggu = Trim(gitemp("gi_chunggu") & "")
                    ' The row's own gi_chunggu survives only when it is "3"; every other value,
                    ' "0" included, becomes blank.
                    If Trim(.Chunggu) = "0" OrElse Trim(.Chunggu) <> "3" Then
                        .Chunggu = ""
                    End If
                    strTemp = strTemp & HLeft(.Chunggu, 1, False)

                    '보건소심사건
                    .Jupsuno = Trim(gitemp("gi_etc3") & "")
                    ' In this branch all-zero placeholders are written as blanks rather than
                    ' zeros, for Jupsuno here and for Myungilyun below.
                    If Trim(.Jupsuno) = "0000000" Then
                        .Jupsuno = ""
                    End If
                    strTemp = strTemp & HLeft(.Jupsuno, 7, False)

                    .Myungilyun = Format(Val(gitemp("gi_beforeilyun")), "00000")
                    If Trim(.Myungilyun) = "00000" Then
                        .Myungilyun = ""
                    End If
                    strTemp = strTemp & HLeft(.Myungilyun, 5, False)

                    .Sayu = ""
                    strTemp = strTemp & HLeft(.Sayu, 2, False)
                End If

                .FirstIbymd = ""
                ' FirstIbymd is filled only for weibgu "1". A non-blank gi_etc4 replaces gi_Ibymd.
                ' A value at or above the fixed cutoff is written only when it differs from
                ' gi_chymd. Below the cutoff, gi_Ibymd itself is compared with gi_chymd instead.
                ' When the values compared are equal, the field stays blank.
                If Trim(deR.dbWeibgu) = "1" Then
                    Dim chkIbymd As String = Trim(gitemp("gi_etc4") & "")
                    If Trim(chkIbymd) = "" Then
                        chkIbymd = Trim(gitemp("gi_Ibymd") & "")
                    End If
                    If Trim(chkIbymd) >= "20080301" Then
                        If Trim(chkIbymd) <> Trim(gitemp("gi_chymd") & "") Then
                            .FirstIbymd = Trim(chkIbymd)
                        End If
                    Else
                        If Trim(gitemp("gi_Ibymd") & "") <> Trim(gitemp("gi_chymd") & "") Then
                            .FirstIbymd = Trim(gitemp("gi_Ibymd") & "")
                        End If
                    End If
                End If
                strTemp = strTemp & HLeft(.FirstIbymd, 8, False)

                .Piboname = gitemp("gi_piboname") & ""
                strTemp = strTemp & HLeft(.Piboname, 20, False)

                .Jungno = Trim(gitemp("gi_jungno") & "")
                strTemp = strTemp & HLeft(.Jungno, 20, False)

                .Suname = gitemp("gi_suname") & ""
                strTemp = strTemp & HLeft(.Suname, 20, False)

                ' gijumin is the decrypted column added in the gi query. DecryptValue also takes
                ' the row's gi_enctype, and hyphens are removed so the value fits 13 characters.
                .Jumin = Replace(DecryptValue(Trim(gitemp("gijumin") & ""), Trim(gitemp("gi_enctype") & "")), "-", "")
                strTemp = strTemp & HLeft(.Jumin, 13, False)

                .Kigan = Format(Val(gitemp("gi_kigan")), "000")
                strTemp = strTemp & HLeft(.Kigan, 3, False)

                .Ilsu = Format(Val(gitemp("gi_ilsu")), "000")
                strTemp = strTemp & HLeft(.Ilsu, 3, False)

                .Nawonil = ""
                strTemp = strTemp & HLeft(.Nawonil, 31, False)

                '지역 할증관련
                .Result = aySang(1).Result
                ' Result comes from the first accepted diagnosis only. aySang(1) always exists
                ' here because of the gs row check.
                strTemp = strTemp & HLeft(.Result, 1, False)

                .Chong = Format(Val(gitemp("gi_chong")), "0000000000")
                strTemp = strTemp & HLeft(.Chong, 10, False)
                .Bon = Format(Val(gitemp("gi_bon")), "0000000000")
                strTemp = strTemp & HLeft(.Bon, 10, False)
                ' Sang carries gi_daebulkum only for myYuhyung "04". It is appended without HLeft,
                ' since both possible values are already ten characters.
                .Sang = "0000000000"
                If Trim(myYuhyung) = "04" Then
                    .Sang = Format(Val(gitemp("gi_daebulkum")), "0000000000")
                End If
                strTemp = strTemp & .Sang
                .Chung = Format(Val(gitemp("gi_chung")), "0000000000")
                strTemp = strTemp & HLeft(.Chung, 10, False)
                .Jiwon = Format(Val(gitemp("gi_jiwon")), "0000000000")
                strTemp = strTemp & HLeft(.Jiwon, 10, False)
                .Kikum = "0000000000"
                ' Kikum is taken from gi_jangkikum in two cases: myYuhyung "04" with deR.dbYm at
                ' or above a fixed cutoff and Gongsang "F", or "05" with the rewritten Jongbl "6"
                ' or "8". Otherwise it is ten zeros.
                If (Trim(myYuhyung) = "04" And Trim(deR.dbYm) >= "200904" And UCase(.Gongsang) = "F") Or (Trim(myYuhyung) = "05" And (Trim(.Jongbl) = "6" Or Trim(.Jongbl) = "8")) Then
                    .Kikum = Format(Val(gitemp("gi_jangkikum")), "0000000000")
                End If
                strTemp = strTemp & HLeft(.Kikum, 10, False)

                .Daebul = "0000000000"
                ' For weibgu "1" with myYuhyung "05", gi_daebulkum goes into Daebul. For "04" the
                ' same column went into Sang instead.
                If Trim(deR.dbWeibgu) = "1" And Trim(myYuhyung) = "05" Then
                    .Daebul = Format(Val(gitemp("gi_daebulkum")), "0000000000")
                End If
                strTemp = strTemp & HLeft(.Daebul, 10, False)
                .ChongKumak = Format(Val(gitemp("gi_chongkumak")), "0000000000")
                strTemp = strTemp & HLeft(.ChongKumak, 10, False)
                .BChung = Format(Val(gitemp("gi_bchung")), "0000000000")
                strTemp = strTemp & HLeft(.BChung, 10, False)
                .AChongKumak = Format(Val(gitemp("gi_achongkumak")), "0000000000")
                strTemp = strTemp & HLeft(.AChongKumak, 10, False)
                .bhBonKumak = Format(Val(gitemp("gi_bhbonkumak")), "0000000000")
                strTemp = strTemp & HLeft(.bhBonKumak, 10, False)
                .pChongKumak = Format(Val(gitemp("gi_pchongkumak")), "0000000000")
                strTemp = strTemp & HLeft(.pChongKumak, 10, False)
                .pBonKumak = Format(Val(gitemp("gi_pbonkumak")), "0000000000")
                strTemp = strTemp & HLeft(.pBonKumak, 10, False)
                .pChungKumak = Format(Val(gitemp("gi_pchungkumak")), "0000000000")
                strTemp = strTemp & HLeft(.pChungKumak, 10, False)
                .pBChungKumak = Format(Val(gitemp("gi_pbchungkumak")), "0000000000")
                strTemp = strTemp & HLeft(.pBChungKumak, 10, False)
            End With

            ' One K020.1 line per gi row. The K020.2 to K020.5 lines written next for this row
            ' share its claim number and Ilyun.
            K020Writer1.WriteLine(strTemp)
            '-------------------------------------------------------------------------------
            strTemp = ""

            'K020.2는 상병의 숫자만큼 써준다.
            For i = 1 To UBound(aySang)
                ' One K020.2 line is written for each accepted diagnosis, index 1 to
                ' UBound(aySang), in acceptance order. skGubun is the renumbered value, not the
                ' stored one.
                strTemp = ""
                '-------------------------------------------------------------------------------
                With gi

                    .ChungguNO = deR.dbYm & Format(Val(ChungNo), "0000")
                    strTemp = strTemp & HLeft(.ChungguNO, 10, False)

                    .Ilyun = Format(Val(gitemp("gi_ilyun")), "00000")
                    strTemp = strTemp & HLeft(.Ilyun, 5, False)

                    .skGubun = aySang(i).skGubun
                    strTemp = strTemp & HLeft(.skGubun, 1, False)

                    .skCode = HLeft(aySang(i).skCode, 6, False)
                    strTemp = strTemp & HLeft(.skCode, 6, False)

                    .Kwamok = HLeft(aySang(i).Kwamok, 2, False)
                    strTemp = strTemp & HLeft(.Kwamok, 2, False)

                    .Ymd = HLeft(aySang(i).Skymd, 8, False)
                    strTemp = strTemp & HLeft(.Ymd, 8, False)

                    .docType = Trim(aySang(i).docType)
                    strTemp = strTemp & HLeft(.docType, 1, False)

                    .docMeonheo = Trim(aySang(i).docMeonheo)
                    strTemp = strTemp & HLeft(.docMeonheo, 10, False)
                End With

                K020Writer2.WriteLine(strTemp)
            Next

            strTemp = ""

            'K020.3 약제정보
            If Trim(dbVersion) >= "087" Then   'gn테이블에서 code & Data 가져오기
                ' Item rows with gn_yakgu "0" are skipped. The hcode limit is a string comparison:
                ' Gongsang "4" or "7", or Jongbl "9", admits codes up to "18"; otherwise only up
                ' to "16". A dbVersion of "087" or above, such as "091", takes this branch, where
                ' the codes come straight from gn_ehcode and gn_emcode. An older or empty
                ' dbVersion uses the remapping branch below.
                SqlQuery = " SELECT * FROM gn" & deR.dbGFile & " "
                SqlQuery = SqlQuery & " WHERE gn_week = '" & gitemp("gi_week") & "' "
                SqlQuery = SqlQuery & " AND gn_saup = '" & gitemp("gi_saup") & "' "
                SqlQuery = SqlQuery & " AND gn_weibgu = '" & gitemp("gi_weibgu") & "'  "
                SqlQuery = SqlQuery & " AND gn_chart = '" & gitemp("gi_chart") & "' "
                SqlQuery = SqlQuery & " AND gn_yuhyung = '" & gitemp("gi_yuhyung") & "' "
                SqlQuery = SqlQuery & " AND gn_ackgubun = '" & gitemp("gi_ackgubun") & "' "
                SqlQuery = SqlQuery & " AND gn_inymd = '" & gitemp("gi_inymd") & "' "
                SqlQuery = SqlQuery & " AND gn_gidup = " & gitemp("gi_dup") & " "
                SqlQuery = SqlQuery & " AND gn_yakgu <> '0' "
                If Trim(ex.Gongsang) = "4" Or Trim(ex.Gongsang) = "7" Or Trim(ex.Jongbl) = "9" Then
                    SqlQuery = SqlQuery & " AND gn_hcode < '19' "
                Else
                    SqlQuery = SqlQuery & " AND gn_hcode <= '16' "
                End If
                SqlQuery = SqlQuery & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "
                Dim rsGN As DataTable = My_SELECT(myCon, SqlQuery, deR.dbGDbName)
                If rsGN.Rows.Count > 0 Then
                    m1Cnt = 0

                    For Each gntemp As DataRow In rsGN.Rows
                        System.Windows.Forms.Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then CloseWriters(K020Writer1, K020Writer2, K020Writer3, K020Writer4, K020Writer5) : Exit Sub

                        strTemp = ""

                        With gn
                            .ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
                            strTemp = strTemp & HLeft(.ChungguNO, 10, False)

                            .Ilyun = Format(Val(gitemp("gi_ilyun")), "00000")
                            strTemp = strTemp & HLeft(.Ilyun, 5, False)

                            .hCode = Trim(gntemp("gn_ehcode") & "")
                            ' mCode is forced to two digits, so "9" becomes "09". hCode is written
                            ' as stored.
                            .mCode = Format(Val(Trim(gntemp("gn_emcode") & "")), "00")
                            strTemp = strTemp & HLeft(.hCode, 2, False)
                            strTemp = strTemp & HLeft(.mCode, 2, False)

                            .LineNO = Format(Val(gntemp("gn_dup")), "0000")
                            strTemp = strTemp & HLeft(.LineNO, 4, False)

                            ' gn_yakgu goes through Val first, so "01" becomes "1" before the
                            ' mapping. 1 to 6 map to A to F and 8 maps to H; any other value is
                            ' written unchanged.
                            .Yakgu = Trim(Val(gntemp("gn_yakgu")) & "")

                            Select Case Trim(.Yakgu)
                                Case "1" : .Yakgu = "A"
                                Case "2" : .Yakgu = "B"
                                Case "3" : .Yakgu = "C"
                                Case "4" : .Yakgu = "D"
                                Case "5" : .Yakgu = "E"
                                Case "6" : .Yakgu = "F"
                                Case "8" : .Yakgu = "H"
                            End Select

                            strTemp = strTemp & HLeft(.Yakgu, 1, False)

                            .Code = Trim(gntemp("gn_ycode") & "")
                            strTemp = strTemp & HLeft(.Code, 9, False)

                            ' The unit price grows from 10 to 12 digits when SAMVersion is "091"
                            ' or above. For example, 1500 gives "0000001500.00", then
                            ' "000000150000".
                            If UCase(SAMVersion) >= "091" Then
                                .Danga = Replace(Format(Val(gntemp("gn_danga")), "0000000000.00"), ".", "")
                                strTemp = strTemp & HLeft(.Danga, 12, False)
                            Else
                                .Danga = Replace(Format(Val(gntemp("gn_danga")), "00000000.00"), ".", "")
                                strTemp = strTemp & HLeft(.Danga, 10, False)
                            End If

                            ' The daily amount keeps two decimals without the point: 1.5 gives
                            ' "00001.50", then "0000150", seven characters.
                            .Ilto = Replace(Format(Val(gntemp("gn_ilto")), "00000.00"), ".", "")
                            strTemp = strTemp & HLeft(.Ilto, 7, False)

                            .Chongto = Format(Val(gntemp("gn_chongto")), "000")
                            strTemp = strTemp & HLeft(.Chongto, 3, False)

                            ' Negative amounts are right-aligned in ten characters with leading
                            ' spaces, so -500 becomes "      -500". Non-negative amounts are
                            ' zero-padded, so 500 becomes "0000000500".
                            If gntemp("gn_kumak") < 0 Then
                                .Kumak = RSet(Format(Val(gntemp("gn_kumak")), "#########0"), 10)
                            Else
                                .Kumak = Format(Val(gntemp("gn_kumak")), "0000000000")
                            End If

                            strTemp = strTemp & HLeft(.Kumak, 10, False)

                            .seCode = Trim(gntemp("gn_etc3") & "")
                            strTemp = strTemp & HLeft(.seCode, 10, False)

                            .Ymd = Trim(gntemp("gn_ymd") & "")
                            strTemp = strTemp & HLeft(.Ymd, 8, False)

                            .docType = Trim(gntemp("gn_etc4") & "")
                            strTemp = strTemp & HLeft(.docType, 1, False)

                            .docMeonheo = Trim(gntemp("gn_etc5") & "")
                            strTemp = strTemp & HLeft(.docMeonheo, 100, False)
                        End With

                        K020Writer3.WriteLine(strTemp)
                    Next
                End If
                rsGN = Nothing
            Else
                SqlQuery = " SELECT * FROM gn" & deR.dbGFile & " "
                SqlQuery = SqlQuery & " WHERE gn_week = '" & gitemp("gi_week") & "' "
                SqlQuery = SqlQuery & " AND gn_saup = '" & gitemp("gi_saup") & "' "
                SqlQuery = SqlQuery & " AND gn_weibgu = '" & gitemp("gi_weibgu") & "'  "
                SqlQuery = SqlQuery & " AND gn_chart = '" & gitemp("gi_chart") & "' "
                SqlQuery = SqlQuery & " AND gn_yuhyung = '" & gitemp("gi_yuhyung") & "' "
                SqlQuery = SqlQuery & " AND gn_ackgubun = '" & gitemp("gi_ackgubun") & "' "
                SqlQuery = SqlQuery & " AND gn_inymd = '" & gitemp("gi_inymd") & "' "
                SqlQuery = SqlQuery & " AND gn_gidup = " & gitemp("gi_dup") & " "
                SqlQuery = SqlQuery & " AND gn_yakgu <> '0' "
                If Trim(ex.Gongsang) = "4" Or Trim(ex.Gongsang) = "7" Or Trim(ex.Jongbl) = "9" Then
                    SqlQuery = SqlQuery & " AND gn_hcode < '19' "
                Else
                    SqlQuery = SqlQuery & " AND gn_hcode <= '16' "
                End If
                SqlQuery = SqlQuery & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "
                Dim rsGN As DataTable = My_SELECT(myCon, SqlQuery, deR.dbGDbName)

                If rsGN.Rows.Count > 0 Then
                    m1Cnt = 0

                    For Each gntemp As DataRow In rsGN.Rows
                        System.Windows.Forms.Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then CloseWriters(K020Writer1, K020Writer2, K020Writer3, K020Writer4, K020Writer5) : Exit Sub

                        strTemp = ""

                        With gn
                            .ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
                            strTemp = strTemp & HLeft(.ChungguNO, 10, False)

                            .Ilyun = Format(Val(gitemp("gi_ilyun")), "00000")
                            strTemp = strTemp & HLeft(.Ilyun, 5, False)

                            ' Numeric hcodes are padded to two digits ("1" becomes "01");
                            ' non-numeric ones pass through as stored.
                            If IsNumeric(gntemp("gn_hcode")) Then
                                .hCode = Format(Val(Trim(gntemp("gn_hcode") & "")), "00")
                            Else
                                .hCode = Trim(gntemp("gn_hcode") & "")
                            End If
                            .mCode = Format(Val(Trim(gntemp("gn_mcode") & "")), "00")
                            Dim aakmhCode As String = Trim(gntemp("gn_etc2") & "")

                            ' mCode "09" becomes "99" under hCode 01, 03 and 04. Under 02 it
                            ' depends on gn_etc2: "95" gives "11", other values starting with "9"
                            ' give "04", and anything else gives "99". hCode 13 takes both codes
                            ' unpadded from gn_ehcode and gn_emcode, and 16, 17 and 18 are written
                            ' as U, V and W.
                            If Trim(.hCode) = "01" And Trim(.mCode) = "09" Then
                                .mCode = "99"
                            ElseIf Trim(.hCode) = "02" And Trim(.mCode) = "09" Then
                                If HLeft(aakmhCode, 1, False) = "9" Then
                                    If Trim(aakmhCode) = "95" Then
                                        .mCode = "11"
                                    Else
                                        .mCode = "04"
                                    End If
                                Else
                                    .mCode = "99"
                                End If
                            ElseIf Trim(.hCode) = "03" And Trim(.mCode) = "09" Then
                                .mCode = "99"
                            ElseIf Trim(.hCode) = "04" And Trim(.mCode) = "09" Then
                                .mCode = "99"
                            ElseIf Trim(.hCode) = "13" Then
                                .hCode = Trim(gntemp("gn_ehcode") & "")
                                .mCode = Trim(gntemp("gn_emcode") & "")
                            ElseIf Trim(.hCode) = "16" Then
                                .hCode = "U"
                            ElseIf Trim(.hCode) = "17" Then
                                .hCode = "V"
                            ElseIf Trim(.hCode) = "18" Then
                                .hCode = "W"
                            End If
                            strTemp = strTemp & HLeft(.hCode, 2, False)
                            strTemp = strTemp & HLeft(.mCode, 2, False)

                            .LineNO = Format(Val(gntemp("gn_dup")), "0000")
                            strTemp = strTemp & HLeft(.LineNO, 4, False)

                            ' Unlike the newer branch, gn_yakgu is used as text without Val. The
                            ' mapping also differs: 4 becomes G, and 5 and 6 are left as they are.
                            .Yakgu = Trim(gntemp("gn_yakgu") & "")

                            Select Case Trim(.Yakgu)
                                Case "1" : .Yakgu = "A"
                                Case "2" : .Yakgu = "B"
                                Case "3" : .Yakgu = "C"
                                Case "4" : .Yakgu = "G"
                                Case "8" : .Yakgu = "H"
                            End Select
                            strTemp = strTemp & HLeft(.Yakgu, 1, False)

                            .Code = Trim(gntemp("gn_ycode") & "")
                            strTemp = strTemp & HLeft(.Code, 9, False)


                            ' This branch always writes the 10-digit unit price, whatever
                            ' SAMVersion is.
                            .Danga = Replace(Format(Val(gntemp("gn_danga")), "00000000.00"), ".", "")
                            strTemp = strTemp & HLeft(.Danga, 10, False)

                            .Ilto = Replace(Format(Val(gntemp("gn_ilto")), "00000.00"), ".", "")
                            strTemp = strTemp & HLeft(.Ilto, 7, False)

                            .Chongto = Format(Val(gntemp("gn_chongto")), "000")
                            strTemp = strTemp & HLeft(.Chongto, 3, False)

                            If gntemp("gn_kumak") < 0 Then
                                .Kumak = RSet(Format(Val(gntemp("gn_kumak")), "#########0"), 10)
                            Else
                                .Kumak = Format(Val(gntemp("gn_kumak")), "0000000000")
                            End If

                            strTemp = strTemp & HLeft(.Kumak, 10, False)

                            .seCode = Trim(gntemp("gn_etc3") & "")
                            strTemp = strTemp & HLeft(.seCode, 10, False)

                            .Ymd = Trim(gntemp("gn_ymd") & "")
                            strTemp = strTemp & HLeft(.Ymd, 8, False)

                            .docType = Trim(gntemp("gn_etc4") & "")
                            strTemp = strTemp & HLeft(.docType, 1, False)

                            .docMeonheo = Trim(gntemp("gn_etc5") & "")
                            strTemp = strTemp & HLeft(.docMeonheo, 100, False)
                        End With

                        K020Writer3.WriteLine(strTemp)
                    Next
                End If
                rsGN = Nothing
            End If

            strTemp = ""

            'K020.4 특정내역

            SqlQuery = " SELECT * FROM gc" & deR.dbGFile & " "
            ' Special notes for the same gi row, ordered by gc_spgubun, gc_spcode and gc_dup. A gi
            ' row with no notes simply adds no K020.4 lines.
            SqlQuery = SqlQuery & " WHERE gc_week = '" & gitemp("gi_week") & "' "
            SqlQuery = SqlQuery & " AND gc_saup = '" & gitemp("gi_saup") & "' "
            SqlQuery = SqlQuery & " AND gc_weibgu = '" & gitemp("gi_weibgu") & "' "
            SqlQuery = SqlQuery & " AND gc_chart = '" & gitemp("gi_chart") & "' "
            SqlQuery = SqlQuery & " AND gc_yuhyung = '" & gitemp("gi_yuhyung") & "' "
            SqlQuery = SqlQuery & " AND gc_ackgubun = '" & gitemp("gi_ackgubun") & "' "
            SqlQuery = SqlQuery & " AND gc_inymd = '" & gitemp("gi_inymd") & "' "
            SqlQuery = SqlQuery & " AND gc_gidup = " & gitemp("gi_dup") & " "
            SqlQuery = SqlQuery & " ORDER BY gc_spgubun ASC, gc_spcode ASC, gc_dup ASC "
            Dim rsgc As DataTable = My_SELECT(myCon, SqlQuery, deR.dbGDbName)

            If rsgc.Rows.Count > 0 Then

                For Each gctemp As DataRow In rsgc.Rows
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then CloseWriters(K020Writer1, K020Writer2, K020Writer3, K020Writer4, K020Writer5) : Exit Sub

                    strTemp = ""
                    '-------------------------------------------------------------------------------
                    With gc

                        .ChungguNO = deR.dbYm & Format(Val(ChungNo), "0000")
                        strTemp = strTemp & HLeft(.ChungguNO, 10, False)

                        .Ilyun = Format(Val(gitemp("gi_ilyun")), "00000")
                        strTemp = strTemp & HLeft(.Ilyun, 5, False)

                        .spGubun = Trim(gctemp("gc_spgubun") & "")
                        strTemp = strTemp & HLeft(.spGubun, 1, False)

                        ' The line reference is "0000" except for spGubun "2", which takes
                        ' gc_gndup, so 3 becomes "0003".
                        .LineNO = "0000"
                        If Trim(.spGubun) = "2" Then
                            .LineNO = Format(Val(gctemp("gc_gndup")), "0000")
                        End If
                        strTemp = strTemp & HLeft(.LineNO, 4, False)

                        .spCode = Trim(gctemp("gc_spcode") & "")
                        strTemp = strTemp & HLeft(.spCode, 5, False)

                        ' Line breaks inside the note become spaces, because each record has to
                        ' stay on the single line written by WriteLine.
                        .Chamgo = Replace(Trim(gctemp("gc_chamgo") & ""), vbCrLf, " ")
                        strTemp = strTemp & HLeft(.Chamgo, 700, False)
                    End With

                    K020Writer4.WriteLine(strTemp)
                Next
            End If
            rsgc = Nothing

            If UCase(deR.dbGubun) = "Q" Then
                strTemp = ""

                ' Unlike the other detail queries, this one does not filter on week. It matches on
                ' saup, weibgu, chart, yuhyung, ackgubun, inymd and gidup.
                SqlQuery = " SELECT * FROM ge" & deR.dbGFile & " "
                SqlQuery = SqlQuery & vbCrLf & " WHERE ge_saup = '" & gitemp("gi_saup") & "' "
                SqlQuery = SqlQuery & vbCrLf & " AND ge_weibgu = '" & gitemp("gi_weibgu") & "' "
                SqlQuery = SqlQuery & vbCrLf & " AND ge_chart = '" & gitemp("gi_chart") & "' "
                SqlQuery = SqlQuery & vbCrLf & " AND ge_yuhyung = '" & gitemp("gi_yuhyung") & "' "
                SqlQuery = SqlQuery & vbCrLf & " AND ge_ackgubun = '" & gitemp("gi_ackgubun") & "' "
                SqlQuery = SqlQuery & vbCrLf & " AND ge_inymd = '" & gitemp("gi_inymd") & "' "
                SqlQuery = SqlQuery & vbCrLf & " AND ge_gidup = " & gitemp("gi_dup") & " "
                SqlQuery = SqlQuery & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "
                Dim rsge As DataTable = My_SELECT(myCon, SqlQuery, deR.dbGDbName)

                If rsge.Rows.Count > 0 Then
                    For Each getemp As DataRow In rsge.Rows
                        System.Windows.Forms.Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then CloseWriters(K020Writer1, K020Writer2, K020Writer3, K020Writer4, K020Writer5) : Exit Sub

                        strTemp = ""
                        '-------------------------------------------------------------------------------
                        With ge

                            ' K020.5 uses its own claim-number layout: deR.dbYm, the letter "D",
                            ' then three digits. ChungNo "12" gives dbYm followed by "D012".
                            .ChungguNO = deR.dbYm & "D" & Format(Val(ChungNo), "000")
                            strTemp = strTemp & HLeft(.ChungguNO, 10, False)

                            .Ilyun = Format(Val(gitemp("gi_ilyun")), "00000")
                            strTemp = strTemp & HLeft(.Ilyun, 5, False)

                            ' Gyobu joins ge_ymd with a five-digit ge_gyobu. An eight-character
                            ' ge_ymd and a gyobu of 42 give 13 characters ending in "00042".
                            .Gyobu = Trim(getemp("ge_ymd") & "") & Format(Val(getemp("ge_gyobu") & ""), "00000")
                            strTemp = strTemp & HLeft(.Gyobu, 13, False)

                            .Ilsu = Format(Val(getemp("ge_ilsu")), "000")
                            strTemp = strTemp & HLeft(.Ilsu, 3, False)

                            .LineNO = Format(Val(getemp("ge_dup")), "0000")
                            strTemp = strTemp & HLeft(.LineNO, 4, False)

                            .Yakgu = Trim(getemp("ge_yakgu") & "")
                            strTemp = strTemp & HLeft(.Yakgu, 1, False)

                            .Code = Trim(getemp("ge_ycode") & "")
                            strTemp = strTemp & HLeft(.Code, 9, False)

                            ' Four decimals are kept without the point: 1.25 gives "00001.2500",
                            ' then "000012500", nine characters.
                            .hToyak = Replace(Format(Val(getemp("ge_ilto")), "00000.0000"), ".", "")
                            strTemp = strTemp & HLeft(.hToyak, 9, False)

                            .Haesu = Format(Val(getemp("ge_haesu")), "00")
                            strTemp = strTemp & HLeft(.Haesu, 2, False)

                            .Chongto = Format(Val(getemp("ge_chongto")), "000")
                            strTemp = strTemp & HLeft(.Chongto, 3, False)

                            .bonGubun = Trim(getemp("ge_etc2") & "")
                            strTemp = strTemp & HLeft(.bonGubun, 1, False)

                            .seCode = Trim(getemp("ge_etc3") & "")
                            strTemp = strTemp & HLeft(.seCode, 10, False)
                        End With

                        ' K020Writer5 exists here because this block runs only under the same "Q"
                        ' test that created it.
                        K020Writer5.WriteLine(strTemp)
                    Next
                End If
                rsge = Nothing
            End If
        Next

        rsgi = Nothing

        ' On normal completion each K020 writer is closed, which flushes its buffered lines.
        ' K020Writer5 is closed only when it was created.
        K020Writer1.Close()
        K020Writer2.Close()
        K020Writer3.Close()
        K020Writer4.Close()
        If UCase(deR.dbGubun) = "Q" Then K020Writer5.Close()

        ' Set only after every file is closed, so True tells the caller that all output files are
        ' complete.
        ediEnding = True
        Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")


    End Sub
End Class
