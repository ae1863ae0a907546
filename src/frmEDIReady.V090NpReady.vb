' Prepares the EDI claim files for one fixed-amount batch of claim type "05". Once IlyunAdd,
' ChungNoSave and GunsuCheck succeed, it writes a one-line H010 header from totals summed over the
' gt table. It then walks every matching gi row and writes that row's lines into the five
' H040.1–H040.5 detail files. Every record carries the same claim number, built from deR.dbYm and
' the ChungNoSave result, and every detail line carries the row's gi_ilyun, so lines in the five
' files tie back to one H040.1 record. For each gi row the diagnoses (gs) are read into h0403Sang
' first, then drugs (gn), treatments (ge) and materials (gc) follow. The user can stop between
' rows through _frmChungGu.subFormEnd, and ediEnding turns True only after a full pass.
Option Strict Off
Option Explicit On

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.IO
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form
    '-- V090 ~ V090(정신과 전문정액 사용조건변경 차량마지막
    '-- 1.SAM VERSION
    '-- 2.MSAM VERSION
    '-- 3.심.평원 표준서식 91-92 적용 데이터파일 내역서
    Private Sub V090NpReady(ByVal SAMVersion As String, ByVal Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)
        ' Record structures that are filled field by field while the same values are appended to
        ' lineString; each holds only the current line and is overwritten for the next record.
        Dim H010 As H010V087
        Dim H0401 As H0401V085
        Dim H0402 As H0402V086
        Dim H0403 As H0403V086
        Dim H0404 As H0404V090
        Dim H0405 As H0405V068
        ' Diagnoses of the current gi row, rebuilt for every row; index 0 stays unused and entries
        ' start at 1, so UBound equals the number stored.
        Dim h0403Sang() As SangV086
        ' i counts stored diagnoses, j the class "2" ones and k the class "3" ones; the caps
        ' applied to them below limit what enters h0403Sang.
        Dim i As Integer
        Dim j As Long
        Dim k As Long
        Dim strField As String
        Dim strSkGubun As String
        Dim bSangAdd As Boolean

        Dim strChunggu As String

        Dim iRow As Long

        '-- Array Set ---------------------------------------
        H010 = Nothing
        H0401 = Nothing
        H0402 = Nothing
        H0403 = Nothing
        H0404 = Nothing
        H0405 = Nothing
        Erase h0403Sang

        ' Reset on entry so that any early Exit Sub leaves the run reported as unfinished.
        ediEnding = False

        ' Ends silently when IlyunAdd reports failure for type "05"; no claim file has been opened
        ' yet.
        If IlyunAdd("05", "") = False Then Exit Sub

        Dim strJin As String = "05"             '-- 1.원외처방구분
        Dim strHosp As String = ""              '-- 2.의료기관종별
        Dim chaRec As New chasuRecord

        ' The number returned here becomes the last four digits of every ChungguNO below, so all
        ' six files of the batch carry the same claim number.
        strChunggu = ChungNoSave(strJin, strHosp, chaRec)

        '//---정액------------------------------------------------------------------------------------------------------

        If UCase(deR.dbGubun) = "T" Then
            ' Only the status text differs for gubun "T"; the steps that follow are the same.
            Me.lblinfo.Text = "의료급여 혈액투석 정액 EDI 준비작업"
        Else
            Me.lblinfo.Text = "의료급여 정신과 정액 EDI 준비작업"
        End If

        ' A result starting with "N" means refusal; Mid from position 3 shows the text after the
        ' first two characters, and the run stops.
        Dim strGunsu As String = GunsuCheck("05", "")
        If Microsoft.VisualBasic.Left(strGunsu, 1) = "N" Then
            Msg(Mid(strGunsu, 3), MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The bar is started before the header query; its percentage text is updated once per gi
        ' row.
        Me.cBar.IsRunning = True
        Me.cBar.Visible = True

        ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        Dim strFile As String = ""
        Dim lineString As String = ""

        '//---------------------------------------------------------------------------------
        '//------   샘프로버전 유효성 체크
        '//---------------------------------------------------------------------------------

        strFile = EDISendDir & "H010"
        ' Opened with append False, so an existing H010 is truncated even if the checks below end
        ' the run; ks_c_5601-1987 is the Korean code page used for all six files.
        Dim fsH010 As New StreamWriter(strFile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        Dim query As String = ""
        Dim query2 As String = ""

        Dim dt As DataTable

        ' Each of the first seven totals adds one measure over the five categories noon, yul, aek,
        ' old and san across all gt rows of the batch; the rest are single-column sums. The
        ' aliases are read back by name below, so renaming one means changing the matching Item
        ' lookup.
        query = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ) AS gttoyak, "
        query += ControlChars.CrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "
        query += ControlChars.CrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ) AS gtcnt, "
        query += ControlChars.CrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ) AS gtchong, "
        query += ControlChars.CrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ) AS gtbon, "
        query += ControlChars.CrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ) AS gtchung, "
        query += ControlChars.CrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ) AS gtkikum, "
        query += ControlChars.CrLf & " SUM(gt_sang) AS gtsang, "
        query += ControlChars.CrLf & " SUM(gt_chachung) AS gtchachung, "
        query += ControlChars.CrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
        query += ControlChars.CrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak, "
        query += ControlChars.CrLf & " SUM(gt_pchongkumak) AS gtpchongkumak, SUM(gt_pbonkumak) AS gtpbonkumak, SUM(gt_pchungkumak) AS gtpchungkumak, SUM(gt_pbchungkumak) AS gtpbchungkumak "
        ' The table name is completed with deR.dbGFile; the same suffix selects the gi, gs, gn, ge
        ' and gc tables later.
        query += ControlChars.CrLf & " FROM gt" + deR.dbGFile + "  "
        query += ControlChars.CrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        query += ControlChars.CrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        query += ControlChars.CrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        ' gt_sutak is compared as text, so the sum covers rows whose value sorts from '50' to
        ' '51'.
        query += ControlChars.CrLf & " AND gt_sutak >= '50' "
        query += ControlChars.CrLf & " AND gt_sutak <= '51' "

        ' The Try has no Catch: it only makes sure fsH010 is closed, and any error still reaches
        ' the caller with ediEnding False.
        Try
        dt = My_SELECT(myCon, query, deR.dbGDbName)

        ' SUM over no matching rows still returns one row of NULLs, so the DBNull test on gtcnt is
        ' what detects an empty batch; this exit leaves an empty H010, closed by the Finally.
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0).Item("gtcnt")) Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            dt = Nothing
            Exit Sub
        End If

        ' Only dRows(0) is read, since the aggregate query yields a single row.
        Dim dRows() As DataRow = dt.Select()

        lineString = ""

        '//version
        H010.Version = Trim(SAMVersion)
        ' Version and MVersion both take the same trimmed SAMVersion, three characters each.
        lineString = lineString & HLeft(H010.Version, 3, False)

        '//MVersion
        H010.MVersion = Trim(SAMVersion)
        lineString = lineString & HLeft(H010.MVersion, 3, False)

        '//청구번호
        H010.ChungguNO = Trim(deR.dbYm) & Format(Val(strChunggu), "0000")
        ' Claim number: a six-character year-month followed by the ChungNoSave number padded to
        ' four digits, so a number of 12 adds "0012", ten characters in all.
        lineString = lineString & HLeft(H010.ChungguNO, 10, False)

        '//서식번호
        H010.Seosikno = "H011"
        lineString = lineString & HLeft(H010.Seosikno, 4, False)

        '//요양기호
        H010.Yoyangkiho = Yoyangkiho
        lineString = lineString & HLeft(H010.Yoyangkiho, 8, False)

        '//심사사이트
        H010.SusinSite = "1"
        lineString = lineString & HLeft(H010.SusinSite, 1, False)

        '//보험자부담구분
        H010.BohumGubun = WKSREC(deR.dbSaup).Boho
        ' The insurer-burden flag comes from the WKSREC entry of the current deR.dbSaup; the name,
        ' approval number and agency fields below read the same entry.
        lineString = lineString & HLeft(H010.BohumGubun, 1, False)

        '//청구회차
        H010.Chunggu = deR.dbChunggu
        ' A claim round of "0" is written as blank rather than as the digit.
        If Trim(H010.Chunggu) = "0" Then H010.Chunggu = ""
        lineString = lineString & HLeft(H010.Chunggu, 1, False)

        '//주차구분
        H010.WeekDanwi = deR.dbWeek
        lineString = lineString & HLeft(H010.WeekDanwi, 1, False)

        '//진료개시구분
        H010.JinryoGu = "5"
        lineString = lineString & HLeft(H010.JinryoGu, 1, False)

        '//진료분야
        H010.Jinryobunya = ""
        ' One character: "1" when WSREC.HanLocalYn is True, blank otherwise.
        If WSREC.HanLocalYn = True Then
            H010.Jinryobunya = "1"
        End If
        lineString = lineString & HLeft(H010.Jinryobunya, 1, False)

        '//양식종류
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
        ' HyungTae follows dbWeibgu and dbGubun: weibgu "1" gives "5" for gubun "P" and "3"
        ' otherwise; weibgu "2" gives "H" for "T" and "4" otherwise; any other weibgu leaves the
        ' field as reset at the top.
        lineString = lineString & HLeft(H010.HyungTae, 1, False)

        '//진료년월
        H010.Jinym = deR.dbYm
        lineString = lineString & HLeft(H010.Jinym, 6, False)

        '//Batch 총 Record 수
        H010.Gensu = Format(Val(dRows(0).Item("gtcnt")), "000000")
        ' Counts and amounts go through Val and are zero-padded, counts to six digits and money to
        ' twelve; a gtcnt of 57 becomes "000057".
        lineString = lineString & HLeft(H010.Gensu, 6, False)

        '//총진료비-Batch 금액-요양급여비용총액
        H010.Chong = Format(Val(dRows(0).Item("gtChong")), "000000000000")
        lineString = lineString & HLeft(H010.Chong, 12, False)

        '//총진료비-Batch 금액-본인부담금총액
        H010.Bon = Format(Val(dRows(0).Item("gtBon")), "000000000000")
        lineString = lineString & HLeft(H010.Bon, 12, False)

        '//총진료비-Batch 금액-준용수가총액
        H010.Sang = Format(Val(dRows(0).Item("gtsang")), "000000000000")
        lineString = lineString & HLeft(H010.Sang, 12, False)

        '//총진료비-Batch 금액-청구액
        H010.Chung = Format(Val(dRows(0).Item("gtChung")), "000000000000")
        lineString = lineString & HLeft(H010.Chung, 12, False)

        '//총진료비-Batch 금액-지원금액
        H010.Jiwon = Format(Val(dRows(0).Item("GtJiwon")), "000000000000")
        lineString = lineString & HLeft(H010.Jiwon, 12, False)

        '//총진료비-Batch 금액-기금금액
        H010.Kikum = Format(Val(dRows(0).Item("gtkikum")), "000000000000")
        lineString = lineString & HLeft(H010.Kikum, 12, False)

        '//+총진료비-Batch 금액-총금액
        H010.chongKumak = Format(Val(dRows(0).Item("gtchongkumak")), "000000000000")
        lineString = lineString & HLeft(H010.chongKumak, 12, False)

        '//+총진료비-Batch 금액-청구총금액
        H010.BChung = Format(Val(dRows(0).Item("gtbchung")), "000000000000")
        lineString = lineString & HLeft(H010.BChung, 12, False)

        '//+총진료비-Batch 금액-본인+정액총금액
        H010.aChongKumak = Format(Val(dRows(0).Item("gtachongkumak")), "000000000000")
        lineString = lineString & HLeft(H010.aChongKumak, 12, False)

        '//총진료비-Batch 금액-자격+본인총금액
        H010.bhBonKumak = Format(Val(dRows(0).Item("gtbhbonkumak")), "000000000000")
        lineString = lineString & HLeft(H010.bhBonKumak, 12, False)

        '//영유아+임산부 총금액(요양급여비용총액)
        H010.pChongKumak = Format(Val(dRows(0).Item("gtpchongkumak")), "000000000000")
        lineString = lineString & HLeft(H010.pChongKumak, 12, False)

        '//영유아+임산부 총금액(본인부담금총액)
        H010.pBonKumak = Format(Val(dRows(0).Item("gtpbonkumak")), "000000000000")
        lineString = lineString & HLeft(H010.pBonKumak, 12, False)

        '//영유아+임산부 총금액(청구금액)
        H010.pChungKumak = Format(Val(dRows(0).Item("gtpchungkumak")), "000000000000")
        lineString = lineString & HLeft(H010.pChungKumak, 12, False)

        '//영유아+임산부 총금액(청구금액)
        H010.pBChungKumak = Format(Val(dRows(0).Item("gtpbchungkumak")), "000000000000")
        lineString = lineString & HLeft(H010.pBChungKumak, 12, False)

        '//실진료실적수
        H010.Sililsu = "000000"
        ' This field and the three after it are not read from the database and are always written
        ' as zeros in their widths.
        lineString = lineString & HLeft(H010.Sililsu, 6, False)

        '//의사수
        H010.Doctorcnt = "0000"
        lineString = lineString & HLeft(H010.Doctorcnt, 4, False)

        '//요양취득내역자료파일재산정대상수(내역건수)
        H010.Chajisu = "00000000"
        lineString = lineString & HLeft(H010.Chajisu, 8, False)

        '//요양기관청구금액(이상여부포함)
        H010.Chachung = "000000000000"
        lineString = lineString & HLeft(H010.Chachung, 12, False)

        '//청구일자
        H010.Chungymd = deR.dbCymd
        ' The claim date is taken from deR.dbCymd unchanged, eight characters.
        lineString = lineString & HLeft(H010.Chungymd, 8, False)

        '//청구의뢰자 성명
        H010.Chungname = WKSREC(deR.dbSaup).Daepyo
        lineString = lineString & HLeft(H010.Chungname, 20, False)

        '//담당자 성명
        H010.Damdang = WKSREC(deR.dbSaup).ChungName
        lineString = lineString & HLeft(H010.Damdang, 20, False)

        '//담당자 주민번호
        H010.Damdangjumin = Microsoft.VisualBasic.Left(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6) & "0000000"
        ' Only the first six digits of the hyphen-free number are kept and seven zeros are
        ' appended, giving the 13 characters of the field.
        lineString = lineString & HLeft(H010.Damdangjumin, 13, False)

        '//씽인번호
        If deR.dbGubun.ToUpper = "T" Then
            ' The 35-character approval number comes from a different kSetup entry: for gubun "T",
            ' kSetup29 when kSetup10 is "M" and kSetup30 otherwise; for every other gubun,
            ' kSetup14.
            If Trim(WKSREC(deR.dbSaup).kSetup10) = "M" Then
                H010.SeunginNo = WKSREC(deR.dbSaup).kSetup29
            Else
                H010.SeunginNo = WKSREC(deR.dbSaup).kSetup30
            End If
        Else
            H010.SeunginNo = WKSREC(deR.dbSaup).kSetup14
        End If
        lineString = lineString & HLeft(H010.SeunginNo, 35, False)

        '//H010.대행기관 -----------------------------------------------------------------------------------------------
        H010.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
        ' The agency code is the trimmed kSetup1, five characters.
        lineString = lineString & HLeft(H010.Daehang, 5, False)

        '//전체비고
        If deR.dbChamgo Is Nothing Then
            ' With no remark, a single Chr(0) is passed in place of text to fill the
            ' 1750-character remark field.
            H010.Chamgo = ""
            lineString = lineString & HLeft(Chr(0), 1750, False)
        Else
            H010.Chamgo = deR.dbChamgo
            lineString = lineString & HLeft(H010.Chamgo, 1750, False)
        End If

        dt = Nothing

        ' The header is a single line and is written before the detail query, so a batch with gt
        ' totals but no gi rows still leaves a finished H010.
        fsH010.WriteLine(lineString)
        Finally
        fsH010.Close()
        End Try

        lineString = ""

        '//---------------------------------------------------------------------------------
        '//------   13. 정신과 전문정액 내역건 파일                                  ------
        '//------   작성시스템 > 정신과 전문정액 내역건 내역서 dataset - 50 ~ 51항    ------
        '//---------------------------------------------------------------------------------

        query2 = " SELECT *, " + Decryptsql("gi_jumin", "gijumin") + " FROM gi" + deR.dbGFile + " "
        ' Detail rows are the gi rows of the same week, saup and weibgu with gi_yuhyung '05'; the
        ' extra gijumin column from Decryptsql is read later for the resident number.
        query2 += ControlChars.CrLf & " WHERE gi_week = '" & deR.dbWeek & "' "

        query2 += ControlChars.CrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        query2 += ControlChars.CrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        query2 += ControlChars.CrLf & " AND gi_yuhyung = '05' "

        ' dbWeek is compared as text: a value sorting at or above "0" orders by chart and dates,
        ' while an empty week puts gi_jy first. This order becomes the line order of all five
        ' detail files.
        If Trim(deR.dbWeek) >= "0" Then
            query2 += ControlChars.CrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd, gi_ackgubun ASC, gi_dup ASC "
        Else
            query2 += ControlChars.CrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If

        dt = My_SELECT(myCon, query2, deR.dbGDbName)

        ' An empty detail set ends the run after H010 is written but before the five detail files
        ' are opened, so earlier H040 files are left untouched.
        If dt.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            dt = Nothing
            Exit Sub
        End If

        '//-------------------------------------------------------------
        '//------    기초 File 생성
        '//------    File을 Cust Type의 File로 생성
        '//-------------------------------------------------------------
        '//------------------------------------------------------------------------
        '//----     파일정의
        '//----     1.법정코드+H040.1   내역건 기본파일
        '//----     2.법정코드+H040.2   내역건 상병파일
        '//----     3.법정코드+H040.3   내역건 약품상세파일
        '//----     4.법정코드+H040.4   내역건 처치및수술투약상세파일
        '//------------------------------------------------------------------------

        Dim strH0401 As String
        Dim strH0402 As String
        Dim strH0403 As String
        Dim strH0404 As String
        Dim strH0405 As String

        strH0401 = EDISendDir & "H040.1"            '//내역건 자료파일
        strH0402 = EDISendDir & "H040.2"            '//내역건 상병파일
        strH0403 = EDISendDir & "H040.3"            '//내역건 약품상세파일
        strH0404 = EDISendDir & "H040.4"            '//내역건 처치및수술투약상세파일
        strH0405 = EDISendDir & "H040.5"            '//내역건 특수재료상세파일

        '----파일정의
        Dim fsH0401 As New StreamWriter(strH0401, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))       '//내역건 자료파일
        ' All five detail files are created empty (overwrite) before the loop. They are closed
        ' when the loop ends, also when it ends early.
        Dim fsH0402 As New StreamWriter(strH0402, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))       '//내역건 상병파일
        Dim fsH0403 As New StreamWriter(strH0403, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))       '//내역건 약품상세파일
        Dim fsH0404 As New StreamWriter(strH0404, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))       '//내역건 처치및수술투약상세파일
        Dim fsH0405 As New StreamWriter(strH0405, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))       '//내역건 특수재료상세파일

        '// Progress Bar
        Dim iTotCnt As Long
        Dim jProgress As Long

        ' Taken before dt is reused; it is at least 1 here because an empty result has already
        ' exited, so the percentage below never divides by zero.
        iTotCnt = dt.Rows.Count
        jProgress = 0

        ' No Catch here either: a failing query or write propagates to the caller with ediEnding
        ' still False.
        Try
        ' For Each evaluates dt.Rows once, so reassigning dt in the body for the gs, gn, ge and gc
        ' queries does not change which gi rows are walked.
        For Each mRow As DataRow In dt.Rows
            System.Windows.Forms.Application.DoEvents()
            ' DoEvents lets the user set _frmChungGu.subFormEnd; the same check repeats in each
            ' inner loop. Leaving here keeps ediEnding False, and the files keep only the rows
            ' written so far.
            If _frmChungGu.subFormEnd = True Then Exit Sub

            '// Progress Bar
            jProgress = jProgress + 1

            lineString = ""

            '---------------------------------------------------------------------
            '-- 내역건 상병자료 조회
            '---------------------------------------------------------------------
            strField = " SELECT * FROM gs" + deR.dbGFile + " "
            ' Diagnoses are matched on this row's week, saup, weibgu, chart, yuhyung, ackgubun and
            ' inymd, plus gs_gidup equal to gi_dup; the gn, ge and gc queries below use the same
            ' key.
            strField += ControlChars.CrLf & " WHERE gs_week = '" & Trim(mRow.Item("gi_week") & "") & "' "
            strField += ControlChars.CrLf & " AND gs_saup = '" & Trim(mRow.Item("gi_saup") & "") & "' "
            strField += ControlChars.CrLf & " AND gs_weibgu = '" & Trim(mRow.Item("gi_weibgu") & "") & "' "
            strField += ControlChars.CrLf & " AND gs_chart = '" & Trim(mRow.Item("gi_chart") & "") & "' "
            strField += ControlChars.CrLf & " AND gs_yuhyung = '" & Trim(mRow.Item("gi_yuhyung") & "") & "' "
            strField += ControlChars.CrLf & " AND gs_ackgubun = '" & Trim(mRow.Item("gi_ackgubun") & "") & "' "
            strField += ControlChars.CrLf & " AND gs_inymd = '" & Trim(mRow.Item("gi_inymd") & "") & "' "
            ' gi_dup is concatenated without quotes, so this column is compared as a number.
            strField &= ControlChars.CrLf & " AND gs_gidup = " & mRow.Item("gi_dup") & " "
            ' Sorting by gs_skgubun decides which row is met first and therefore which one becomes
            ' class "1" below.
            strField += ControlChars.CrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "

            dt = My_SELECT(myCon, strField, deR.dbGDbName)

            ' Every gi row must have at least one diagnosis; otherwise the run stops and the
            ' Finally closes the partly written files.
            If dt.Rows.Count = 0 Then
                Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                dt = Nothing
                Exit Sub
            End If

            ' Erase followed by ReDim Preserve(0) leaves one empty slot at index 0, so the first
            ' stored diagnosis goes to index 1.
            Erase h0403Sang
            ReDim Preserve h0403Sang(0)

            i = 0
            j = 0
            k = 0

            For Each sangRow As DataRow In dt.Rows
                System.Windows.Forms.Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then Exit Sub

                bSangAdd = False

                '//상병분류구분
                strSkGubun = Trim(sangRow.Item("gs_skgubun") & "")
                ' Any class other than "3" is renumbered: it becomes "1" when nothing has been
                ' stored yet and "2" otherwise. Because i also counts stored class "3" entries, a
                ' non-"3" row that follows one becomes "2".
                If Trim(strSkGubun) <> "3" Then
                    If i = 0 Then
                        strSkGubun = "1"
                    Else
                        strSkGubun = "2"
                    End If
                End If

                Select Case Trim(strSkGubun)
                    Case "1"
                        bSangAdd = True
                    Case "2"
                        bSangAdd = True
                        j = j + 1
                    Case "3"
                        bSangAdd = True
                        k = k + 1
                    Case Else
                        Msg(Trim(mRow.Item("gi_suname") & "") & "(" & Trim(mRow.Item("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!", MessageBoxButtons.OK, 1, "")
                        dt = Nothing
                        Exit Sub
                End Select

                ' At most 29 class "2" diagnoses are kept: the 30th pushes j to 30, which is put
                ' back to 29, and the row is skipped; later ones are skipped the same way.
                If j > 29 Then
                    j = 29
                    bSangAdd = False
                End If

                ' Class "3" is capped at 10 in the same way.
                If k > 10 Then
                    k = 10
                    bSangAdd = False
                End If

                If bSangAdd = True Then
                    i = i + 1
                    ' Storing past the 40th entry ends the scan of this row's diagnoses.
                    If i > 40 Then Exit For

                    ' The array grows by one per stored diagnosis. The first row is always stored
                    ' because neither cap can apply yet, so h0403Sang(1) exists when the H040.1
                    ' record reads it.
                    ReDim Preserve h0403Sang(i)
                    h0403Sang(i).skGubun = strSkGubun
                    ' Dots are removed before the code is cut to six characters, so "F20.0"
                    ' becomes "F200".
                    h0403Sang(i).skCode = HLeft(Replace(Trim(sangRow.Item("gs_skcode") & ""), ".", ""), 6, False)
                    h0403Sang(i).Specialcode = Trim(sangRow.Item("gs_specialcode") & "")
                    h0403Sang(i).Sanghae = Trim(sangRow.Item("gs_sanghae") & "")
                    h0403Sang(i).Susul = Trim(sangRow.Item("gs_susul") & "")
                    h0403Sang(i).Kwamok = Trim(sangRow.Item("gs_kwamok") & "")
                    h0403Sang(i).Skymd = Trim(sangRow.Item("gs_ymd") & "")
                    h0403Sang(i).Fill = ""
                    ' Route is the two source columns joined; the H040.1 record writes it into a
                    ' two-character field.
                    h0403Sang(i).Gyungro = Trim(sangRow.Item("gs_chakgyungro") & "") & Trim(sangRow.Item("gs_ibgyungro") & "")
                    h0403Sang(i).Result = Trim(sangRow.Item("gs_result") & "")
                    h0403Sang(i).docType = Trim(sangRow.Item("gs_etc1") & "")
                    h0403Sang(i).docMeonheo = Trim(sangRow.Item("gs_etc2") & "")
                End If
            Next

            ' The diagnosis table is released; until the next gi row the diagnoses live only in
            ' h0403Sang.
            dt = Nothing

            '---------------------------------------------------------------------
            '-- 1. 내역건자료파일
            '---------------------------------------------------------------------
            lineString = ""

            '//청구번호
            H0401.ChungguNO = Trim(deR.dbYm) & Format(Val(strChunggu), "0000")
            ' Every detail file repeats the batch claim number and this row's gi_ilyun padded to
            ' five digits (7 gives "00007"); these two fields tie the H040.2–H040.5 lines to this
            ' record.
            lineString = lineString & HLeft(H0401.ChungguNO, 10, False)

            '//일련번호
            H0401.Ilyun = Format(Val(mRow.Item("gi_ilyun")), "00000")
            lineString = lineString & HLeft(H0401.Ilyun, 5, False)

            '//서식번호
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
            ' Soesikno follows the same weibgu and gubun split as H010.HyungTae: "H042" for weibgu
            ' "1" with gubun "P", "H040" for other weibgu "1", "H043" for weibgu "2" with "T", and
            ' "H041" for other weibgu "2".
            lineString = lineString & HLeft(H0401.Soesikno, 4, False)

            '//요양기호
            H0401.Yoyangkiho = Yoyangkiho
            lineString = lineString & HLeft(H0401.Yoyangkiho, 8, False)

            '//사업장기호
            H0401.saupKiho = Trim(mRow.Item("gi_saupkiho") & "")
            lineString = lineString & HLeft(H0401.saupKiho, 8, False)

            '//직종코드
            H0401.Jongbl = ""
            ' A non-numeric gi_jongbl leaves the field blank; a numeric one is reduced by Val, so
            ' "07" becomes "7".
            If IsNumeric(mRow.Item("gi_jongbl") & "") = True Then
                H0401.Jongbl = Val(mRow.Item("gi_jongbl") & "")
            End If

            '//직종코드 오타수정 : 2002-03-01
            ' 처방건 저장에 직종코드가 없을때만 직종코드 입력...
            If Trim(H0401.Jongbl) = "7" Then
                ' Code "7" is remapped: to "6" when kSetup10 is "M"; otherwise to "6" for weibgu
                ' "1" and to "8" for any other weibgu.
                If UCase(Trim(WKSREC(deR.dbSaup).kSetup10)) = "M" Then
                    '-- 심평원에서 지원하는 요양기관일 경우
                    H0401.Jongbl = "6"
                Else
                    If Trim(deR.dbWeibgu) = "1" Then
                        H0401.Jongbl = "6"
                    Else
                        H0401.Jongbl = "8"
                    End If
                End If
            End If

            lineString = lineString & HLeft(H0401.Jongbl, 1, False)

            '//공상여부
            If deR.dbGubun.ToUpper = "T" Or Trim(deR.dbYm) >= "201410" Then
                ' The source column switches on gubun "T" or on a claim month at or after the
                ' cut-off in the condition, compared as six-character text.
                H0401.Gongsang = Trim(mRow.Item("gi_gongsangchk") & "")
            Else
                H0401.Gongsang = Trim(mRow.Item("gi_machino") & "")
            End If
            lineString = lineString & HLeft(H0401.Gongsang, 1, False)

            '//청구회차
            If Trim(deR.dbChunggu) > "0" Then
                ' For a claim round above "0", the record carries the round and the receipt number
                ' (gi_etc3 when filled, otherwise gi_jupsuno). It also carries the previous serial
                ' as five digits and a reason that is filled only for round "1".
                H0401.Chunggu = deR.dbChunggu
                lineString = lineString & HLeft(H0401.Chunggu, 1, False)
                H0401.Jupsuno = If(Trim(mRow.Item("gi_etc3") & "") <> "", Trim(mRow.Item("gi_etc3") & ""), Trim(mRow.Item("gi_jupsuno") & ""))
                lineString = lineString & HLeft(H0401.Jupsuno, 7, False)
                H0401.Myungilyun = Format(Val(mRow.Item("gi_beforeilyun")), "00000")
                lineString = lineString & HLeft(H0401.Myungilyun, 5, False)
                H0401.Sayu = ""
                If Trim(deR.dbChunggu) = "1" Then H0401.Sayu = mRow.Item("gi_sayu") & ""
                lineString = lineString & HLeft(H0401.Sayu, 2, False)
            Else
                ' For round "0", the row's own gi_chunggu is written only when it is "3"; every
                ' other value, including "0", becomes blank.
                H0401.Chunggu = Trim(mRow.Item("gi_chunggu") & "")
                If Trim(H0401.Chunggu) = "0" OrElse Trim(H0401.Chunggu) <> "3" Then H0401.Chunggu = ""
                lineString = lineString & HLeft(H0401.Chunggu, 1, False)
                H0401.Jupsuno = Trim(mRow.Item("gi_etc3") & "")
                ' An all-zero receipt number is written blank, as is a previous serial that
                ' formats to "00000", for example from a gi_beforeilyun of 0.
                If Trim(H0401.Jupsuno) = "0000000" Then H0401.Jupsuno = ""
                lineString = lineString & HLeft(H0401.Jupsuno, 7, False)
                H0401.Myungilyun = Format(Val(mRow.Item("gi_beforeilyun")), "00000")
                If Trim(H0401.Myungilyun) = "00000" Then H0401.Myungilyun = ""
                lineString = lineString & HLeft(H0401.Myungilyun, 5, False)
                H0401.Sayu = ""
                lineString = lineString & HLeft(H0401.Sayu, 2, False)
            End If

            '//최초입내원일
            H0401.FirstIbymd = ""
            ' Only weibgu "1" fills this field. On either side of the 20080301 comparison, the
            ' result is gi_ibymd when it differs from the start date gi_chymd, and blank
            ' otherwise.
            If Trim(deR.dbWeibgu) = "1" Then
                strField = Trim(mRow.Item("gi_ibymd") & "")

                If Trim(strField) = "" Then
                    strField = Trim(mRow.Item("gi_ibymd") & "")
                End If

                If Trim(strField) >= "20080301" Then
                    '-- 개시일과 입내원일자가 달을때
                    If Trim(strField) <> Trim(mRow.Item("gi_chymd") & "") Then
                        H0401.FirstIbymd = Trim(strField)
                    End If
                Else
                    '-- 개시일과 입내원일자가 달을때
                    If Trim(mRow.Item("gi_ibymd") & "") <> Trim(mRow.Item("gi_chymd") & "") Then
                        H0401.FirstIbymd = Trim(mRow.Item("gi_ibymd") & "")
                    End If
                End If
            End If
            lineString = lineString & HLeft(H0401.FirstIbymd, 8, False)

            '//개시일
            H0401.Gaesiil = Trim(mRow.Item("gi_chymd") & "")
            lineString = lineString & HLeft(H0401.Gaesiil, 8, False)

            '//보험자명
            H0401.Piboname = Trim(mRow.Item("gi_piboname") & "")
            lineString = lineString & HLeft(H0401.Piboname, 20, False)

            '//증번호
            H0401.Jungno = Trim(mRow.Item("gi_jungno") & "")
            lineString = lineString & HLeft(H0401.Jungno, 20, False)

            '//성명
            H0401.Suname = Trim(mRow.Item("gi_suname") & "")
            lineString = lineString & HLeft(H0401.Suname, 20, False)

            '//주민번호
            H0401.Jumin = Replace(DecryptValue(Trim(mRow.Item("gijumin") & ""), Trim(mRow.Item("gi_enctype") & "")), "-", "")
            ' The gijumin value is decrypted with the row's gi_enctype and its hyphens are
            ' removed, so it fits the 13-character field.
            lineString = lineString & HLeft(H0401.Jumin, 13, False)

            '//기관기호
            H0401.Kigan = Format(Val(mRow.Item("gi_kigan")), "000")
            lineString = lineString & HLeft(H0401.Kigan, 3, False)

            '//입내원일수
            H0401.Ilsu = Format(Val(mRow.Item("gi_ilsu")), "000")
            lineString = lineString & HLeft(H0401.Ilsu, 3, False)

            '//내원일
            H0401.Nawonil = Trim(mRow.Item("gi_naewonil") & "")
            ' Each "9" in the day string becomes "1" before the 31-character field is written, so
            ' "0900" becomes "0100".
            H0401.Nawonil = Replace(H0401.Nawonil, "9", "1")
            lineString = lineString & HLeft(H0401.Nawonil, 31, False)

            '//상병경로
            H0401.Gyungro = h0403Sang(1).Gyungro
            ' Route and result come from the first stored diagnosis, which is why the diagnoses
            ' are read before this record is built.
            lineString = lineString & HLeft(H0401.Gyungro, 2, False)

            '//상병결과
            H0401.Result = h0403Sang(1).Result
            lineString = lineString & HLeft(H0401.Result, 1, False)

            '//수가구분(2001.12 이후 삭제)
            H0401.Sugagubun = ""
            ' This field and the three after it are written as fixed blanks or zeros and are not
            ' read from gi.
            lineString = lineString & HLeft(H0401.Sugagubun, 1, False)

            '//보호자동반
            H0401.Bohoja = ""
            lineString = lineString & HLeft(H0401.Bohoja, 1, False)

            '//투약일수
            H0401.ToyakIlsu = "000"
            lineString = lineString & HLeft(H0401.ToyakIlsu, 3, False)

            '//초진횟수
            H0401.Chogto = "000"
            lineString = lineString & HLeft(H0401.Chogto, 3, False)

            '//총진료비-대상금액-요양급여비용총액
            H0401.Chong = Format(Val(mRow.Item("gi_chong")), "0000000000")
            ' Per-record amounts are zero-padded to ten digits, two fewer than the batch totals in
            ' H010.
            lineString = lineString & HLeft(H0401.Chong, 10, False)

            '//총진료비-대상금액-(본인부담금)본인부담총액
            H0401.Bon = Format(Val(mRow.Item("gi_bon")), "0000000000")
            lineString = lineString & HLeft(H0401.Bon, 10, False)

            '//총진료비-대상금액-업무상타수가연계 준용수가총금액
            H0401.Chung = Format(Val(mRow.Item("gi_chung")), "0000000000")
            lineString = lineString & HLeft(H0401.Chung, 10, False)

            '//총진료비-대상금액-장애인기금총액
            H0401.Kikum = Format(Val(mRow.Item("gi_jangkikum")), "0000000000")
            lineString = lineString & HLeft(H0401.Kikum, 10, False)

            '//총진료비-대상금액-대불금총액
            H0401.Daebul = Format(Val(mRow.Item("gi_daebulkum")), "0000000000")
            lineString = lineString & HLeft(H0401.Daebul, 10, False)

            '//정률부담-정률부담-요양급여비용총액
            H0401.BChong = Format(Val(mRow.Item("gi_bchong")), "0000000000")
            lineString = lineString & HLeft(H0401.BChong, 10, False)

            '//정률부담-정률부담금액총액
            H0401.chongKumak = Format(Val(mRow.Item("gi_chongkumak")), "0000000000")
            lineString = lineString & HLeft(H0401.chongKumak, 10, False)

            '//정률부담-명세서 작성기준
            '//자격+본인부담금액
            '//정액+본인부담금액
            '//환자부담기준
            H0401.BChung = Format(Val(mRow.Item("gi_bchung")), "0000000000")
            lineString = lineString & HLeft(H0401.BChung, 10, False)

            '//정률부담-명세서 작성기준
            '//환자부담금총액
            H0401.hChongKumak = "0000000000"
            '//2002.12월부터는 환자일부 부담금을 계산한다.
            If IsNumeric(Trim(mRow.Item("gi_etc5") & "")) = True Then H0401.hChongKumak = Format(Val(mRow.Item("gi_etc5")), "0000000000")
            ' gi_etc5 is used only when it is numeric; anything else leaves ten zeros.
            lineString = lineString & HLeft(H0401.hChongKumak, 10, False)

            '//총진료비-대상금액-약품비마진액
            H0401.drugMargin = Format(Val(mRow.Item("gi_drugmargin")), "0000000000")
            lineString = lineString & HLeft(H0401.drugMargin, 10, False)

            '//총진료비-대상금액-자격+본인총금액
            H0401.bhBonKumak = Format(Val(mRow.Item("gi_bhbonkumak")), "0000000000")
            lineString = lineString & HLeft(H0401.bhBonKumak, 10, False)

            '//+20090525011 총진료비-대상금액-자격+본인총금액
            If Trim(SAMVersion) >= "092" Then
                ' This ten-digit field is written only when SAMVersion is "092" or above, compared
                ' as text, so older versions produce shorter H040.1 lines.
                H0401.uchongKumak = Format(Val(mRow.Item("gi_achongkumak")), "0000000000")
                lineString = lineString & HLeft(H0401.uchongKumak, 10, False)
            End If

            fsH0401.WriteLine(lineString)

            lineString = ""

            '-----------------------------------------------------------------
            '------ 내역건자료 상병파일
            '-----------------------------------------------------------------
            i = UBound(h0403Sang, 1)
            ' i is reused as the count of stored diagnoses; index 0 is skipped, and each stored
            ' entry yields one H040.2 line in stored order.
            For iRow = 1 To i
                System.Windows.Forms.Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then Exit Sub

                lineString = ""

                '//청구번호
                H0402.ChungguNO = Trim(deR.dbYm) & Format(Val(strChunggu), "0000")
                lineString = lineString & HLeft(H0402.ChungguNO, 10, False)

                '//일련번호
                H0402.Ilyun = Format(Val(mRow.Item("gi_ilyun")), "00000")
                lineString = lineString & HLeft(H0402.Ilyun, 5, False)

                '//상병분류구분
                H0402.skGubun = Trim(h0403Sang(iRow).skGubun)
                lineString = lineString & HLeft(H0402.skGubun, 1, False)

                '// 상병코드
                H0402.skCode = Trim(h0403Sang(iRow).skCode)
                lineString = lineString & HLeft(H0402.skCode, 6, False)

                '//주상병, 부상병 및 합병증
                H0402.Kwamok = Trim(h0403Sang(iRow).Kwamok)
                lineString = lineString & HLeft(H0402.Kwamok, 2, False)

                '//문서구분
                H0402.docType = Trim(h0403Sang(iRow).docType)
                lineString = lineString & HLeft(H0402.docType, 1, False)

                '//문서명호
                H0402.docMeonheo = Trim(h0403Sang(iRow).docMeonheo)
                lineString = lineString & HLeft(H0402.docMeonheo, 10, False)

                fsH0402.WriteLine(lineString)
            Next iRow

            '---------------------------------------------------------------------
            '-- 3. 내역건약품파일
            '---------------------------------------------------------------------
            lineString = ""
            ' Drug lines leave out gn_yakgu '0' and keep only gn_hcode values sorting below '20'
            ' as text.
            strField = " SELECT * FROM gn" + deR.dbGFile + " "
            strField += ControlChars.CrLf & " WHERE gn_week = '" & mRow.Item("gi_week") & "' "
            strField += ControlChars.CrLf & " AND gn_saup = '" & mRow.Item("gi_saup") & "' "
            strField += ControlChars.CrLf & " AND gn_weibgu = '" & mRow.Item("gi_weibgu") & "'  "

            strField += ControlChars.CrLf & " AND gn_chart = '" & mRow.Item("gi_chart") & "' "
            strField += ControlChars.CrLf & " AND gn_yuhyung = '" & mRow.Item("gi_yuhyung") & "' "
            strField += ControlChars.CrLf & " AND gn_ackgubun = '" & mRow.Item("gi_ackgubun") & "' "
            strField += ControlChars.CrLf & " AND gn_inymd = '" & mRow.Item("gi_inymd") & "' "
            strField += ControlChars.CrLf & " AND gn_gidup = " & mRow.Item("gi_dup") & " "

            strField += ControlChars.CrLf & " AND gn_yakgu <> '0' "
            strField += ControlChars.CrLf & " AND gn_hcode < '20' "
            strField += ControlChars.CrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

            dt = My_SELECT(myCon, strField, deR.dbGDbName)

            ' A gi row with no drug rows writes nothing to H040.3; the treatment and material
            ' sections below behave the same way.
            If dt.Rows.Count > 0 Then
                For Each sRow As DataRow In dt.Rows()
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub

                    lineString = ""

                    '//청구번호
                    H0403.ChungguNO = Trim(deR.dbYm) & Format(Val(strChunggu), "0000")
                    lineString = lineString & HLeft(H0403.ChungguNO, 10, False)

                    '//일련번호
                    H0403.Ilyun = Format(Val(mRow.Item("gi_ilyun")), "00000")
                    lineString = lineString & HLeft(H0403.Ilyun, 5, False)

                    ' A numeric category is padded to two digits, so "3" becomes "03"; a
                    ' non-numeric one is written as it stands.
                    If IsNumeric(sRow.Item("gn_ehcode")) = True Then
                        H0403.hCode = Format(Val(Trim(sRow.Item("gn_ehcode") & "")), "00")
                    Else
                        H0403.hCode = Trim(sRow.Item("gn_ehcode") & "")
                    End If

                    '//대분류
                    lineString = lineString & HLeft(H0403.hCode, 2, False)

                    '//중분류
                    H0403.mCode = Format(Val(Trim(sRow.Item("gn_emcode") & "")), "00")
                    lineString = lineString & HLeft(H0403.mCode, 2, False)

                    '//- + 순번
                    H0403.LineNO = Format(Val(sRow.Item("gn_dup")), "0000")
                    lineString = lineString & HLeft(H0403.LineNO, 4, False)

                    '//약구분
                    H0403.Yakgu = Trim(sRow.Item("gn_yakgu") & "")
                    lineString = lineString & HLeft(H0403.Yakgu, 1, False)

                    '//약품코드
                    H0403.Code = Trim(sRow.Item("gn_ycode") & "")
                    lineString = lineString & HLeft(H0403.Code, 9, False)

                    '//단가
                    If UCase(SAMVersion) >= "091" Then
                        ' The unit price keeps two decimals and drops the point. From "091" on,
                        ' 123.456 formats as "0000000123.46" and becomes the 12 digits
                        ' "000000012346"; older versions produce 10 digits.
                        H0403.Danga = Replace(Format(Val(sRow.Item("gn_danga")), "0000000000.00"), ".", "")
                        lineString = lineString & HLeft(H0403.Danga, 12, False)
                    Else
                        H0403.Danga = Replace(Format(Val(sRow.Item("gn_danga")), "00000000.00"), ".", "")
                        lineString = lineString & HLeft(H0403.Danga, 10, False)
                    End If

                    '// 일투, 횟수, 토야투여량 계산
                    Dim xIlto As Double = sRow.Item("gn_ilto")
                    ' These three values are read without Val and rely on implicit conversion
                    ' under Option Strict Off.
                    Dim xHaesu As Integer = sRow.Item("gn_haesu")
                    Dim xToyak As Double = sRow.Item("gn_toyak")

                    '//일투여량
                    H0403.Ilto = "0000100"
                    ' These defaults stay when no branch below overrides them: "0000100" is 1.00
                    ' and "000010000" is 1.0000 with the implied decimal point.
                    H0403.hToyak = "000010000"
                    ' For yakgu "3" or "4", gn_toyak times gn_haesu is compared with gn_ilto. If
                    ' the product is smaller, gn_ilto becomes the total and the daily field keeps
                    ' its default; otherwise gn_haesu fills the daily field and gn_toyak the
                    ' total. For example, toyak 1, haesu 3 and ilto 5 give 3 < 5, so the total
                    ' becomes "000050000".
                    If Trim(H0403.Yakgu) = "3" Or Trim(H0403.Yakgu) = "4" Then
                        '//전문정액 사용전에는 데이터 전체가 입력되어 있기때문에 계산을 아래와 같이 필요...
                        If xToyak * xHaesu < xIlto Then
                            '// 전문/정액 사용조건 신설후 데이터....
                            H0403.hToyak = Replace(Format(Val(sRow.Item("gn_ilto")), "00000.0000"), ".", "")
                        Else
                            '// 전문/정액 사용조건 신설전 데이터....
                            H0403.Ilto = Replace(Format(Val(sRow.Item("gn_haesu")), "00000.00"), ".", "") '//일투여량
                            H0403.hToyak = Replace(Format(Val(sRow.Item("gn_toyak")), "00000.0000"), ".", "")
                        End If
                    Else
                        '//전문/정액에 포함되지 않는 항목은 약품비에 대한 총액을 입력.....
                        ' 단, 약품비 산출시 소수점 이하 둘째자리에서 사사오입 한다.
                        H0403.Ilto = Replace(Format(Val(sRow.Item("gn_ilto")), "00000.00"), ".", "")      '//일투여량
                    End If

                    '//일투여 단위
                    H0403.Chongto = Format(Val(sRow.Item("gn_chongto")), "000")
                    ' Other yakgu values take gn_ilto as seven digits with two implied decimals
                    ' (2.5 becomes "0000250") and keep the default total. Ilto, Chongto and hToyak
                    ' are written in that order only after all three are set.
                    lineString = lineString & HLeft(H0403.Ilto, 7, False)

                    '//총투약일수
                    lineString = lineString & HLeft(H0403.Chongto, 3, False)

                    '//총투여량
                    lineString = lineString & HLeft(H0403.hToyak, 9, False)

                    '//금액
                    H0403.Kumak = Format(Val(sRow.Item("gn_kumak")), "0000000000")
                    lineString = lineString & HLeft(H0403.Kumak, 10, False)

                    '//약품비
                    H0403.mDanga = Format(Val(sRow.Item("gn_mdanga")), "0000000000")
                    lineString = lineString & HLeft(H0403.mDanga, 10, False)

                    '// 2014 추가 약품 Magin
                    H0403.drugMargin = Format(Val(sRow.Item("gn_drugmargin")), "0000000000")
                    lineString = lineString & HLeft(H0403.drugMargin, 10, False)

                    '//청구년월
                    H0403.Ymd = Trim(sRow.Item("gn_ymd") & "")
                    lineString = lineString & HLeft(H0403.Ymd, 8, False)

                    H0403.docType = Trim(sRow.Item("gn_etc4") & "")
                    lineString = lineString & HLeft(H0403.docType, 1, False)

                    H0403.docMeonheo = Trim(sRow.Item("gn_etc5") & "")
                    ' gn_etc5 fills a 100-character field.
                    lineString = lineString & HLeft(H0403.docMeonheo, 100, False)

                    fsH0403.WriteLine(lineString)
                Next sRow
            End If

            '---------------------------------------------------------------------
            '-- 4. 내역건 치료및수술투약상세파일
            '---------------------------------------------------------------------
            dt = Nothing
            strField = " SELECT * FROM ge" + deR.dbGFile + " "

            ' Treatment lines use the same gi key and are ordered by date, gyobu and dup.
            strField += ControlChars.CrLf & " WHERE ge_week = '" & mRow.Item("gi_week") & "' "
            strField += ControlChars.CrLf & " AND ge_saup = '" & mRow.Item("gi_saup") & "' "
            strField += ControlChars.CrLf & " AND ge_weibgu = '" & mRow.Item("gi_weibgu") & "' "
            strField += ControlChars.CrLf & " AND ge_chart = '" & mRow.Item("gi_chart") & "' "
            strField += ControlChars.CrLf & " AND ge_yuhyung = '" & mRow.Item("gi_yuhyung") & "' "
            strField += ControlChars.CrLf & " AND ge_ackgubun = '" & mRow.Item("gi_ackgubun") & "' "
            strField += ControlChars.CrLf & " AND ge_inymd = '" & mRow.Item("gi_inymd") & "' "
            strField += ControlChars.CrLf & " AND ge_gidup = " & mRow.Item("gi_dup") & " "

            strField += ControlChars.CrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

            dt = My_SELECT(myCon, strField, deR.dbGDbName)

            If dt.Rows.Count > 0 Then
                For Each sRow As DataRow In dt.Rows
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub

                    lineString = ""

                    '//청구번호
                    H0404.ChungguNO = Trim(deR.dbYm) & Format(Val(strChunggu), "0000")
                    lineString = lineString & HLeft(H0404.ChungguNO, 10, False)

                    '//일련번호
                    H0404.Ilyun = Format(Val(mRow.Item("gi_ilyun")), "00000")
                    lineString = lineString & HLeft(H0404.Ilyun, 5, False)

                    '//약품투약일+행위코드
                    H0404.Gyobu = Trim(sRow.Item("ge_ymd") & "") & Format(Val(sRow.Item("ge_gyobu") & ""), "00000")
                    ' ge_ymd is followed by ge_gyobu padded to five digits (12 adds "00012"),
                    ' which gives 13 characters when ge_ymd has eight.
                    lineString = lineString & HLeft(H0404.Gyobu, 13, False)

                    '//투약일수
                    H0404.Ilsu = Format(Val(sRow.Item("ge_ilsu")), "000")
                    lineString = lineString & HLeft(H0404.Ilsu, 3, False)

                    '//조제횟수
                    H0404.Jojehaesu = Format(Val(sRow.Item("ge_jojehaesu")), "00")
                    lineString = lineString & HLeft(H0404.Jojehaesu, 2, False)

                    '//일 + 순번
                    H0404.LineNO = Format(Val(sRow.Item("ge_dup")), "0000")
                    lineString = lineString & HLeft(H0404.LineNO, 4, False)

                    '//약구분
                    H0404.Yakgu = Trim(sRow.Item("ge_yakgu") & "")
                    lineString = lineString & HLeft(H0404.Yakgu, 1, False)

                    '//약품코드
                    H0404.Code = Trim(sRow.Item("ge_ycode") & "")
                    lineString = lineString & HLeft(H0404.Code, 9, False)

                    '//일투여량
                    H0404.hToyak = Replace(Format(Val(sRow.Item("ge_ilto")), "00000.0000"), ".", "")
                    ' The daily dose keeps four decimals without the point, so 0.5 becomes
                    ' "000005000".
                    lineString = lineString & HLeft(H0404.hToyak, 9, False)

                    '//일투여횟수
                    H0404.Haesu = Format(Val(sRow.Item("ge_haesu")), "00")
                    lineString = lineString & HLeft(H0404.Haesu, 2, False)

                    '//총투여일수
                    H0404.Chongto = Format(Val(sRow.Item("ge_chongto")), "000")
                    lineString = lineString & HLeft(H0404.Chongto, 3, False)

                    '//보건행위 산정구분 (1.필, 2.선택, 3.임의)
                    H0404.bonGubun = Trim(sRow.Item("ge_etc2") & "")
                    lineString = lineString & HLeft(H0404.bonGubun, 1, False)

                    fsH0404.WriteLine(lineString)
                Next sRow
            End If

            '---------------------------------------------------------------------
            '-- 5. 내역건 특수재료파일
            '---------------------------------------------------------------------
            dt = Nothing
            strField = " SELECT * FROM gc" + deR.dbGFile + " "
            strField += ControlChars.CrLf & " WHERE gc_week = '" & mRow.Item("gi_week") & "' "
            strField += ControlChars.CrLf & " AND gc_saup = '" & mRow.Item("gi_saup") & "' "
            strField += ControlChars.CrLf & " AND gc_weibgu = '" & mRow.Item("gi_weibgu") & "' "
            strField += ControlChars.CrLf & " AND gc_chart = '" & mRow.Item("gi_chart") & "' "
            strField += ControlChars.CrLf & " AND gc_yuhyung = '" & mRow.Item("gi_yuhyung") & "' "
            strField += ControlChars.CrLf & " AND gc_ackgubun = '" & mRow.Item("gi_ackgubun") & "' "
            strField += ControlChars.CrLf & " AND gc_inymd = '" & mRow.Item("gi_inymd") & "' "
            strField += ControlChars.CrLf & " AND gc_gidup = " & mRow.Item("gi_dup") & " "

            '//특수재료내역은 2008년 12월 부터 적용하기 때문에
            '//2008년 12월 미만은 기존방법으로 Query
            If Trim(deR.dbYm) < "200901" Then
                ' For claim months sorting before the cut-off, only gc_spgubun '1' rows are
                ' selected; later months send every class.
                strField += ControlChars.CrLf & " AND gc_spgubun = '1' "
            End If

            strField += ControlChars.CrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

            dt = My_SELECT(myCon, strField, deR.dbGDbName)

            If dt.Rows.Count > 0 Then
                For Each sRow As DataRow In dt.Rows
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub

                    lineString = ""

                    '//청구번호
                    H0405.ChungguNO = Trim(deR.dbYm) & Format(Val(strChunggu), "0000")
                    lineString = lineString & HLeft(H0405.ChungguNO, 10, False)

                    '//일련번호
                    H0405.Ilyun = Format(Val(mRow.Item("gi_ilyun")), "00000")
                    lineString = lineString & HLeft(H0405.Ilyun, 5, False)

                    '//구분
                    H0405.spGubun = Trim(sRow.Item("gc_spgubun") & "")
                    lineString = lineString & HLeft(H0405.spGubun, 1, False)

                    '//행위코드
                    H0405.Gyobu = ""
                    ' The behaviour code from gc_etc1 is written only for classes "3" and "4";
                    ' every other class sends blank.
                    If Trim(H0405.spGubun) = "3" Or Trim(H0405.spGubun) = "4" Then H0405.Gyobu = Trim(sRow.Item("gc_etc1") & "")
                    lineString = lineString & HLeft(H0405.Gyobu, 13, False)

                    '//순서번호
                    H0405.LineNO = "0000"
                    ' The order number from gc_gndup is used only for classes "2" and "3"; the
                    ' others send "0000".
                    If Trim(H0405.spGubun) = "2" Or Trim(H0405.spGubun) = "3" Then H0405.LineNO = Format(Val(sRow.Item("gc_gndup")), "0000")
                    lineString = lineString & HLeft(H0405.LineNO, 4, False)

                    '//식약청코드
                    H0405.spCode = Trim(sRow.Item("gc_spcode") & "")
                    lineString = lineString & HLeft(H0405.spCode, 5, False)

                    '//처방전교부번호
                    H0405.Chamgo = Replace(Trim(sRow.Item("gc_chamgo") & ""), Chr(13) & Chr(10), " ")
                    ' CR LF pairs become spaces, so the 700-character remark stays on the single
                    ' line that WriteLine ends.
                    lineString = lineString & HLeft(H0405.Chamgo, 700, False)

                    fsH0405.WriteLine(lineString)
                Next sRow
            End If

            dt = Nothing

            ' Share of gi rows done, rounded by CLng to the even value on a tie: 1 of 8 rows gives
            ' 12.5 and shows "12%".
            cBar.ProgressText = CLng((jProgress / iTotCnt) * 100) & "%"
        Next

        dt = Nothing

        ' Reached only when every gi row was processed; the exits inside the loop leave the bar
        ' visible.
        Me.cBar.Visible = False

        ' The detail files are closed on every path out of the loop. ediEnding is set after they are closed.
        Finally
        fsH0401.Close()
        fsH0402.Close()
        fsH0403.Close()
        fsH0404.Close()
        fsH0405.Close()
        End Try

        ' Set only after the loop has run to its end and the Finally has closed the five detail
        ' files.
        ediEnding = True

        Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
    End Sub


End Class
