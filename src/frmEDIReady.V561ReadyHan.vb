' Builds one batch of fixed-width EDI claim files for the 한방 case: a header file H010 and five
' detail files K020.1 through K020.5, all written under EDISendDir. The single method runs only
' after IlyunAdd_Han succeeds; it then gets a claim sequence from ChungNoSave and stops early if
' GunsuCheck rejects the batch. The header is built from summed totals in the gt table. Each gi
' statement row then drives queries against the gs, gn, gc and ge tables, and those rows are
' written to K020.2 through K020.5 under the same ChungguNO and Ilyun as the statement's K020.1
' line. The caller learns of success only through ediEnding, which is set True after every
' statement has been written.
Imports cspModCommon.modCommon
Imports cspModels.modelComm
Imports cspCalculateStructure.clsCalculateStructure
Imports cspChungGu.modChunggu

Partial Public Class frmEDIReady

    ''' <summary>
    ''' Writes the six files in a fixed order: the header first, then, for each statement in turn,
    ''' its K020.1 line followed by that statement's K020.2 to K020.5 lines. Every early exit
    ''' (rejection, missing data, missing diagnoses or cancellation) returns with ediEnding still
    ''' False.
    ''' </summary>
    Private Sub V561Ready_Han(ByVal SAMVersion As String, ByVal Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)   '한방
        cBar.IsRunning = True
        cBar.Visible = True
        ' Reset first so that any Exit Sub below reports failure through the ByRef flag.
        ediEnding = False
        Dim sHsql As String
        Dim sMsql As String
        Dim mydatatable1 As DataTable
        Dim mydatatable3 As DataTable
        Dim mydatatable4 As DataTable
        Dim sKfile As String
        Dim s1kfile As String
        Dim s2kfile As String
        Dim s3kfile As String
        Dim s4kfile As String
        Dim s5kfile As String

        ' One writer per output file. swH is closed as soon as the single header line is written;
        ' the five detail writers stay open across the statement loop and are closed in its
        ' Finally block.
        Dim swH As System.IO.StreamWriter
        Dim sw1K As System.IO.StreamWriter
        Dim sw2K As System.IO.StreamWriter
        Dim sw3K As System.IO.StreamWriter
        Dim sw4K As System.IO.StreamWriter
        Dim sw5K As System.IO.StreamWriter

        Dim sChasu As String
        Dim sStmp1 As String
        Dim ix As Integer
        Dim lk As Long

        ' Each record variable is filled one field at a time, and each value is appended to
        ' sRecord with HLeft and that field's width, so the order of the appends sets the column
        ' layout of the output line.
        Dim dRecH10 As H010V087
        Dim dRec1K As K0201V087
        Dim dRec2K As K0202V086
        Dim dRec3K As K0203V561
        Dim dRec4K As K0204V561
        Dim dRec5K As K0205V092

        Dim sGubun As String

        Dim myRowk As Long
        Dim iktDup As Integer
        ' Holds the accepted diagnoses for the current statement and is 1-based: slot 0 is never
        ' filled, and the K020.2 loop runs from 1 to UBound.
        Dim SangBuf() As SangV086
        Dim sVersion As String

        Dim chasu As chasuRecord

        ' All work, including opening and truncating the output files, happens only when
        ' IlyunAdd_Han returns True; otherwise the method does nothing and ediEnding stays False.
        If IlyunAdd_Han(deR.dbSYuhyung, "") Then
            ErrLog2("ChungNoSave", False)

            '교부번호 검색 및 부여
            sChasu = ChungNoSave(deR.dbSYuhyung, "", chasu)
            ' sChasu becomes the last four characters of every ChungguNO written below; for
            ' example, "7" goes through Format(Val(...), "0000") as "0007" and is appended to
            ' deR.dbYm.
            ErrLog2("ChungNoSave==" & sChasu, False)

            '보훈일경우 제외
            If Trim(deR.dbSYuhyung) = "05" Then
                ' The "05" test on dbSYuhyung and the Gubun letter choose only the label text
                ' here; the same pair of tests later chooses the header's BohumGubun.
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

            '6월 이전은 계산(총액을 계산하지 않는다.)
            sStmp1 = GunsuCheck(deR.dbSYuhyung, "")
            ' GunsuCheck returns a status string: a leading "N" aborts, and the text from the
            ' third character on is shown, so "N:reason" displays "reason". No output file has
            ' been opened yet, so nothing is left half-written.
            If Microsoft.VisualBasic.Left(sStmp1, 1) = "N" Then
                Msg(Mid(sStmp1, 3), MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' The medlog.enc file is produced before any claim file, from the site, department and
            ' title values on deR.
            ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)
            sKfile = EDISendDir & "H010"

            ' The six file names are fixed, so each run replaces the files from the previous run
            ' instead of adding new ones.
            s1kfile = EDISendDir & "K020.1"
            s2kfile = EDISendDir & "K020.2"
            s3kfile = EDISendDir & "K020.3"
            s4kfile = EDISendDir & "K020.4"
            s5kfile = EDISendDir & "K020.5"

            ' Append is False, so an existing file is truncated on open. Every writer uses the
            ' ks_c_5601-1987 code page, so the Korean text in the names and notes is written in
            ' that encoding.
            swH = New System.IO.StreamWriter(sKfile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            sw1K = New System.IO.StreamWriter(s1kfile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            sw2K = New System.IO.StreamWriter(s2kfile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            sw3K = New System.IO.StreamWriter(s3kfile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            sw4K = New System.IO.StreamWriter(s4kfile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            sw5K = New System.IO.StreamWriter(s5kfile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

            '한약및 전문한약의 경우에만 진료의사수를 구계산한다.
            Dim dINsu As Double
            Dim dSinsu As Double
            Dim dSday As Double
            ' Zero defaults stay in place when the gt query returns no row, and the non-"04"
            ' branch never sets them.
            dINsu = 0
            dSinsu = 0
            dSday = 0
            ' The gt_sutak range is built from the second character of dbSYuhyung: for "04" the
            ' filter is gt_sutak between '40' and '41'. The same range is used again in the totals
            ' query.
            If Trim(deR.dbWeibgu) = "2" And Trim(deR.dbSYuhyung) = "04" Then   '한약은 총액을 계산하나 진료의사수는 읍,면,군 일 경우에만 계산함.
                sHsql = " SELECT gt_doctorcnt, gt_sililsu, gt_chajisu, gt_version FROM gt" & deR.dbGFile & "  "
                sHsql = sHsql & vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
                sHsql = sHsql & vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
                sHsql = sHsql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
                sHsql = sHsql & vbCrLf & " AND gt_sutak >= '" & Mid(deR.dbSYuhyung, 2, 1) & "0' "
                sHsql = sHsql & vbCrLf & " AND gt_sutak <= '" & Mid(deR.dbSYuhyung, 2, 1) & "1' "

                ErrLog2(sHsql, False)
                mydatatable1 = My_SELECT(myCon, sHsql, deR.dbGDbName)

                If mydatatable1.Rows.Count > 0 Then
                    Dim rw() As DataRow
                    rw = mydatatable1.Select()
                    ' Only the first matching gt row supplies the doctor count, day count and
                    ' chajisu, even when several rows fall inside the sutak range.
                    dINsu = rw(0)("gt_doctorcnt")
                    dSinsu = rw(0)("gt_Sililsu")
                    dSday = rw(0)("gt_chajisu")
                    sVersion = Trim(rw(0)("gt_version") & "")
                End If
            Else
                sHsql = " SELECT gt_version FROM gt" & deR.dbGFile & "  "
                sHsql = sHsql & " WHERE gt_week = '" & deR.dbWeek & "' "
                sHsql = sHsql & " AND gt_saup = '" & deR.dbSaup & "' "
                sHsql = sHsql & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
                sHsql = sHsql & vbCrLf & " AND gt_sutak >= '" & Mid(deR.dbSYuhyung, 2, 1) & "0' "
                sHsql = sHsql & vbCrLf & " AND gt_sutak <= '" & Mid(deR.dbSYuhyung, 2, 1) & "1' "
                mydatatable1 = My_SELECT(myCon, sHsql, deR.dbGDbName)
                If mydatatable1.Rows.Count > 0 Then
                    sVersion = Trim(mydatatable1.Rows(0)("gt_version") & "")
                End If
                mydatatable1 = Nothing
            End If

            ' Keeps the three factors only when the type is not "05" and dbWeibgu is "2". The
            ' header later writes them only for Weibgu "2" with type "04" and writes fixed zero
            ' strings in every other case.
            If Trim(deR.dbSYuhyung) <> "05" And Trim(deR.dbWeibgu) = "2" Then
            Else
                dINsu = 0
                dSinsu = 0
                dSday = 0
            End If
            ' Each total adds the five column groups (noon, yul, aek, old, san) row by row and
            ' then sums over all matching rows. IFNULL turns an empty match into 0 rather than
            ' NULL, so Val in the header never sees a null.
            sHsql = " SELECT IFNULL(SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ), 0) AS gttoyak, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ), 0) AS gtilsu, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ), 0) AS gtcnt, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ), 0) AS gtchong, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ), 0) AS gtbon, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ), 0) AS gtchung, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ), 0) AS gtkikum, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_sang), 0) AS gtsang, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_chachung), 0) AS gtchachung, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_chongkumak), 0) AS gtchongkumak, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_bchung), 0) AS gtbchung, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_jiwon), 0) AS gtjiwon, IFNULL(SUM(gt_achongkumak), 0) AS gtachongkumak, IFNULL(SUM(gt_bhbonkumak), 0) AS gtbhbonkumak, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_pchongkumak), 0) AS gtpchongkumak, IFNULL(SUM(gt_pbonkumak), 0) AS gtpbonkumak, IFNULL(SUM(gt_pchungkumak), 0) AS gtpchungkumak, "
            sHsql = sHsql & vbCrLf & " IFNULL(SUM(gt_pbchungkumak), 0) AS gtpbchungkumak "
            sHsql = sHsql & vbCrLf & " FROM gt" & deR.dbGFile & "  "
            sHsql = sHsql & vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
            sHsql = sHsql & vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
            sHsql = sHsql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
            sHsql = sHsql & vbCrLf & " AND gt_sutak >= '" & Mid(deR.dbSYuhyung, 2, 1) & "0' "
            sHsql = sHsql & vbCrLf & " AND gt_sutak <= '" & Mid(deR.dbSYuhyung, 2, 1) & "1' "
            mydatatable4 = My_SELECT(myCon, sHsql, deR.dbGDbName)
            ' This exit happens before any header text is written, so H010 is left empty and
            ' ediEnding stays False.
            If mydatatable4.Rows.Count = 0 Then
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                mydatatable4 = Nothing
                swH.Close()
                Exit Sub
            End If
            Dim rw2() As DataRow
            rw2 = mydatatable4.Select()

            ' The header is one long line. Its width is the sum of the HLeft widths below, so any
            ' change to a width or to the order of the appends shifts every later column.
            Dim sRecord As Object
            sRecord = ""
            '건강보험청구인 경우 사용할 화일이 틀림.
            dRecH10.Version = "561"
            ' Both the version and MVersion fields carry the literal "561".
            sRecord = sRecord & HLeft(dRecH10.Version, 3, False)

            dRecH10.MVersion = "561"   '보험용 버전
            sRecord = sRecord & HLeft(dRecH10.MVersion, 3, False)

            ' The same dbYm-plus-four-digit value is repeated as the first 10 characters of every
            ' K020 record, which links the detail lines to this header.
            dRecH10.ChungguNO = deR.dbYm & Format(Val(sChasu), "0000")
            sRecord = sRecord & HLeft(dRecH10.ChungguNO, 10, False)

            ' Type "05" uses form H011 and every other type uses H010. The statement records make
            ' the same split later, choosing K030/K031 or K020/K021.
            If Trim(deR.dbSYuhyung) = "05" Then
                dRecH10.Seosikno = "H011"
            Else
                dRecH10.Seosikno = "H010"
            End If
            sRecord = sRecord & HLeft(dRecH10.Seosikno, 4, False)

            dRecH10.Yoyangkiho = Yoyangkiho
            sRecord = sRecord & HLeft(dRecH10.Yoyangkiho, 8, False)

            dRecH10.SusinSite = "1"
            sRecord = sRecord & HLeft(dRecH10.SusinSite, 1, False)

            ' For type "05", Gubun "C" gives "9" and any other Gubun takes the site's Boho value
            ' from WKSREC. For other types, Gubun "M" gives "7" and anything else gives "4".
            If Trim(deR.dbSYuhyung) = "05" Then
                If UCase(deR.dbGubun) = "C" Then
                    dRecH10.BohumGubun = "9"
                Else
                    dRecH10.BohumGubun = WKSREC(deR.dbSaup).Boho
                End If
            Else
                If UCase(deR.dbGubun) = "M" Then
                    dRecH10.BohumGubun = "7"
                Else
                    dRecH10.BohumGubun = "4"
                End If
            End If
            sRecord = sRecord & HLeft(dRecH10.BohumGubun, 1, False)

            dRecH10.Chunggu = deR.dbChunggu
            ' A stored "0" is blanked, so the one-character Chunggu field carries no value in that
            ' case.
            If Trim(dRecH10.Chunggu) = "0" Then dRecH10.Chunggu = ""
            sRecord = sRecord & HLeft(dRecH10.Chunggu, 1, False)

            dRecH10.WeekDanwi = Trim(deR.dbWeek)
            sRecord = sRecord & HLeft(dRecH10.WeekDanwi, 1, False)

            dRecH10.JinryoGu = "9"
            sRecord = sRecord & HLeft(dRecH10.JinryoGu, 1, False)

            dRecH10.Jinryobunya = ""
            sRecord = sRecord & HLeft(dRecH10.Jinryobunya, 1, False)

            ' Weibgu "1" always gives "8". Otherwise Gubun "Q" (any letter case) gives "F" and
            ' everything else gives "9".
            If Trim(deR.dbWeibgu) = "1" Then
                dRecH10.HyungTae = "8"
            Else
                dRecH10.HyungTae = If(UCase(deR.dbGubun) = "Q", "F", "9")
            End If

            sRecord = sRecord & HLeft(dRecH10.HyungTae, 1, False)

            dRecH10.Jinym = deR.dbYm
            sRecord = sRecord & HLeft(dRecH10.Jinym, 6, False)

            ' The case count is zero-padded to six digits; for example, 42 becomes "000042".
            dRecH10.Gensu = Format(Val(rw2(0)("gtcnt")), "000000")
            sRecord = sRecord & HLeft(dRecH10.Gensu, 6, False)

            ' The money totals are padded to 12 digits; for example, 1234500 becomes
            ' "000001234500". DataRow lookups by column name find the lower-case SQL aliases even
            ' when the case differs, as in "gtChong" or "GtJiwon".
            dRecH10.Chong = Format(Val(rw2(0)("gtChong")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.Chong, 12, False)

            dRecH10.Bon = Format(Val(rw2(0)("gtBon")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.Bon, 12, False)

            dRecH10.Sang = Format(Val(rw2(0)("gtsang")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.Sang, 12, False)

            dRecH10.Chung = Format(Val(rw2(0)("gtChung")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.Chung, 12, False)

            dRecH10.Jiwon = Format(Val(rw2(0)("GtJiwon")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.Jiwon, 12, False)

            dRecH10.Kikum = Format(Val(rw2(0)("gtkikum")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.Kikum, 12, False)

            dRecH10.chongKumak = Format(Val(rw2(0)("gtchongkumak")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.chongKumak, 12, False)

            dRecH10.BChung = Format(Val(rw2(0)("gtbchung")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.BChung, 12, False)

            dRecH10.aChongKumak = Format(Val(rw2(0)("gtachongkumak")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.aChongKumak, 12, False)

            dRecH10.bhBonKumak = Format(Val(rw2(0)("gtbhbonkumak")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.bhBonKumak, 12, False)

            dRecH10.pChongKumak = Format(Val(rw2(0)("gtpchongkumak")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.pChongKumak, 12, False)

            dRecH10.pBonKumak = Format(Val(rw2(0)("gtpbonkumak")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.pBonKumak, 12, False)

            dRecH10.pChungKumak = Format(Val(rw2(0)("gtpchungkumak")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.pChungKumak, 12, False)

            dRecH10.pBChungKumak = Format(Val(rw2(0)("gtpbchungkumak")), "000000000000")
            sRecord = sRecord & HLeft(dRecH10.pBChungKumak, 12, False)

            If Trim(deR.dbWeibgu) = "2" And Trim(deR.dbSYuhyung) = "04" Then   '한약은 총액을 계산하나 진료의사수는 읍,면,군 일 경우에만 계산함.
                ' Implied decimals are produced by formatting with a decimal point and then
                ' deleting it. For example, 12.5 days gives "0012.50" and then "001250" (6 chars);
                ' 1.5 doctors gives "01.50" and then "0150" (4); 0.85 gives "0.8500000" and then
                ' "08500000" (8).
                dRecH10.Sililsu = Replace(Format(Val(dSinsu), "0000.00"), ".", "")
                sRecord = sRecord & HLeft(dRecH10.Sililsu, 6, False)
                dRecH10.Doctorcnt = Replace(Format(Val(dINsu), "00.00"), ".", "")
                sRecord = sRecord & HLeft(dRecH10.Doctorcnt, 4, False)
                dRecH10.Chajisu = Replace(Format(Val(dSday), "0.0000000"), ".", "")
                sRecord = sRecord & HLeft(dRecH10.Chajisu, 8, False)

                dRecH10.Chachung = Format(Val(rw2(0)("gtchachung")), "000000000000")
                sRecord = sRecord & HLeft(dRecH10.Chachung, 12, False)
            Else
                ' The literal zero strings have the same widths as the computed fields, so the
                ' header layout is the same in both branches.
                dRecH10.Sililsu = "000000"
                sRecord = sRecord & HLeft(dRecH10.Sililsu, 6, False)
                dRecH10.Doctorcnt = "0000"
                sRecord = sRecord & HLeft(dRecH10.Doctorcnt, 4, False)
                dRecH10.Chajisu = "00000000"
                sRecord = sRecord & HLeft(dRecH10.Chajisu, 8, False)

                dRecH10.Chachung = "000000000000"
                sRecord = sRecord & HLeft(dRecH10.Chachung, 12, False)
            End If

            dRecH10.Chungymd = deR.dbCymd
            sRecord = sRecord & HLeft(dRecH10.Chungymd, 8, False)

            dRecH10.Chungname = WKSREC(deR.dbSaup).Daepyo

            sRecord = sRecord & HLeft(dRecH10.Chungname, 20, False)

            dRecH10.Damdang = WKSREC(deR.dbSaup).ChungName
            sRecord = sRecord & HLeft(dRecH10.Damdang, 20, False)

            ' Dashes are removed from the site's ChungJuminNo, only its first six characters are
            ' kept, and seven zeros are appended to fill the 13-character field.
            dRecH10.Damdangjumin = HLeft(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6, False) & "0000000"
            sRecord = sRecord & HLeft(dRecH10.Damdangjumin, 13, False)

            dRecH10.SeunginNo = WKSREC(deR.dbSaup).kSetup9
            sRecord = sRecord & HLeft(dRecH10.SeunginNo, 35, False)
            dRecH10.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
            sRecord = sRecord & HLeft(dRecH10.Daehang, 5, False)

            ' When deR.dbChamgo is Nothing, a single NullChar is passed to HLeft with the 1750
            ' width instead of the note text.
            If deR.dbChamgo Is Nothing Then
                dRecH10.Chamgo = ""
                sRecord = sRecord & HLeft(ControlChars.NullChar, 1750, False)
            Else
                dRecH10.Chamgo = deR.dbChamgo
                sRecord = sRecord & HLeft(dRecH10.Chamgo, 1750, False)
            End If
            mydatatable4 = Nothing
            ' The header is complete here and its writer is closed before any statement query
            ' runs, so a later failure leaves a finished H010 next to incomplete detail files.
            swH.WriteLine(sRecord)
            swH.Close()


            '-------------------
            '   01('K0201')
            '-------------------

            sRecord = ""
            ' Selects every statement row of the batch together with the Decryptsql expression
            ' aliased gijumin, which is passed to DecryptValue later. Unlike the gt queries, this
            ' filters on the exact dbSYuhyung rather than on a sutak range.
            sHsql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
            sHsql = sHsql & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
            sHsql = sHsql & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
            sHsql = sHsql & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
            sHsql = sHsql & vbCrLf & " AND gi_yuhyung = '" & deR.dbSYuhyung & "' "

            ' This is a string comparison, so any week value that sorts at or above "0" orders by
            ' chart first, while an empty week orders by gi_jy first. This order becomes the line
            ' order of K020.1.
            If Trim(deR.dbWeek) >= "0" Then
                sHsql = sHsql & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
            Else
                sHsql = sHsql & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
            End If
            mydatatable1 = My_SELECT(myCon, sHsql, deR.dbGDbName)
            ' When there are no statements, all writers are closed and the method exits; the H010
            ' already written stays on disk with ediEnding False.
            If mydatatable1.Rows.Count = 0 Then
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                swH.Close()
                sw1K.Close()
                sw2K.Close()
                sw3K.Close()
                sw4K.Close()
                sw5K.Close()
                mydatatable1 = Nothing
                Exit Sub
            End If

            myRowk = 0
            lk = mydatatable1.Rows.Count

            ' The Finally block closes the five detail writers on every way out of the loop,
            ' including cancellation and runtime errors; the header writer is not part of it
            ' because it is already closed.
            Try
            For Each rw As DataRow In mydatatable1.Rows
                ' DoEvents lets the form process input, including whatever sets subFormEnd.
                ' Leaving through Exit Sub here still runs Finally, but ediEnding stays False and
                ' the files hold only the statements finished so far.
                Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then Exit Sub  '-- 무조건 구문 종료 전 종료 체크 들어가서 확인
                myRowk = myRowk + 1
                '1레코드 쓰기

                sRecord = ""
                '   진료실구분 없이 상병은 모든 상병사항을 쓰게 됨.
                ReDim SangBuf(0)
                ' Diagnosis rows are matched to the statement on week, saup, weibgu, chart,
                ' yuhyung, ackgubun and inymd, with gi_dup matched to gs_gidup. Sorting by
                ' gs_skgubun decides which row is taken as the main diagnosis.
                sMsql = " SELECT * FROM gs" & deR.dbGFile & " "
                sMsql = sMsql & " WHERE gs_week = '" & Trim(rw("gi_week") & "") & "' "
                sMsql = sMsql & " AND gs_saup = '" & Trim(rw("gi_saup") & "") & "' "
                sMsql = sMsql & " AND gs_weibgu = '" & Trim(rw("gi_weibgu") & "") & "' "
                sMsql = sMsql & " AND gs_chart = '" & Trim(rw("gi_chart") & "") & "' "
                sMsql = sMsql & " AND gs_yuhyung = '" & Trim(rw("gi_yuhyung") & "") & "' "
                sMsql = sMsql & " AND gs_ackgubun = '" & Trim(rw("gi_ackgubun") & "") & "' "
                sMsql = sMsql & " AND gs_inymd = '" & Trim(rw("gi_inymd") & "") & "' "
                sMsql = sMsql & " AND gs_gidup = " & rw("gi_dup") & " "
                sMsql = sMsql & " ORDER BY gs_skgubun ASC, gs_dup ASC "

                mydatatable3 = My_SELECT(myCon, sMsql, deR.dbGDbName)
                ' One statement without diagnoses aborts the whole batch, leaving the lines
                ' written for earlier statements in the detail files.
                If mydatatable3.Rows.Count = 0 Then
                    Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                    swH.Close()
                    sw1K.Close()
                    sw2K.Close()
                    sw3K.Close()
                    sw4K.Close()
                    sw5K.Close()
                    mydatatable1 = Nothing
                    mydatatable3 = Nothing
                    Exit Sub
                End If

                ' iktDup counts the diagnoses accepted so far and is also their index in SangBuf.
                iktDup = 0
                '2008년12월부터 주상병 10건, 부상병 29건
                Dim lsyngs As Long
                Dim lsysbs As Long
                lsyngs = 0
                lsysbs = 0

                For Each rw3 As DataRow In mydatatable3.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub  '-- 무조건 구문 종료 전 종료 체크 들어가서 확인
                    Dim bSangok As Boolean
                    bSangok = False

                    sGubun = Trim(rw3("gs_skgubun") & "")
                    ' Every stored class other than "3" is renumbered: the first accepted
                    ' diagnosis becomes "1" and each later one becomes "2". For stored classes 1,
                    ' 1, 3 the written classes are 1, 2, 3.
                    If Trim(sGubun) <> "3" Then
                        If iktDup = 0 Then
                            sGubun = "1"
                        Else
                            sGubun = "2"
                        End If
                    End If

                    Select Case Trim(sGubun)
                        Case "1"  '주상병
                            bSangok = True
                        Case "2"  '부상병
                            bSangok = True
                            lsysbs = lsysbs + 1
                        Case "3"  '전문과목상병
                            bSangok = True
                            lsyngs = lsyngs + 1
                        Case Else
                            Msg(Trim(rw("gi_suname") & "") & "(" & Trim(rw("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!", MessageBoxButtons.OK, 1, "")
                            mydatatable3 = Nothing
                            mydatatable1 = Nothing
                            Exit Sub
                    End Select

                    ' Each counter is increased before it is checked, so the 30th class-"2" row
                    ' (or the 11th class-"3" row) pulls the counter back to the limit and is
                    ' skipped. For example, with 31 secondary rows only the first 29 are kept.
                    ' Class "1" rows are never counted.
                    If lsysbs > 29 Then
                        lsysbs = 29
                        bSangok = False
                    End If
                    If lsyngs > 10 Then
                        lsyngs = 10
                        bSangok = False
                    End If

                    If bSangok = True Then
                        iktDup = iktDup + 1
                        ' Accepted rows are limited to 40, which is one main diagnosis plus 29
                        ' secondary plus 10 class-"3" rows.
                        If iktDup > 40 Then Exit For
                        ' Preserve keeps the earlier entries while adding one slot for the new
                        ' diagnosis.
                        ReDim Preserve SangBuf(iktDup)
                        ' Dots are removed before the code is cut to six characters, so "A12.34"
                        ' is stored as "A1234".
                        SangBuf(iktDup).skCode = HLeft(Replace(Trim(rw3("gs_skcode") & ""), ".", ""), 6, False)
                        SangBuf(iktDup).Specialcode = Trim(rw3("gs_specialcode") & "")
                        SangBuf(iktDup).Sanghae = Trim(rw3("gs_sanghae") & "")
                        SangBuf(iktDup).skGubun = sGubun
                        SangBuf(iktDup).Susul = Trim(rw3("gs_susul") & "")
                        SangBuf(iktDup).Kwamok = Trim(rw3("gs_kwamok") & "")
                        SangBuf(iktDup).Skymd = Trim(rw3("gs_ymd") & "")
                        SangBuf(iktDup).Fill = ""
                        ' The route field joins gs_chakgyungro and gs_ibgyungro with no separator.
                        SangBuf(iktDup).Gyungro = Trim(rw3("gs_chakgyungro") & "") & Trim(rw3("gs_ibgyungro") & "")
                        SangBuf(iktDup).Result = Trim(rw3("gs_result") & "")
                        SangBuf(iktDup).docType = Trim(rw3("gs_etc1") & "")
                        SangBuf(iktDup).docMeonheo = Trim(rw3("gs_etc2") & "")
                    End If
                Next
                mydatatable3 = Nothing

                dRec1K.ChungguNO = deR.dbYm & Format(Val(sChasu), "0000")
                sRecord = sRecord & HLeft(dRec1K.ChungguNO, 10, False)

                ' The same five-digit Ilyun is repeated in every K020.2 to K020.5 line for this
                ' statement; for example, gi_ilyun 12 is written as "00012".
                dRec1K.Ilyun = Format(Val(rw("gi_ilyun")), "00000")
                sRecord = sRecord & HLeft(dRec1K.Ilyun, 5, False)

                ' The form number depends on Weibgu and on type "05": K020 or K030 when Weibgu is
                ' "1", and K021 or K031 otherwise.
                If Trim(deR.dbWeibgu) = "1" Then
                    If Trim(deR.dbSYuhyung) = "05" Then
                        dRec1K.Seosikno = "K030"
                    Else
                        dRec1K.Seosikno = "K020"
                    End If
                Else
                    If Trim(deR.dbSYuhyung) = "05" Then
                        dRec1K.Seosikno = "K031"
                    Else
                        dRec1K.Seosikno = "K021"
                    End If
                End If
                sRecord = sRecord & HLeft(dRec1K.Seosikno, 4, False)

                dRec1K.Yoyangkiho = Yoyangkiho
                sRecord = sRecord & HLeft(dRec1K.Yoyangkiho, 8, False)


                dRec1K.saupKiho = Trim(rw("gi_saupkiho") & "")
                sRecord = sRecord & HLeft(dRec1K.saupKiho, 11, False)

                ' Format with "0" turns an empty or non-numeric value into "0".
                dRec1K.Jongbl = Format(Val(rw("gi_jongbl") & ""), "0")

                ' A stored "7" is rewritten before output: it becomes "6" when the site's kSetup10
                ' is "M" or when Weibgu is "1", and "8" otherwise. The Kikum rule further down
                ' tests the rewritten value.
                If Trim(dRec1K.Jongbl) = "7" Then
                    If UCase(Trim(WKSREC(deR.dbSaup).kSetup10)) = "M" Then
                        dRec1K.Jongbl = "6"
                    Else
                        If Trim(deR.dbWeibgu) = "1" Then
                            dRec1K.Jongbl = "6"
                        Else
                            dRec1K.Jongbl = "8"
                        End If
                    End If
                End If
                sRecord = sRecord & HLeft(dRec1K.Jongbl, 1, False)

                dRec1K.Gongsang = Trim(rw("gi_gongsangchk") & "")
                sRecord = sRecord & HLeft(dRec1K.Gongsang, 1, False)

                dRec1K.Jy = Trim(rw("gi_yulaek") & "")
                sRecord = sRecord & HLeft(dRec1K.Jy, 1, False)

                ' This is a string comparison, so any batch Chunggu above "0" uses the batch
                ' value. Jupsuno then prefers gi_etc3 and falls back to gi_jupsuno, and Sayu is
                ' filled only when the batch Chunggu is "1".
                If Trim(deR.dbChunggu) > "0" Then
                    dRec1K.Chunggu = deR.dbChunggu
                    sRecord = sRecord & HLeft(dRec1K.Chunggu, 1, False)

                    dRec1K.Jupsuno = If(Trim(rw("gi_etc3") & "") <> "", Trim(rw("gi_etc3") & ""), Trim(rw("gi_jupsuno") & ""))
                    sRecord = sRecord & HLeft(dRec1K.Jupsuno, 7, False)

                    dRec1K.Myungilyun = Format(Val(rw("gi_beforeilyun")), "00000")
                    sRecord = sRecord & HLeft(dRec1K.Myungilyun, 5, False)

                    dRec1K.Sayu = ""
                    If Trim(deR.dbChunggu) = "1" Then
                        dRec1K.Sayu = Trim(rw("gi_sayu") & "")
                    End If
                    sRecord = sRecord & HLeft(dRec1K.Sayu, 2, False)
                Else
                    dRec1K.Chunggu = Trim(rw("gi_chunggu") & "")
                    ' In this branch only a statement-level value of exactly "3" is kept; any
                    ' other value is written as blank.
                    If Trim(dRec1K.Chunggu) = "0" OrElse Trim(dRec1K.Chunggu) <> "3" Then
                        dRec1K.Chunggu = ""
                    End If
                    sRecord = sRecord & HLeft(dRec1K.Chunggu, 1, False)

                    dRec1K.Jupsuno = Trim(rw("gi_etc3") & "")
                    ' All-zero placeholders are blanked. For example, a gi_beforeilyun of 0
                    ' formats to "00000" and is then written as an empty field.
                    If Trim(dRec1K.Jupsuno) = "0000000" Then
                        dRec1K.Jupsuno = ""
                    End If
                    sRecord = sRecord & HLeft(dRec1K.Jupsuno, 7, False)

                    dRec1K.Myungilyun = Format(Val(rw("gi_beforeilyun")), "00000")
                    If Trim(dRec1K.Myungilyun) = "00000" Then
                        dRec1K.Myungilyun = ""
                    End If
                    sRecord = sRecord & HLeft(dRec1K.Myungilyun, 5, False)

                    dRec1K.Sayu = ""
                    sRecord = sRecord & HLeft(dRec1K.Sayu, 2, False)
                End If

                dRec1K.FirstIbymd = ""
                ' Only Weibgu "1" gets a first date. The date is taken from gi_etc4, or from
                ' gi_Ibymd when gi_etc4 is empty, and is written only if it differs from gi_chymd.
                ' The yyyymmdd strings compare correctly as text against the cutoff literal; dates
                ' before the cutoff are checked using gi_Ibymd alone.
                If Trim(deR.dbWeibgu) = "1" Then
                    Dim sIBymd As String
                    sIBymd = Trim(rw("gi_etc4") & "")
                    If Trim(sIBymd) = "" Then sIBymd = Trim(rw("gi_Ibymd") & "")
                    If Trim(sIBymd) >= "20080301" Then                      '2008년3월일이후만  계산가능.
                        If Trim(sIBymd) <> Trim(rw("gi_chymd") & "") Then dRec1K.FirstIbymd = Trim(sIBymd)
                    Else
                        If Trim(rw("gi_Ibymd") & "") <> Trim(rw("gi_chymd") & "") Then
                            dRec1K.FirstIbymd = Trim(rw("gi_Ibymd") & "")
                        End If
                    End If
                End If

                sRecord = sRecord & HLeft(dRec1K.FirstIbymd, 8, False)

                dRec1K.Piboname = rw("gi_piboname") & ""
                sRecord = sRecord & HLeft(dRec1K.Piboname, 20, False)

                dRec1K.Jungno = Trim(rw("gi_jungno") & "")
                sRecord = sRecord & HLeft(dRec1K.Jungno, 20, False)

                dRec1K.Suname = rw("gi_suname") & ""
                sRecord = sRecord & HLeft(dRec1K.Suname, 20, False)

                ' The gijumin value is decoded with the row's gi_enctype, and dashes are then
                ' removed to fit the 13-character field.
                dRec1K.Jumin = Replace(DecryptValue(Trim(rw("gijumin") & ""), Trim(rw("gi_enctype") & "")), "-", "")
                sRecord = sRecord & HLeft(dRec1K.Jumin, 13, False)

                dRec1K.Kigan = Format(Val(rw("gi_kigan")), "000")
                sRecord = sRecord & HLeft(dRec1K.Kigan, 3, False)

                dRec1K.Ilsu = Format(Val(rw("gi_ilsu")), "000")
                sRecord = sRecord & HLeft(dRec1K.Ilsu, 3, False)

                dRec1K.Nawonil = ""
                sRecord = sRecord & HLeft(dRec1K.Nawonil, 31, False)


                ' The mydatatable3 emptiness check guarantees at least one accepted diagnosis, so
                ' slot 1 always exists here. Its result code is the one the statement record
                ' carries.
                dRec1K.Result = SangBuf(1).Result
                sRecord = sRecord & HLeft(dRec1K.Result, 1, False)

                dRec1K.Chong = Format(Val(rw("gi_chong")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.Chong, 10, False)

                dRec1K.Bon = Format(Val(rw("gi_bon")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.Bon, 10, False)

                ' Sang is written directly because Format already gives exactly 10 digits. It
                ' stays all zeros unless the type is "04", in which case it comes from
                ' gi_daebulkum.
                dRec1K.Sang = "0000000000"
                If Trim(deR.dbSYuhyung) = "04" Then
                    dRec1K.Sang = Format(Val(rw("gi_daebulkum")), "0000000000")
                End If
                sRecord = sRecord & dRec1K.Sang

                dRec1K.Chung = Format(Val(rw("gi_chung")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.Chung, 10, False)

                dRec1K.Jiwon = Format(Val(rw("gi_jiwon")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.Jiwon, 10, False)

                dRec1K.Kikum = "0000000000"
                ' In VB, And binds tighter than Or, so this reads as (type "04", year-month at or
                ' after the cutoff, and Gongsang "F") or (type "05" with the rewritten Jongbl "6"
                ' or "8"). For example, a stored "7" rewritten to "8" under type "05" takes
                ' gi_jangkikum.
                If Trim(deR.dbSYuhyung) = "04" And Trim(deR.dbYm) >= "200904" And UCase(dRec1K.Gongsang) = "F" Or _
                   Trim(deR.dbSYuhyung) = "05" And (Trim(dRec1K.Jongbl) = "6" Or Trim(dRec1K.Jongbl) = "8") Then
                    dRec1K.Kikum = Format(Val(rw("gi_jangkikum")), "0000000000")
                End If
                sRecord = sRecord & HLeft(dRec1K.Kikum, 10, False)

                dRec1K.Daebul = "0000000000"
                ' Daebul is nonzero only for Weibgu "1" with type "05", and it reads the same
                ' gi_daebulkum column that Sang uses for type "04".
                If Trim(deR.dbWeibgu) = "1" And Trim(deR.dbSYuhyung) = "05" Then
                    dRec1K.Daebul = Format(Val(rw("gi_daebulkum")), "0000000000")
                End If
                sRecord = sRecord & HLeft(dRec1K.Daebul, 10, False)

                dRec1K.ChongKumak = Format(Val(rw("gi_chongkumak")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.ChongKumak, 10, False)

                dRec1K.BChung = Format(Val(rw("gi_bchung")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.BChung, 10, False)

                dRec1K.AChongKumak = Format(Val(rw("gi_achongkumak")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.AChongKumak, 10, False)

                dRec1K.bhBonKumak = Format(Val(rw("gi_bhbonkumak")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.bhBonKumak, 10, False)

                dRec1K.pChongKumak = Format(Val(rw("gi_pchongkumak")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.pChongKumak, 10, False)

                dRec1K.pBonKumak = Format(Val(rw("gi_pbonkumak")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.pBonKumak, 10, False)

                dRec1K.pChungKumak = Format(Val(rw("gi_pchungkumak")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.pChungKumak, 10, False)

                dRec1K.pBChungKumak = Format(Val(rw("gi_pbchungkumak")), "0000000000")
                sRecord = sRecord & HLeft(dRec1K.pBChungKumak, 10, False)

                sw1K.WriteLine(sRecord)
                ' One K020.2 line is written per accepted diagnosis, in the order they were
                ' accepted, so the main diagnosis (when present) comes first.
                For ix = 1 To UBound(SangBuf)
                    sRecord = ""
                    dRec2K.ChungguNO = deR.dbYm & Format(Val(sChasu), "0000")
                    sRecord = sRecord & HLeft(dRec2K.ChungguNO, 10, False)

                    dRec2K.Ilyun = Format(Val(rw("gi_ilyun")), "00000")
                    sRecord = sRecord & HLeft(dRec2K.Ilyun, 5, False)


                    dRec2K.skGubun = SangBuf(ix).skGubun

                    sRecord = sRecord & HLeft(dRec2K.skGubun, 1, False)

                    dRec2K.skCode = HLeft(SangBuf(ix).skCode, 6, False)
                    sRecord = sRecord & HLeft(dRec2K.skCode, 6, False)

                    dRec2K.Kwamok = HLeft(SangBuf(ix).Kwamok, 2, False)
                    sRecord = sRecord & HLeft(dRec2K.Kwamok, 2, False)

                    dRec2K.Ymd = HLeft(SangBuf(ix).Skymd, 8, False)
                    sRecord = sRecord & HLeft(dRec2K.Ymd, 8, False)

                    dRec2K.docType = Trim(SangBuf(ix).docType)
                    sRecord = sRecord & HLeft(dRec2K.docType, 1, False)

                    dRec2K.docMeonheo = Trim(SangBuf(ix).docMeonheo)
                    sRecord = sRecord & HLeft(dRec2K.docMeonheo, 10, False)
                    sw2K.WriteLine(sRecord)
                Next

                sRecord = ""

                ' Treatment rows with gn_yakgu '0' are excluded.
                sMsql = " SELECT * FROM gn" & deR.dbGFile & " "
                sMsql = sMsql & " WHERE gn_week = '" & rw("gi_week") & "" & "' "
                sMsql = sMsql & " AND gn_saup = '" & rw("gi_saup") & "" & "' "
                sMsql = sMsql & " AND gn_weibgu = '" & rw("gi_weibgu") & "" & "'  "
                sMsql = sMsql & " AND gn_chart = '" & rw("gi_chart") & "" & "' "
                sMsql = sMsql & " AND gn_yuhyung = '" & rw("gi_yuhyung") & "" & "' "
                sMsql = sMsql & " AND gn_ackgubun = '" & rw("gi_ackgubun") & "" & "' "
                sMsql = sMsql & " AND gn_inymd = '" & rw("gi_inymd") & "" & "' "
                sMsql = sMsql & " AND gn_gidup = " & rw("gi_dup") & " "
                sMsql = sMsql & " AND gn_yakgu <> '0' "
                ' The code ceiling is compared as text. Gongsang "4" or "7" or Jongbl "9" allows
                ' codes up to and including '18'; every other statement stops at '16'.
                If Trim(dRec1K.Gongsang) = "4" Or Trim(dRec1K.Gongsang) = "7" Or Trim(dRec1K.Jongbl) = "9" Then
                    sMsql = sMsql & " AND gn_hcode < '19' "
                Else
                    sMsql = sMsql & " AND gn_hcode <= '16' "
                End If

                sMsql = sMsql & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

                mydatatable3 = My_SELECT(myCon, sMsql, deR.dbGDbName)

                If mydatatable3.Rows.Count > 0 Then
                    iktDup = 0
                    For Each rw3 As DataRow In mydatatable3.Rows
                        Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then Exit Sub  '-- 무조건 구문 종료 전 종료 체크 들어가서 확인
                        sRecord = ""

                        dRec3K.ChungguNO = Trim(deR.dbYm) & Format(Val(sChasu), "0000")
                        sRecord = sRecord & HLeft(dRec3K.ChungguNO, 10, False)

                        dRec3K.Ilyun = Format(Val(rw("gi_ilyun")), "00000")
                        sRecord = sRecord & HLeft(dRec3K.Ilyun, 5, False)

                        dRec3K.hCode = Trim(rw3("gn_ehcode") & "")
                        sRecord = sRecord & HLeft(dRec3K.hCode, 2, False)

                        ' gn_emcode is forced to two digits, so "5" is written as "05".
                        dRec3K.mCode = Format(Val(Trim(rw3("gn_emcode") & "")), "00")
                        sRecord = sRecord & HLeft(dRec3K.mCode, 2, False)

                        dRec3K.LineNO = Format(Val(rw3("gn_dup")), "0000")
                        sRecord = sRecord & HLeft(dRec3K.LineNO, 4, False)

                        dRec3K.Yakgu = hYakguSeek(Trim(Val(rw3("gn_yakgu")) & ""))
                        sRecord = sRecord & HLeft(dRec3K.Yakgu, 1, False)

                        dRec3K.Code = Trim(rw3("gn_ycode") & "")
                        sRecord = sRecord & HLeft(dRec3K.Code, 9, False)

                        ' The unit price has two implied decimals; for example, 1520.5 gives
                        ' "0000001520.50" and then "000000152050" (12 chars).
                        dRec3K.Danga = Replace(Format(Val(rw3("gn_danga")), "0000000000.00"), ".", "")
                        sRecord = sRecord & HLeft(dRec3K.Danga, 12, False)

                        Dim dIlto As Double
                        Dim iHaesu As Integer
                        Dim dToyak As Double

                        dIlto = rw3("gn_ilto")
                        iHaesu = rw3("gn_haesu")
                        dToyak = rw3("gn_toyak")
                        ' The defaults are 1 in the same implied-decimal widths used below:
                        ' Format(1, "00000.00") without its dot is "0000100", and Format(1,
                        ' "00000.0000") without its dot is "000010000".
                        dRec3K.Ilto = "0000100"
                        dRec3K.hToyak = "000010000"

                        ' For Yakgu C, D or E, hToyak comes from gn_toyak and the Ilto field holds
                        ' gn_haesu; for example, 3 gives "00003.00" and then "0000300". Other
                        ' kinds take Ilto from gn_ilto and keep the default hToyak.
                        If Trim(dRec3K.Yakgu) = "C" Or Trim(dRec3K.Yakgu) = "D" Or Trim(dRec3K.Yakgu) = "E" Then
                            dRec3K.hToyak = Replace(Format(dToyak, "00000.0000"), ".", "")
                            dRec3K.Ilto = Replace(Format(iHaesu, "00000.00"), ".", "")
                        Else
                            dRec3K.Ilto = Replace(Format(dIlto, "00000.00"), ".", "")
                        End If

                        ' The total count is padded to three digits, so 7 becomes "007".
                        dRec3K.Chongto = Replace(Format(Val(rw3("gn_chongto")), "000"), ".", "")
                        ' hToyak is appended before Ilto even though Ilto was set first; the
                        ' output column order is set by these appends, not by the order of the
                        ' assignments.
                        sRecord = sRecord & HLeft(dRec3K.hToyak, 9, False)
                        sRecord = sRecord & HLeft(dRec3K.Ilto, 7, False)
                        sRecord = sRecord & HLeft(dRec3K.Chongto, 3, False)
                        ' Negative amounts cannot use zero padding with a sign, so they are
                        ' right-aligned in 10 characters with leading spaces: -1500 becomes "
                        ' -1500". Positive amounts are zero-padded: 1500 becomes "0000001500".
                        If rw3("gn_kumak") < 0 Then
                            dRec3K.Kumak = RSet(Format(Val(rw3("gn_kumak")), "#########0"), 10)
                        Else
                            dRec3K.Kumak = Format(Val(rw3("gn_kumak")), "0000000000")
                        End If

                        sRecord = sRecord & HLeft(dRec3K.Kumak, 10, False)

                        dRec3K.seCode = Trim(rw3("gn_etc3") & "")
                        sRecord = sRecord & HLeft(dRec3K.seCode, 10, False)

                        dRec3K.Ymd = Trim(rw3("gn_ymd") & "")
                        sRecord = sRecord & HLeft(dRec3K.Ymd, 8, False)

                        dRec3K.docType = Trim(rw3("gn_etc4") & "")
                        sRecord = sRecord & HLeft(dRec3K.docType, 1, False)

                        ' This field is written 100 characters wide.
                        dRec3K.docMeonheo = Trim(rw3("gn_etc5") & "")
                        sRecord = sRecord & HLeft(dRec3K.docMeonheo, 100, False) '건강보험용 한약처방명
                        sw3K.WriteLine(sRecord)
                    Next
                End If
                mydatatable3 = Nothing


                sRecord = ""

                ' Special-note rows use the same statement key as the gs and gn tables and come
                ' out ordered by type, code and line.
                sMsql = " SELECT * FROM gc" & deR.dbGFile & " "
                sMsql = sMsql & " WHERE gc_week = '" & rw("gi_week") & "' "
                sMsql = sMsql & " AND gc_saup = '" & rw("gi_saup") & "' "
                sMsql = sMsql & " AND gc_weibgu = '" & rw("gi_weibgu") & "' "
                sMsql = sMsql & " AND gc_chart = '" & rw("gi_chart") & "' "
                sMsql = sMsql & " AND gc_yuhyung = '" & rw("gi_yuhyung") & "' "
                sMsql = sMsql & " AND gc_ackgubun = '" & rw("gi_ackgubun") & "' "
                sMsql = sMsql & " AND gc_inymd = '" & rw("gi_inymd") & "' "
                sMsql = sMsql & " AND gc_gidup = " & rw("gi_dup") & " "

                sMsql = sMsql & " ORDER BY gc_spgubun ASC, gc_spcode ASC, gc_dup ASC "

                mydatatable3 = My_SELECT(myCon, sMsql, deR.dbGDbName)

                If mydatatable3.Rows.Count > 0 Then
                    For Each rw4 As DataRow In mydatatable3.Rows
                        Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then Exit Sub  '-- 무조건 구문 종료 전 종료 체크 들어가서 확인
                        sRecord = ""
                        dRec4K.ChungguNO = deR.dbYm & Format(Val(sChasu), "0000")
                        sRecord = sRecord & HLeft(dRec4K.ChungguNO, 10, False)

                        dRec4K.Ilyun = Format(Val(rw("gi_ilyun")), "00000")
                        sRecord = sRecord & HLeft(dRec4K.Ilyun, 5, False)

                        dRec4K.spGubun = Trim(rw4("gc_spgubun") & "")
                        sRecord = sRecord & HLeft(dRec4K.spGubun, 1, False)

                        ' A Gyobu value is written only for types "3" and "4", and the related gn
                        ' line number only for types "2", "3" and "4"; other types carry a blank
                        ' Gyobu and "0000".
                        If Trim(dRec4K.spGubun) = "3" Or Trim(dRec4K.spGubun) = "4" Then
                            dRec4K.Gyobu = Trim(rw4("gc_etc1") & "")
                        Else
                            dRec4K.Gyobu = ""
                        End If

                        sRecord = sRecord & HLeft(dRec4K.Gyobu, 13, False)
                        dRec4K.LineNO = If(Trim(dRec4K.spGubun) = "2" Or Trim(dRec4K.spGubun) = "3" Or Trim(dRec4K.spGubun) = "4", Format(Val(rw4("gc_gndup")), "0000"), "0000")
                        sRecord = sRecord & HLeft(dRec4K.LineNO, 4, False)
                        dRec4K.spCode = Trim(rw4("gc_spcode") & "")
                        sRecord = sRecord & HLeft(dRec4K.spCode, 5, False)

                        ' CRLF pairs are turned into spaces, so a multi-line note with Windows
                        ' line breaks stays on its single output line.
                        dRec4K.Chamgo = Replace(Trim(rw4("gc_chamgo") & ""), vbCrLf, " ")

                        sRecord = sRecord & HLeft(dRec4K.Chamgo, 700, False)

                        sw4K.WriteLine(sRecord)
                    Next
                End If
                mydatatable3 = Nothing

                sRecord = ""
                ' Rows from the ge table use the same statement key and are ordered by date, gyobu
                ' number and line.
                sMsql = " SELECT * FROM ge" & deR.dbGFile & " "
                sMsql = sMsql & vbCrLf & " WHERE ge_week = '" & rw("gi_week") & "" & "' "
                sMsql = sMsql & vbCrLf & " AND ge_saup = '" & rw("gi_saup") & "' "
                sMsql = sMsql & vbCrLf & " AND ge_weibgu = '" & rw("gi_weibgu") & "' "
                sMsql = sMsql & vbCrLf & " AND ge_chart = '" & rw("gi_chart") & "' "
                sMsql = sMsql & vbCrLf & " AND ge_yuhyung = '" & rw("gi_yuhyung") & "' "
                sMsql = sMsql & vbCrLf & " AND ge_ackgubun = '" & rw("gi_ackgubun") & "' "
                sMsql = sMsql & vbCrLf & " AND ge_inymd = '" & rw("gi_inymd") & "' "
                sMsql = sMsql & vbCrLf & " AND ge_gidup = " & rw("gi_dup") & " "

                sMsql = sMsql & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "
                mydatatable3 = My_SELECT(myCon, sMsql, deR.dbGDbName)

                If mydatatable3.Rows.Count > 0 Then
                    For Each rw4 As DataRow In mydatatable3.Rows
                        Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then Exit Sub  '-- 무조건 구문 종료 전 종료 체크 들어가서 확인
                        sRecord = ""
                        dRec5K.ChungguNO = Trim(deR.dbYm) & Format(Val(sChasu), "0000")
                        sRecord = sRecord & HLeft(dRec5K.ChungguNO, 10, False)

                        dRec5K.Ilyun = Format(Val(rw("gi_ilyun")), "00000")
                        sRecord = sRecord & HLeft(dRec5K.Ilyun, 5, False)

                        ' An eight-character ge_ymd plus the five-digit gyobu number fills the
                        ' 13-character field exactly; for example, gyobu 12 adds "00012".
                        dRec5K.Gyobu = Trim(rw4("ge_ymd") & "") & Format(Val(rw4("ge_gyobu") & ""), "00000")
                        sRecord = sRecord & HLeft(dRec5K.Gyobu, 13, False)

                        dRec5K.Ilsu = Format(Val(rw4("ge_ilsu")), "000")
                        sRecord = sRecord & HLeft(dRec5K.Ilsu, 3, False)

                        dRec5K.LineNO = Format(Val(rw4("ge_dup")), "0000")
                        sRecord = sRecord & HLeft(dRec5K.LineNO, 4, False)

                        dRec5K.Yakgu = hYakguSeek(Trim(rw4("ge_yakgu") & ""))
                        sRecord = sRecord & HLeft(dRec5K.Yakgu, 1, False)

                        dRec5K.Code = Trim(rw4("ge_ycode") & "")
                        sRecord = sRecord & HLeft(dRec5K.Code, 9, False)

                        ' The ge_ilto value is written with four implied decimals; for example, 1
                        ' becomes "000010000".
                        dRec5K.hToyak = Replace(Format(Val(rw4("ge_ilto")), "00000.0000"), ".", "")
                        sRecord = sRecord & HLeft(dRec5K.hToyak, 9, False)

                        dRec5K.Haesu = Format(Val(rw4("ge_haesu")), "00")    '일투약이면 1 초기확인 가능.
                        sRecord = sRecord & HLeft(dRec5K.Haesu, 2, False)

                        dRec5K.Chongto = Format(Val(rw4("ge_chongto")), "000")
                        sRecord = sRecord & HLeft(dRec5K.Chongto, 3, False)

                        dRec5K.bonGubun = Trim(rw4("ge_etc2") & "")
                        ' Only "U", in either letter case, is kept as "U"; every other value is
                        ' written blank.
                        dRec5K.bonGubun = If(UCase(dRec5K.bonGubun) = "U", "U", "")
                        sRecord = sRecord & HLeft(dRec5K.bonGubun, 1, False)

                        dRec5K.seCode = Trim(rw4("ge_etc3") & "")
                        sRecord = sRecord & HLeft(dRec5K.seCode, 10, False)

                        sw5K.WriteLine(sRecord)
                    Next
                End If
                mydatatable3 = Nothing
            Next
            mydatatable1 = Nothing

            Finally
                ' These closes run after the loop ends normally and also when it is left through
                ' Exit Sub or an exception. They flush whatever statements were completed.
                sw1K.Close()
                sw2K.Close()
                sw3K.Close()
                sw4K.Close()
                sw5K.Close()
            End Try
            ' Reached only when every statement has been written without cancellation, so this is
            ' the single place the caller is told the files are complete.
            ediEnding = True
            Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If
    End Sub

End Class
