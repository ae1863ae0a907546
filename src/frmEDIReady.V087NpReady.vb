' Builds one claim's fixed-width EDI send files: a single summary line in H010 from totals summed
' over the gt table, then detail lines spread over five files H040.1 to H040.5. The method first
' passes the IlyunAdd, ChungNoSave and GunsuCheck gates and calls ENCFileMaking for medlog.enc.
' Only after that does it open any writers. Each gi row becomes one H040.1 line, and its gs, gn,
' ge and gc rows, found by the same eight key columns, become lines in H040.2 through H040.5.
' Every line starts with the claim number built from deR.dbYm and the ChungNoSave result, and
' detail lines also repeat the gi_ilyun record number. ediEnding is True only when all rows were
' written; any early exit, including cancellation through _frmChungGu.subFormEnd, leaves it False.
Imports cspModCommon

Partial Public Class frmEDIReady
    Inherits Form

    ''' <summary>
    ''' SAMVersion is trimmed into both version fields of the H010 line, Yoyangkiho is copied into
    ''' H010 and every H040.1 line, and ediEnding is an output flag the caller reads after return.
    ''' The tables read are gt, gi, gs, gn, ge and gc, each suffixed with deR.dbGFile.
    ''' </summary>
    Private Sub V087NpReady(SAMVersion As String, Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)

        Dim Sql As String
        Dim sSql As String

        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Dim H010 As H010V087 = Nothing
        Dim H0401 As H0401V085 = Nothing
        Dim H0402 As H0402V086 = Nothing
        Dim H0403 As H0403V086 = Nothing
        Dim H0404 As H0404V082 = Nothing
        Dim H0405 As H0405V068 = Nothing
        ' Sang is rebuilt for each gi row. Slot 0 is never filled, so the kept diagnoses always
        ' sit at indexes 1 through UBound(Sang).
        Dim Sang() As SangV086 = Nothing

        Dim DrCheck As DataTable
        Dim DrS As DataTable
        Dim saveData As Object
        Dim i As Long
        Dim intS As Long
        Dim chungnoSave As String
        Dim mKey As String

        Dim J040File As String
        Dim J041File As String
        Dim J042File As String
        Dim J045File As String
        Dim J046File As String

        Dim SWR1 As System.IO.StreamWriter
        Dim SWR2 As System.IO.StreamWriter
        Dim SWR3 As System.IO.StreamWriter
        Dim SWR4 As System.IO.StreamWriter
        Dim SWR5 As System.IO.StreamWriter

        Dim yYrow() As DataRow

        ' Only handed to ChungNoSave; nothing later in this method reads it.
        Dim chasuData As cspCalculateStructure.clsCalculateStructure.chasuRecord

        Dim ncnt As Long
        Dim totalcnt As Long '누적 카운드 변수

        ' Cleared first so that every Exit Sub below returns False, whether it comes from a failed
        ' check, an empty query or a cancel.
        ediEnding = False

        ' IlyunAdd must succeed before this method writes anything; when it returns False the
        ' method stops at once.
        If Not IlyunAdd("05", "") Then Exit Sub

        ErrLog2("ChungNoSave", False)
        ' The returned serial is reused as text for every record. Val of it is zero-padded to four
        ' digits and appended to deR.dbYm, so a serial of "7" with a six-character dbYm gives a
        ' ten-character number ending in 0007.
        chungnoSave = Me.ChungNoSave("05", "", chasuData)
        ErrLog2("ChungNoSave==" & chungnoSave, False)

        ' The label text depends only on whether deR.dbGubun is T, compared case-insensitively
        ' through UCase.
        If UCase(deR.dbGubun) = "T" Then
            lblinfo.Text = "의료급여 혈액투석 정액 EDI 준비작업"
        Else
            lblinfo.Text = "의료급여 정신과 정액 EDI 준비작업"
        End If

        Dim gunsuData As String
        ' GunsuCheck returns a status string in which a leading N means the run must stop. The
        ' text from the third character on is shown, so a result like "N:reason" displays
        ' "reason".
        gunsuData = GunsuCheck("05", "")
        If Microsoft.VisualBasic.Left(gunsuData, 1) = "N" Then
            Msg(Mid(gunsuData, 3))
            Exit Sub
        End If

        cBar.IsRunning = True
        cBar.Visible = True

        ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '// MedLog.enc 파일 만들기
        ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////
        ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)
        ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

        ''# H010 파일
        J040File = EDISendDir & "H010"

        ' H010 is created fresh, since append is False, in the Korean code page ks_c_5601-1987;
        ' the five detail writers use the same encoding.
        SWR1 = New System.IO.StreamWriter(J040File, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ' Each total adds five column groups (noon, yul, aek, old, san) over all gt rows of the
        ' selected week, saup and weibgu. With no GROUP BY the query returns exactly one row even
        ' when nothing matches.
        Sql = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ) AS gttoyak, "
        Sql += vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "
        Sql += vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ) AS gtcnt, "
        Sql += vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ) AS gtchong, "
        Sql += vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ) AS gtbon, "
        Sql += vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ) AS gtchung, "
        Sql += vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ) AS gtkikum, "
        Sql += vbCrLf & " SUM(gt_sang) AS gtsang, "
        Sql += vbCrLf & " SUM(gt_chachung) AS gtchachung, "
        Sql += vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
        Sql += vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak, "
        Sql += vbCrLf & " SUM(gt_pchongkumak) AS gtpchongkumak, SUM(gt_pbonkumak) AS gtpbonkumak, SUM(gt_pchungkumak) AS gtpchungkumak, SUM(gt_pbchungkumak) AS gtpbchungkumak "
        ' The table name is gt followed by deR.dbGFile; the same suffix selects the gi, gs, gn, ge
        ' and gc tables further down.
        Sql += vbCrLf & " FROM gt" & deR.dbGFile & "  "
        Sql += vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        Sql += vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        Sql += vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "

        DrCheck = My_SELECT(myCon, Sql, deR.dbGDbName)
        ' SQL aggregates over zero rows still return one row whose sums are NULL, so a NULL gtcnt
        ' is the real no-data signal. SWR1 is closed here because H010 was already opened above.
        If DrCheck.Rows.Count = 0 OrElse IsDBNull(DrCheck.Rows(0)("gtcnt")) Then
            Msg("조건에 맞는 검색자료가 없습니다.!!")
            SWR1.Close()
            DrCheck = Nothing
            Exit Sub
        End If
        ' '# 레코드 계산후 변수에 담기 => 변수에 담은후에 EDI Send 파일에 쓰기
        yYrow = DrCheck.Select()

        saveData = ""

        ' The summary line is built by appending each field through HLeft with its width as the
        ' second argument, in layout order. Reordering these statements or changing a width moves
        ' every later field of the line.
        H010.Version = Trim(SAMVersion)       '/* 보험자 SAM 버젼                      */
        saveData = saveData & HLeft(H010.Version, 3)
        H010.MVersion = Trim(SAMVersion)      '/* 심결원 SAM 버젼                     */
        saveData = saveData & HLeft(H010.MVersion, 3)
        ' This claim number must be identical in H010 and in every H040 line; each detail writer
        ' rebuilds it from the same two values.
        H010.ChungguNO = Trim(deR.dbYm) & Format(Val(chungnoSave), "0000")          '/* 청구일련번호                           */
        saveData = saveData & HLeft(H010.ChungguNO, 10)
        H010.Seosikno = "H011"              '/* 서식번호                               */
        saveData = saveData & HLeft(H010.Seosikno, 4)
        H010.Yoyangkiho = Yoyangkiho '       '/* 요양기관기호                             */
        saveData = saveData & HLeft(H010.Yoyangkiho, 8)
        H010.SusinSite = "1"          '/* 심사사업장                            */
        saveData = saveData & HLeft(H010.SusinSite, 1)
        ' WKSREC is indexed by deR.dbSaup converted with CInt. dbSaup must be an integer string
        ' inside WKSREC's bounds, or this line and every later WKSREC lookup throw.
        H010.BohumGubun = WKSREC(CInt(deR.dbSaup)).Boho                     ''//'1:공단'2:보호청
        saveData = saveData & HLeft(H010.BohumGubun, 1)
        H010.Chunggu = deR.dbChunggu
        ' A stored Chunggu of "0" is written as an empty field rather than as the digit.
        If Trim(H010.Chunggu) = "0" Then H010.Chunggu = ""
        saveData = saveData & HLeft(H010.Chunggu, 1)
        H010.WeekDanwi = deR.dbWeek         '/* 주차요양단위 (0(주)1,2,3,4,5)          */
        saveData = saveData & HLeft(H010.WeekDanwi, 1)
        H010.JinryoGu = "5"           ' /* 정액진료             */
        saveData = saveData & HLeft(H010.JinryoGu, 1)
        H010.Jinryobunya = ""
        ' Jinryobunya is "1" only when WSREC.HanLocalYn is True and empty otherwise.
        If WSREC.HanLocalYn = True Then
            H010.Jinryobunya = "1"
        End If
        saveData = saveData & HLeft(H010.Jinryobunya, 1)

        ' HyungTae follows dbWeibgu and the upper-cased dbGubun. Weibgu 1 gives 5 for gubun P and
        ' 3 otherwise; weibgu 2 gives H for gubun T and 4 otherwise. For any other weibgu the
        ' field is not assigned and keeps the structure's default.
        If Trim(deR.dbWeibgu) = "1" Then
            If Trim(deR.dbGubun.ToUpper) = "P" Then
                H010.HyungTae = "5"
            Else
                H010.HyungTae = "3"
            End If
        ElseIf Trim(deR.dbWeibgu) = "2" Then
            If Trim(deR.dbGubun.ToUpper) = "T" Then
                H010.HyungTae = "H"
            Else
                H010.HyungTae = "4"
            End If
        End If
        saveData = saveData & HLeft(H010.HyungTae, 1)

        H010.Jinym = deR.dbYm  '          '/* 진료년월                               */
        saveData = saveData & HLeft(H010.Jinym, 6)
        ' The record count has six digits and every money total twelve. Val turns the summed
        ' column into a number and Format zero-pads it, so a gtChong of 15230 becomes
        ' 000000015230.
        H010.Gensu = Format(Val(yYrow(0)("gtcnt")), "000000")                   '/* 총레코드수                             */
        saveData = saveData & HLeft(H010.Gensu, 6)
        H010.Chong = Format(Val(yYrow(0)("gtChong")), "000000000000")                   ' '/* 총진료비총액                           */
        saveData = saveData & HLeft(H010.Chong, 12)
        H010.Bon = Format(Val(yYrow(0)("gtBon")), "000000000000")                   ' '/* 총환자부담금액                        */
        saveData = saveData & HLeft(H010.Bon, 12)
        H010.Sang = Format(Val(yYrow(0)("gtsang")), "000000000000")                   ' '/* 총상한초과금                           */
        saveData = saveData & HLeft(H010.Sang, 12)
        H010.Chung = Format(Val(yYrow(0)("gtChung")), "000000000000")
        saveData = saveData & HLeft(H010.Chung, 12)
        H010.Jiwon = Format(Val(yYrow(0)("GtJiwon")), "000000000000")
        saveData = saveData & HLeft(H010.Jiwon, 12)
        H010.Kikum = Format(Val(yYrow(0)("gtkikum")), "000000000000")
        saveData = saveData & HLeft(H010.Kikum, 12)

        H010.chongKumak = Format(Val(yYrow(0)("gtchongkumak")), "000000000000")
        saveData = saveData & HLeft(H010.chongKumak, 12)
        H010.BChung = Format(Val(yYrow(0)("gtbchung")), "000000000000")
        saveData = saveData & HLeft(H010.BChung, 12)
        H010.aChongKumak = Format(Val(yYrow(0)("gtachongkumak")), "000000000000")
        saveData = saveData & HLeft(H010.aChongKumak, 12)
        H010.bhBonKumak = Format(Val(yYrow(0)("gtbhbonkumak")), "000000000000")  '/* 보훈환자금액                     */
        saveData = saveData & HLeft(H010.bhBonKumak, 12)

        H010.pChongKumak = Format(Val(yYrow(0)("gtpchongkumak")), "000000000000")
        saveData = saveData & HLeft(H010.pChongKumak, 12)
        H010.pBonKumak = Format(Val(yYrow(0)("gtpbonkumak")), "000000000000")
        saveData = saveData & HLeft(H010.pBonKumak, 12)
        H010.pChungKumak = Format(Val(yYrow(0)("gtpchungkumak")), "000000000000")
        saveData = saveData & HLeft(H010.pChungKumak, 12)
        H010.pBChungKumak = Format(Val(yYrow(0)("gtpbchungkumak")), "000000000000")
        saveData = saveData & HLeft(H010.pBChungKumak, 12)

        ' These four fields are always written as zero strings of their field width, whatever the
        ' data holds.
        H010.Sililsu = "000000" ' '/* 회복기 전문재활실행회복기치료실시일수               */
        saveData = saveData & HLeft(H010.Sililsu, 6)
        H010.Doctorcnt = "0000" ' '/* 의료인력별개수                        */
        saveData = saveData & HLeft(H010.Doctorcnt, 4)
        H010.Chajisu = "00000000" ' '/* 회복기병원입원(차지)일수                 */
        saveData = saveData & HLeft(H010.Chajisu, 8)
        H010.Chachung = "000000000000" '  '/* 회복기병원입원(차지)진료비            */
        saveData = saveData & HLeft(H010.Chachung, 12)
        H010.Chungymd = deR.dbCymd '               '/* 청구일자                               */
        saveData = saveData & HLeft(H010.Chungymd, 8)
        H010.Chungname = WKSREC(CInt(deR.dbSaup)).Daepyo '  '/* 청구인성명                            */
        saveData = saveData & HLeft(H010.Chungname, 20)

        H010.Damdang = WKSREC(CInt(deR.dbSaup)).ChungName '    '/* 청구담당자성명                     */
        saveData = saveData & HLeft(H010.Damdang, 20)

        ' Dashes are removed, only the first six characters are kept and seven zeros are appended,
        ' giving 13 characters; 123456-1234567 becomes 1234560000000.
        H010.Damdangjumin = Microsoft.VisualBasic.Left(Replace(WKSREC(CInt(deR.dbSaup)).ChungJuminNo, "-", ""), 6) & "0000000"  '/* 청구담당자주민등록번호             */
        saveData = saveData & HLeft(H010.Damdangjumin, 13)

        ' For gubun T the number comes from kSetup29 when kSetup10 is M and from kSetup30
        ' otherwise; every other gubun uses kSetup14.
        If deR.dbGubun.ToUpper = "T" Then
            If Trim(WKSREC(CInt(deR.dbSaup)).kSetup10) = "M" Then       '//M:메신저 D:주치의
                H010.SeunginNo = WKSREC(CInt(deR.dbSaup)).kSetup29
            Else
                H010.SeunginNo = WKSREC(CInt(deR.dbSaup)).kSetup30
            End If
        Else
            H010.SeunginNo = WKSREC(CInt(deR.dbSaup)).kSetup14
        End If

        saveData = saveData & HLeft(H010.SeunginNo, 35)
        H010.Daehang = Trim(WKSREC(CInt(deR.dbSaup)).kSetup1) '  '/* 대행기관번호                               */
        saveData = saveData & HLeft(H010.Daehang, 5)
        '# 비고
        If deR.dbChamgo Is Nothing Then
            H010.Chamgo = ""
            saveData = saveData & HLeft("" & Chr(0), 1750) '      '/* 비고                               */
        Else
            H010.Chamgo = deR.dbChamgo
            saveData = saveData & HLeft(H010.Chamgo, 1750) '      '/* 비고                               */
        End If
        ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        DrCheck = Nothing

        ' The whole summary is one line. The writer is closed here so H010 is complete before any
        ' detail query runs.
        SWR1.WriteLine(saveData)
        SWR1.Close()
        saveData = ""

        ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        '' '/* 명세내역 처리 */
        Sql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
        ' The SELECT above adds a Decryptsql expression aliased gijumin beside the raw columns.
        ' The H040.1 code reads that alias and passes it with gi_enctype to DecryptValue.
        Sql += vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        Sql += vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        Sql += vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "

        ' This is a string comparison. A week whose trimmed text sorts at or after "0", as any
        ' digit does, orders by chart first; an empty week orders by gi_jy first. The chosen order
        ' fixes the sequence of H040.1 lines and of all their detail lines.
        If Trim(deR.dbWeek) >= "0" Then    '//정기재활
            Sql += vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd, gi_ackgubun ASC, gi_dup ASC "
        Else
            Sql += vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If

        DrCheck = My_SELECT(myCon, Sql, deR.dbGDbName)
        ' If no gi rows match, the method stops before the five detail files are created, so only
        ' H010 has been written by this run.
        If DrCheck.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!")
            DrCheck = Nothing
            Exit Sub
        End If

        ' J040File is reused from the H010 step. The five writers hold the gi lines, the gs
        ' diagnosis lines, the gn lines, the ge lines and the gc lines, in that order.
        J040File = EDISendDir & "H040.1"
        J041File = EDISendDir & "H040.2"
        J042File = EDISendDir & "H040.3"
        J045File = EDISendDir & "H040.4"
        J046File = EDISendDir & "H040.5"

        SWR1 = New System.IO.StreamWriter(J040File, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        SWR2 = New System.IO.StreamWriter(J041File, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        SWR3 = New System.IO.StreamWriter(J042File, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        SWR4 = New System.IO.StreamWriter(J045File, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        SWR5 = New System.IO.StreamWriter(J046File, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ' totalcnt is nonzero here because an empty result has already returned, so the percentage
        ' division at the end of each pass cannot divide by zero.
        totalcnt = DrCheck.Rows.Count
        ncnt = 0

        ' Every Exit Sub inside this Try still runs the Finally block, including a cancel or
        ' missing diagnoses; ediEnding then stays False.
        Try
        For Each rowM As DataRow In DrCheck.Rows

            ' DoEvents lets the form repaint and take a cancel. Once _frmChungGu.subFormEnd is
            ' True the method leaves mid-run, and the H040 files hold only the rows written so
            ' far.
            Application.DoEvents()
            If _frmChungGu.subFormEnd = True Then Exit Sub

            ncnt = ncnt + 1

            saveData = ""
            ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            ''//상병코드 가져오기
            sSql = " SELECT * FROM gs" & deR.dbGFile & " "
            ' Diagnoses belong to this gi row through eight key columns: week, saup, weibgu,
            ' chart, yuhyung, ackgubun, inymd, and gi_dup matched to gs_gidup. The gn, ge and gc
            ' queries use the same key. gs_gidup is compared unquoted, so gi_dup goes in as a
            ' number.
            sSql += vbCrLf & " WHERE gs_week = '" & Trim(rowM("gi_week") & "") & "' "
            sSql += vbCrLf & " AND gs_saup = '" & Trim(rowM("gi_saup") & "") & "' "
            sSql += vbCrLf & " AND gs_weibgu = '" & Trim(rowM("gi_weibgu") & "") & "' "
            sSql += vbCrLf & " AND gs_chart = '" & Trim(rowM("gi_chart") & "") & "' "
            sSql += vbCrLf & " AND gs_yuhyung = '" & Trim(rowM("gi_yuhyung") & "") & "' "
            sSql += vbCrLf & " AND gs_ackgubun = '" & Trim(rowM("gi_ackgubun") & "") & "' "
            sSql += vbCrLf & " AND gs_inymd = '" & Trim(rowM("gi_inymd") & "") & "' "
            sSql += vbCrLf & " AND gs_gidup = " & rowM("gi_dup") & " "
            ' Ordering by gs_skgubun and then gs_dup decides which row gets rank 1 and which rows
            ' fall past the limits below.
            sSql += vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "

            DrS = My_SELECT(myCon, sSql, deR.dbGDbName)
            ' Every gi row must have at least one gs row; otherwise the whole run stops with the
            ' H040 files only partly written.
            If DrS.Rows.Count = 0 Then
                Msg("상병자료가 없습니다. 다시 검색 하세요..!!")
                DrS = Nothing
                Exit Sub
            End If

            ' Sang shrinks back to the single unused slot 0 for each gi row, so no diagnosis from
            ' the previous row carries over. ktam and kmek count rank 2 and rank 3 rows for this
            ' gi row only.
            Erase Sang
            ReDim Preserve Sang(0)
            intS = 0
            Dim ktam As Long = 0
            Dim kmek As Long = 0

            For Each row As DataRow In DrS.Rows
                Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then Exit Sub

                Dim ysflag As Boolean = False  '// 중복 체크변수
                ' Any gs_skgubun other than 3 is rewritten: it becomes 1 while nothing has been
                ' kept yet and 2 afterwards. Rows with skgubun 1, 2, 2, 3 get ranks 1, 2, 2, 3.
                ' When a 3 row is kept first, intS is already 1, so no later row gets rank 1.
                mKey = Trim(row("gs_skgubun") & "")

                If Trim(mKey) <> "3" Then
                    If intS = 0 Then
                        mKey = "1"
                    Else
                        mKey = "2"
                    End If
                End If

                Select Case Trim(mKey)
                    Case "1"
                        ysflag = True
                    Case "2"
                        ysflag = True
                        ktam = ktam + 1
                    Case "3"
                        ysflag = True
                        kmek = kmek + 1
                    Case Else
                        '//상병이 없는 경우 종료
                        Msg(Trim(rowM("gi_suname") & "") & "(" & Trim(rowM("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!")
                        DrCheck = Nothing
                        DrS = Nothing
                        Exit Sub
                End Select

                ' Rank 2 rows after the 29th and rank 3 rows after the 10th are not kept. The
                ' counter is pinned at its limit, so every later row of that rank is dropped as
                ' well.
                If ktam > 29 Then
                    ktam = 29
                    ysflag = False
                End If

                If kmek > 10 Then
                    kmek = 10
                    ysflag = False
                End If


                If ysflag = True Then
                    intS = intS + 1
                    ' At most 40 diagnoses are kept. The check runs before ReDim, so Sang never
                    ' grows past index 40, and reaching the limit ends the scan of the remaining
                    ' gs rows.
                    If intS > 40 Then
                        GoTo SkipZZ
                    End If
                    ReDim Preserve Sang(intS)

                    Sang(intS).skGubun = mKey

                    ' Dots are removed before HLeft applies the six-character width, so a stored
                    ' A12.3 is written as A123.
                    Sang(intS).skCode = HLeft(Replace(Trim(row("gs_skcode") & ""), ".", ""), 6)
                    Sang(intS).Specialcode = Trim(row("gs_specialcode") & "")
                    Sang(intS).Sanghae = Trim(row("gs_sanghae") & "")
                    Sang(intS).Susul = Trim(row("gs_susul") & "")
                    Sang(intS).Kwamok = Trim(row("gs_kwamok") & "")
                    Sang(intS).Skymd = Trim(row("gs_ymd") & "")
                    Sang(intS).Fill = ""

                    ' Gyungro joins the two route columns for a two-character field. Only
                    ' Sang(1)'s Gyungro and Result reach the H040.1 line.
                    Sang(intS).Gyungro = Trim(row("gs_chakgyungro") & "") & Trim(row("gs_ibgyungro") & "")
                    Sang(intS).Result = Trim(row("gs_result") & "")
                    Sang(intS).docType = Trim(row("gs_etc1") & "")
                    Sang(intS).docMeonheo = Trim(row("gs_etc2") & "")

                End If

            Next

' This point is reached after the normal end of the gs loop and also when the 40-diagnosis limit
' jumps out.
SkipZZ:
            '//////////////////////////////////////////////////////////////////////////////
            '//gi파일
            DrS = Nothing
            saveData = ""
            '//////////////////////////////////////////////////////////////////////////////

            H0401.ChungguNO = deR.dbYm & Format(Val(chungnoSave), "0000")  '/* 청구일련번호                           */
            saveData = saveData & HLeft(H0401.ChungguNO, 10)

            ' gi_ilyun becomes the five-digit record number. It is repeated on every H040.2 to
            ' H040.5 line of this gi row, which ties those lines to this one.
            H0401.Ilyun = Format(Val(rowM.Item("gi_ilyun")), "00000")  '''          '/* 레코드 일련번호                        */
            saveData = saveData & HLeft(H0401.Ilyun, 5)

            ' Weibgu 1 gives H042 for gubun P and H040 otherwise; weibgu 2 gives H043 for gubun T
            ' and H041 otherwise. H0401 is declared outside the loop, so for any other weibgu the
            ' value left from the previous row is written.
            If deR.dbWeibgu = "1" Then
                If Trim(deR.dbGubun.ToUpper) = "P" Then
                    H0401.Soesikno = "H042"
                Else
                    H0401.Soesikno = "H040"
                End If
            ElseIf deR.dbWeibgu = "2" Then
                If Trim(deR.dbGubun.ToUpper) = "T" Then
                    H0401.Soesikno = "H043"
                Else
                    H0401.Soesikno = "H041"
                End If

            End If
            saveData = saveData & HLeft(H0401.Soesikno, 4)
            H0401.Yoyangkiho = Yoyangkiho '    '/* 요양기관기호                           */
            saveData = saveData & HLeft(H0401.Yoyangkiho, 8)
            H0401.saupKiho = Trim(rowM("gi_saupkiho") & "") '   '/* 사업장기호                           */
            saveData = saveData & HLeft(H0401.saupKiho, 8)
            H0401.Jongbl = ""
            ' Jongbl is set only when gi_jongbl is numeric, and it passes through Val, so a stored
            ' "07" becomes "7".
            If IsNumeric(rowM.Item("gi_jongbl") & "") Then         '//'/* 종별기호                             */
                H0401.Jongbl = Val(rowM.Item("gi_jongbl") & "")
            End If

            ' A class of 7 is rewritten: it becomes 6 when kSetup10 is M, compared
            ' case-insensitively, or when weibgu is 1, and 8 otherwise.
            If Trim(H0401.Jongbl) = "7" Then
                If UCase(Trim(WKSREC(CInt(deR.dbSaup)).kSetup10)) = "M" Then
                    H0401.Jongbl = "6"
                ElseIf Trim(deR.dbWeibgu) = "1" Then
                    H0401.Jongbl = "6"
                Else
                    H0401.Jongbl = "8"
                End If
            End If

            saveData = saveData & HLeft(H0401.Jongbl, 1)
            '//2014년 10월부터 공상 대신 자동차번호를 공상검맂 추가됨
            If deR.dbGubun.ToUpper = "T" Or Trim(deR.dbYm) >= "201410" Then

                H0401.Gongsang = Trim(rowM("gi_gongsangchk") & "")    '/* 공상/업무장해여부                  */
                saveData = saveData & HLeft(H0401.Gongsang, 1)
            Else
                H0401.Gongsang = Trim(rowM("gi_machino") & "")
                saveData = saveData & HLeft(H0401.Gongsang, 1)
            End If

            ' A trimmed dbChunggu sorting above "0" selects the split-claim branch. There Jupsuno
            ' prefers gi_etc3 and falls back to gi_jupsuno, and Sayu is filled only when dbChunggu
            ' is 1. In the other branch "0", "0000000" and "00000" are blanked, so empty fields go
            ' out instead of zeros.
            If Trim(deR.dbChunggu) > "0" Then   '/* 1건의 요양급여 분리청구 해당여부       */
                H0401.Chunggu = deR.dbChunggu
                saveData = saveData & HLeft(H0401.Chunggu, 1)
                H0401.Jupsuno = If(Trim(rowM("gi_etc3") & "") <> "", Trim(rowM("gi_etc3") & ""), Trim(rowM("gi_jupsuno") & "")) '   '/* 접수번호                               */
                saveData = saveData & HLeft(H0401.Jupsuno, 7)
                H0401.Myungilyun = Format(Val(rowM("gi_beforeilyun")), "00000") '/* 명세서 레코드 일련번호                 */
                saveData = saveData & HLeft(H0401.Myungilyun, 5)
                H0401.Sayu = ""    '              '/* 1건의 요양급여 분리청구 사유 해당여부*/
                If Trim(deR.dbChunggu) = "1" Then   '/* 1건의 요양급여 분리청구 사유 해당여부*/
                    H0401.Sayu = rowM("gi_sayu") & ""
                End If
                saveData = saveData & HLeft(H0401.Sayu, 2)
            Else
                H0401.Chunggu = Trim(rowM("gi_chunggu") & "")
                If Trim(H0401.Chunggu) = "0" Then H0401.Chunggu = ""
                saveData = saveData & HLeft(H0401.Chunggu, 1)
                H0401.Jupsuno = Trim(rowM("gi_etc3") & "") '   '/* 접수번호                               */
                If Trim(H0401.Jupsuno) = "0000000" Then H0401.Jupsuno = ""
                saveData = saveData & HLeft(H0401.Jupsuno, 7)
                H0401.Myungilyun = Format(Val(rowM("gi_beforeilyun")), "00000") '/* 명세서 레코드 일련번호                 */
                If Trim(H0401.Myungilyun) = "00000" Then H0401.Myungilyun = ""
                saveData = saveData & HLeft(H0401.Myungilyun, 5)
                H0401.Sayu = ""
                saveData = saveData & HLeft(H0401.Sayu, 2)
            End If
            '//최초입원일 추가
            H0401.FirstIbymd = ""
            ' FirstIbymd is filled only for weibgu 1, and only when gi_ibymd differs from
            ' gi_chymd. Both date branches below end with that same rule; otherwise the
            ' eight-character field stays empty.
            If Trim(deR.dbWeibgu) = "1" Then
                Dim xxIbymd As String = Trim(rowM("gi_ibymd") & "")
                If Trim(xxIbymd) = "" Then
                    xxIbymd = Trim(rowM("gi_ibymd") & "")
                End If
                If Trim(xxIbymd) >= "20080301" Then                         '//최초입원
                    If Trim(xxIbymd) <> Trim(rowM("gi_chymd") & "") Then
                        H0401.FirstIbymd = Trim(xxIbymd)
                    End If
                Else                                                        '//개시일
                    If Trim(rowM("gi_ibymd") & "") <> Trim(rowM("gi_chymd") & "") Then  '/* 개시일                                 */
                        H0401.FirstIbymd = Trim(rowM("gi_ibymd") & "")
                    End If
                End If

            End If
            saveData = saveData & HLeft(H0401.FirstIbymd, 8)

            H0401.Gaesiil = Trim(rowM("gi_chymd") & "")  '/* 개시일                                 */
            saveData = saveData & HLeft(H0401.Gaesiil, 8)

            H0401.Piboname = Trim(rowM("gi_piboname") & "")  '/* 피보험자성명                          */
            saveData = saveData & HLeft(H0401.Piboname, 20)
            H0401.Jungno = Trim(rowM("gi_jungno") & "")  '/* 수진자번호                            */
            saveData = saveData & HLeft(H0401.Jungno, 20)
            H0401.Suname = Trim(rowM("gi_suname") & "")  '/* 수진자성명                            */
            saveData = saveData & HLeft(H0401.Suname, 20)
            ' The decrypted value read through the gijumin alias has its dashes removed so that it
            ' fits the 13-character field.
            H0401.Jumin = Replace(DecryptValue(Trim(rowM("gijumin") & ""), Trim(rowM("gi_enctype") & "")), "-", "")  '/* 주민등록번호(내국인 외국인 구분)        */
            saveData = saveData & HLeft(H0401.Jumin, 13)

            ' Kigan and Ilsu are both zero-padded to three digits; a value of 7 is written as 007.
            H0401.Kigan = Format(Val(rowM("gi_kigan")), "000")  ' '/* 요양기간                             */
            saveData = saveData & HLeft(H0401.Kigan, 3)
            H0401.Ilsu = Format(Val(rowM("gi_ilsu")), "000")
            saveData = saveData & HLeft(H0401.Ilsu, 3)
            H0401.Nawonil = Trim(rowM("gi_naewonil") & "")  '     /* 내원일수                             */

            ' Every 9 in gi_naewonil becomes 1 before the 31-character field is written; all other
            ' characters pass through unchanged.
            H0401.Nawonil = Replace(H0401.Nawonil, "9", "1")

            saveData = saveData & HLeft(H0401.Nawonil, 31)
            ' Sang(1) always exists here. The first gs row either gets rank 1, 2 or 3 and is kept,
            ' because both counters start at zero, or the run has already exited.
            H0401.Gyungro = Sang(1).Gyungro
            saveData = saveData & HLeft(H0401.Gyungro, 2)
            H0401.Result = Sang(1).Result
            saveData = saveData & HLeft(H0401.Result, 1)
            H0401.Sugagubun = "" ' '/* 수가구분                             */
            saveData = saveData & HLeft(H0401.Sugagubun, 1)
            H0401.Bohoja = ""
            saveData = saveData & HLeft(H0401.Bohoja, 1)

            ' The total dosing days and Chogto are always written as 000.
            H0401.ToyakIlsu = "000"                                 '/* 총투약일수  */
            saveData = saveData & HLeft(H0401.ToyakIlsu, 3)

            H0401.Chogto = "000"
            saveData = saveData & HLeft(H0401.Chogto, 3)
            ' Per-row amounts use ten digits, unlike the twelve-digit totals on the H010 line.
            H0401.Chong = Format(Val(rowM("gi_chong")), "0000000000")
            saveData = saveData & HLeft(H0401.Chong, 10)
            H0401.Bon = Format(Val(rowM("gi_bon")), "0000000000") ' /* 총환자부담금액                       */
            saveData = saveData & HLeft(H0401.Bon, 10)

            H0401.Chung = Format(Val(rowM("gi_chung")), "0000000000")

            saveData = saveData & HLeft(H0401.Chung, 10)

            H0401.Kikum = Format(Val(rowM("gi_jangkikum")), "0000000000")
            saveData = saveData & HLeft(H0401.Kikum, 10)
            H0401.Daebul = Format(Val(rowM("gi_daebulkum")), "0000000000")
            saveData = saveData & HLeft(H0401.Daebul, 10)
            H0401.BChong = Format(Val(rowM("gi_bchong")), "0000000000")
            saveData = saveData & HLeft(H0401.BChong, 10)

            H0401.chongKumak = Format(Val(rowM("gi_chongkumak")), "0000000000")
            saveData = saveData & HLeft(H0401.chongKumak, 10)

            H0401.BChung = Format(Val(rowM("gi_bchung")), "0000000000") ' /* 가산금액                             */
            saveData = saveData & HLeft(H0401.BChung, 10)
            ' gi_etc5 is used only when its trimmed text is numeric; any other value writes ten
            ' zeros.
            If IsNumeric(Trim(rowM("gi_etc5") & "")) Then
                H0401.hChongKumak = Format(Val(rowM("gi_etc5")), "0000000000")
            Else
                H0401.hChongKumak = "0000000000"
            End If
            saveData = saveData & HLeft(H0401.hChongKumak, 10)
            H0401.drugMargin = Format(Val(rowM("gi_drugmargin")), "0000000000") ' /* 의약품마진금액                             */
            saveData = saveData & HLeft(H0401.drugMargin, 10)

            H0401.bhBonKumak = Format(Val(rowM("gi_bhbonkumak")), "0000000000")
            saveData = saveData & HLeft(H0401.bhBonKumak, 10)
            ' One line per gi row goes to H040.1, written before that row's diagnosis and item
            ' lines go to the other files.
            SWR1.WriteLine(saveData)
            saveData = ""

            ''//  상병내역

            For i = 1 To UBound(Sang)
                ' Index 0 is skipped. One H040.2 line is written per kept diagnosis, in the order
                ' kept, carrying its rank, code, kwamok, docType and docMeonheo.
                Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then Exit Sub
                saveData = ""

                H0402.ChungguNO = Trim(deR.dbYm) & Format(Val(chungnoSave), "0000") '  ''/* 청구일련번호                            */
                saveData = saveData & HLeft(H0402.ChungguNO, 10)
                H0402.Ilyun = Format(Val(rowM("gi_ilyun")), "00000") '''''''''''/* 레코드 일련번호                         */
                saveData = saveData & HLeft(H0402.Ilyun, 5)
                H0402.skGubun = Trim(Sang(i).skGubun)            ''/* 상병순위                                */
                saveData = saveData & HLeft(H0402.skGubun, 1)
                H0402.skCode = Trim(Sang(i).skCode)            ''/* 상병부호                                */
                saveData = saveData & HLeft(H0402.skCode, 6)
                H0402.Kwamok = Trim(Sang(i).Kwamok)
                saveData = saveData & HLeft(H0402.Kwamok, 2)
                H0402.docType = Trim(Sang(i).docType)
                saveData = saveData & HLeft(H0402.docType, 1)
                H0402.docMeonheo = Trim(Sang(i).docMeonheo)
                saveData = saveData & HLeft(H0402.docMeonheo, 10)

                SWR2.WriteLine(saveData)
            Next

            saveData = ""
            ' gn rows for the same eight-column key. Rows with yakgu 0, or with an hcode sorting
            ' at or after "20" as a string, are excluded and never reach H040.3.
            Sql = " SELECT * FROM gn" & deR.dbGFile & " "
            Sql = Sql & vbCrLf & " WHERE gn_week = '" & rowM("gi_week") & "' "
            Sql = Sql & vbCrLf & " AND gn_saup = '" & rowM("gi_saup") & "' "
            Sql = Sql & vbCrLf & " AND gn_weibgu = '" & rowM("gi_weibgu") & "'  "
            Sql = Sql & vbCrLf & " AND gn_chart = '" & rowM("gi_chart") & "' "
            Sql = Sql & vbCrLf & " AND gn_yuhyung = '" & rowM("gi_yuhyung") & "' "
            Sql = Sql & vbCrLf & " AND gn_ackgubun = '" & rowM("gi_ackgubun") & "' "
            Sql = Sql & vbCrLf & " AND gn_inymd = '" & rowM("gi_inymd") & "' "
            Sql = Sql & vbCrLf & " AND gn_gidup = " & rowM("gi_dup") & " "
            Sql = Sql & vbCrLf & " AND gn_yakgu <> '0' "
            Sql = Sql & vbCrLf & " AND gn_hcode < '20' "   '//20이후는 재료대로 변경

            ' Ordering by gn_ehcode, gn_emcode and gn_dup fixes the line order within H040.3.
            Sql = Sql & vbCrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

            DrS = My_SELECT(myCon, Sql, deR.dbGDbName)
            ' A gi row with no gn rows writes nothing to H040.3; the same holds for ge and H040.4,
            ' and for gc and H040.5.
            If DrS.Rows.Count > 0 Then

                For Each row As DataRow In DrS.Rows

                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub

                    saveData = ""
                    H0403.ChungguNO = Trim(deR.dbYm) & Format(Val(chungnoSave), "0000")   ' '/* 청구일련번호                               */  10
                    saveData = saveData & HLeft(H0403.ChungguNO, 10)
                    H0403.Ilyun = Format(Val(rowM("gi_ilyun")), "00000") '/* 레코드 일련번호                         */  5
                    saveData = saveData & HLeft(H0403.Ilyun, 5)

                    ' A numeric ehcode is zero-padded to two digits, so 5 becomes 05; any other
                    ' text is written trimmed, as it is.
                    If IsNumeric(row("gn_ehcode")) Then
                        H0403.hCode = Format(Val(Trim(row("gn_ehcode") & "")), "00")
                    Else
                        H0403.hCode = Trim(row("gn_ehcode") & "")

                    End If
                    H0403.mCode = Format(Val(Trim(row("gn_emcode") & "")), "00")
                    saveData = saveData & HLeft(H0403.hCode, 2)
                    saveData = saveData & HLeft(H0403.mCode, 2)
                    H0403.LineNO = Format(Val(row("gn_dup")), "0000")
                    saveData = saveData & HLeft(H0403.LineNO, 4)
                    H0403.Yakgu = Trim(row("gn_yakgu") & "")
                    saveData = saveData & HLeft(H0403.Yakgu, 1)
                    H0403.Code = Trim(row("gn_ycode") & "")
                    saveData = saveData & HLeft(H0403.Code, 9)
                    ' The unit price keeps two decimals with the point removed: 123.4 formats as
                    ' 00000123.40 and is written as 0000012340, ten characters.
                    H0403.Danga = Replace(Format(Val(row("gn_danga")), "00000000.00"), ".", "")
                    saveData = saveData & HLeft(H0403.Danga, 10)

                    Dim arhaesu As Double
                    Dim arilsu As Integer
                    Dim artoyak As Double

                    ' arhaesu is loaded from gn_ilto and arilsu from gn_haesu. arilsu is an
                    ' Integer, so gn_haesu is converted to a whole number before the comparison
                    ' below.
                    arhaesu = row("gn_ilto")
                    arilsu = row("gn_haesu")
                    artoyak = row("gn_toyak")


                    ' These are the defaults. 0000100 is 1.00 in the 5.2 layout with the point
                    ' removed, and 000010000 is 1.0000 in the 5.4 layout.
                    H0403.Ilto = "0000100"
                    H0403.hToyak = "000010000"

                    '          ''/* 약가구분에 따른 1회투약량/해수 처리 */

                    If Trim(H0403.Yakgu) = "3" Or Trim(H0403.Yakgu) = "4" Then
                        ' For yakgu 3 or 4, when gn_toyak times gn_haesu is below gn_ilto, only
                        ' hToyak changes, taking gn_ilto, and Ilto stays 1.00. Otherwise Ilto
                        ' takes gn_haesu and hToyak takes gn_toyak. Example: toyak 0.5, haesu 3,
                        ' ilto 2; 1.5 < 2, so hToyak becomes 000020000. Any other yakgu keeps
                        ' hToyak at 1.0000 and writes gn_ilto as Ilto.
                        If artoyak * arilsu < arhaesu Then                                             '1회 투약량 해당
                            H0403.hToyak = Replace(Format(Val(row("gn_ilto")), "00000.0000"), ".", "")
                        Else                                '1회 횟수
                            H0403.Ilto = Replace(Format(Val(row("gn_haesu")), "00000.00"), ".", "")
                            H0403.hToyak = Replace(Format(Val(row("gn_toyak")), "00000.0000"), ".", "")
                        End If
                    Else
                        H0403.Ilto = Replace(Format(Val(row("gn_ilto")), "00000.00"), ".", "")
                    End If

                    H0403.Chongto = Format(Val(row("gn_chongto")), "000")

                    ' The fields are appended as Ilto, Chongto, hToyak, whatever order they were
                    ' computed in.
                    saveData = saveData & HLeft(H0403.Ilto, 7)
                    saveData = saveData & HLeft(H0403.Chongto, 3)
                    saveData = saveData & HLeft(H0403.hToyak, 9)

                    H0403.Kumak = Format(Val(row("gn_kumak")), "0000000000")
                    saveData = saveData & HLeft(H0403.Kumak, 10)

                    H0403.mDanga = Format(Val(row("gn_mdanga")), "0000000000")
                    saveData = saveData & HLeft(H0403.mDanga, 10)

                    H0403.drugMargin = Format(Val(row("gn_drugmargin")), "0000000000")
                    saveData = saveData & HLeft(H0403.drugMargin, 10)


                    H0403.Ymd = Trim(row("gn_ymd") & "")
                    saveData = saveData & HLeft(H0403.Ymd, 8)
                    H0403.docType = Trim(row("gn_etc4") & "")
                    saveData = saveData & HLeft(H0403.docType, 1)
                    H0403.docMeonheo = Trim(row("gn_etc5") & "")
                    ' docMeonheo is the last field of the H040.3 line, with a 100-character width.
                    saveData = saveData & HLeft(H0403.docMeonheo, 100)
                    SWR3.WriteLine(saveData)
                Next
            End If

            DrS = Nothing

            ' ge rows for the same key, ordered by ge_ymd, ge_gyobu and ge_dup, so H040.4 lines
            ' follow that order.
            Sql = " SELECT * FROM ge" & deR.dbGFile & " "
            Sql = Sql & vbCrLf & " WHERE ge_week = '" & rowM("gi_week") & "' "
            Sql = Sql & vbCrLf & " AND ge_saup = '" & rowM("gi_saup") & "' "
            Sql = Sql & vbCrLf & " AND ge_weibgu = '" & rowM("gi_weibgu") & "' "
            Sql = Sql & vbCrLf & " AND ge_chart = '" & rowM("gi_chart") & "' "
            Sql = Sql & vbCrLf & " AND ge_yuhyung = '" & rowM("gi_yuhyung") & "' "
            Sql = Sql & vbCrLf & " AND ge_ackgubun = '" & rowM("gi_ackgubun") & "' "
            Sql = Sql & vbCrLf & " AND ge_inymd = '" & rowM("gi_inymd") & "' "
            Sql = Sql & vbCrLf & " AND ge_gidup = " & rowM("gi_dup") & " "
            Sql = Sql & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

            DrS = My_SELECT(myCon, Sql, deR.dbGDbName)
            If DrS.Rows.Count > 0 Then

                For Each row As DataRow In DrS.Rows

                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub

                    saveData = ""
                    H0404.ChungguNO = Trim(deR.dbYm) & Format(Val(chungnoSave), "0000")   ' '/* 청구일련번호                               */  10
                    saveData = saveData & HLeft(H0404.ChungguNO, 10)
                    H0404.Ilyun = Format(Val(rowM("gi_ilyun")), "00000") '/* 레코드 일련번호                         */  5
                    saveData = saveData & HLeft(H0404.Ilyun, 5)

                    ' Gyobu joins ge_ymd with a five-digit ge_gyobu. An eight-character ge_ymd
                    ' fills exactly the 13-character width, and a gyobu of 12 ends it with 00012.
                    H0404.Gyobu = Trim(row("ge_ymd") & "") & Format(Val(row("ge_gyobu") & ""), "00000")       '//교부번호 
                    saveData = saveData & HLeft(H0404.Gyobu, 13)

                    H0404.Ilsu = Format(Val(row("ge_ilsu")), "000")
                    saveData = saveData & HLeft(H0404.Ilsu, 3)
                    H0404.Jojehaesu = Format(Val(row("ge_jojehaesu")), "00")
                    saveData = saveData & HLeft(H0404.Jojehaesu, 2)
                    H0404.LineNO = Format(Val(row("ge_dup")), "0000")
                    saveData = saveData & HLeft(H0404.LineNO, 4)
                    H0404.Yakgu = Trim(row("ge_yakgu") & "")
                    saveData = saveData & HLeft(H0404.Yakgu, 1)
                    H0404.Code = Trim(row("ge_ycode") & "")
                    saveData = saveData & HLeft(H0404.Code, 9)

                    ' ge_ilto is written in the 5.4 form without the point, so 1.5 becomes
                    ' 000015000.
                    H0404.hToyak = Replace(Format(Val(row("ge_ilto")), "00000.0000"), ".", "")
                    saveData = saveData & HLeft(H0404.hToyak, 9)

                    H0404.Haesu = Format(Val(row("ge_haesu")), "00")
                    saveData = saveData & HLeft(H0404.Haesu, 2)

                    H0404.Chongto = Format(Val(row("ge_chongto")), "000")
                    saveData = saveData & HLeft(H0404.Chongto, 3)

                    SWR4.WriteLine(saveData)
                Next
            End If
            DrS = Nothing

            ''//  "재료대"파일 인 경우
            Sql = " SELECT * FROM gc" & deR.dbGFile & " "
            Sql = Sql & vbCrLf & " WHERE gc_week = '" & rowM("gi_week") & "' "
            Sql = Sql & vbCrLf & " AND gc_saup = '" & rowM("gi_saup") & "' "
            Sql = Sql & vbCrLf & " AND gc_weibgu = '" & rowM("gi_weibgu") & "' "
            Sql = Sql & vbCrLf & " AND gc_chart = '" & rowM("gi_chart") & "' "
            Sql = Sql & vbCrLf & " AND gc_yuhyung = '" & rowM("gi_yuhyung") & "' "
            Sql = Sql & vbCrLf & " AND gc_ackgubun = '" & rowM("gi_ackgubun") & "' "
            Sql = Sql & vbCrLf & " AND gc_inymd = '" & rowM("gi_inymd") & "' "
            Sql = Sql & vbCrLf & " AND gc_gidup = " & rowM("gi_dup") & " "

            ' For a dbYm sorting before the literal, only gc_spgubun 1 rows are read; for later
            ' months every spgubun is included.
            If Trim(deR.dbYm) < "200901" Then
                Sql = Sql & vbCrLf & " AND gc_spgubun = '1' "
            End If

            Sql = Sql & vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

            DrS = My_SELECT(myCon, Sql, deR.dbGDbName)
            If DrS.Rows.Count > 0 Then

                For Each row As DataRow In DrS.Rows

                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub

                    saveData = ""
                    H0405.ChungguNO = Trim(deR.dbYm) & Format(Val(chungnoSave), "0000")   ' '/* 청구일련번호                               */  10
                    saveData = saveData & HLeft(H0405.ChungguNO, 10)
                    H0405.Ilyun = Format(Val(rowM("gi_ilyun")), "00000") '/* 레코드 일련번호                         */  5
                    saveData = saveData & HLeft(H0405.Ilyun, 5)

                    H0405.spGubun = Trim(row("gc_spgubun") & "")

                    saveData = saveData & HLeft(H0405.spGubun, 1)

                    H0405.Gyobu = ""
                    ' Gyobu is filled from gc_etc1 only for spgubun 3 or 4, and LineNO from
                    ' gc_gndup only for spgubun 2 or 3. In other cases they stay empty and 0000.
                    If Trim(H0405.spGubun) = "3" Or Trim(H0405.spGubun) = "4" Then
                        H0405.Gyobu = Trim(row("gc_etc1") & "")
                    End If
                    saveData = saveData & HLeft(H0405.Gyobu, 13)

                    H0405.LineNO = "0000"
                    If Trim(H0405.spGubun) = "2" Or Trim(H0405.spGubun) = "3" Then
                        H0405.LineNO = Format(Val(row("gc_gndup")), "0000")
                    End If

                    saveData = saveData & HLeft(H0405.LineNO, 4)
                    H0405.spCode = Trim(row("gc_spcode") & "")
                    saveData = saveData & HLeft(H0405.spCode, 5)
                    ' CR-LF pairs in gc_chamgo become spaces before the 700-character field, so
                    ' each gc record stays on one WriteLine.
                    H0405.Chamgo = Replace(Trim(row("gc_chamgo") & ""), vbCrLf, " ")
                    saveData = saveData & HLeft(H0405.Chamgo, 700)
                    SWR5.WriteLine(saveData)
                Next
            End If
            DrS = Nothing
            ' Progress is the share of gi rows finished, rounded by CLng: after 2 of 3 rows, 66.67
            ' becomes 67%.
            cBar.ProgressText = CLng(ncnt / totalcnt * 100) & "%"

        Next
        Finally
        ' The detail writers are closed on every path out of the loop.
        SWR1.Close()
        ' SWR2 to SWR5 are all opened before the Try begins, so none of them can be Nothing when
        ' the Finally block runs.
        SWR2.Close()
        SWR3.Close()
        SWR4.Close()
        SWR5.Close()
        End Try

        ' This point is reached only when every gi row was processed without an early exit.
        DrCheck = Nothing
        cBar.Visible = False

        ' Set only here, so the caller sees True only after every gi row and its detail lines were
        ' written and all five detail writers closed.
        ediEnding = True

        Msg("EDI 준비작업이 완료되었습니다.!!!")

    End Sub

End Class
