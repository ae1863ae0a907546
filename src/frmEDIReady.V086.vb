' Builds the EDI claim files for a fixed-rate psychiatric medical-aid claim, category "05", from
' the prepared gt, gi, gs, gn, ge and gc tables. Claim numbering and count checks come first, and
' then a single header record is written to H010 from the summed totals. Every statement row in gi
' then adds one H0401 line plus its diagnosis, treatment, special-item and remark lines to H040.1
' through H040.5, all keyed by the same claim number and gi_ilyun. The deR and WKSREC settings
' drive each branch. ediEnding becomes True only after the whole run completes.
Imports cspModCommon

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SAMVersion fills both version fields of the header, and Yoyangkiho goes into every header
    ''' and statement record. ediEnding is reset to False on entry and set to True only at the very
    ''' end, so every early Exit Sub, including a cancel through subFormEnd, leaves it False for the
    ''' caller.
    ''' </summary>
    Private Sub V086NpReady(ByVal SAMVersion As String, ByVal Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)
        Dim txtFormHead As String
        Dim wSql As String
        Dim dt As DataTable
        Dim ksubDt As DataTable

        '정신과 EDI 준비작업 수행 변수
        Dim ChungguNo1 As String
        Dim TFileName As String, SFileName As String, GFileName As String, GyFileName As String, JFileName As String
        ' Each record object is created once and reused. Every field written is reassigned for
        ' each line, so no value carries over from an earlier statement, except H010.HyungTae and
        ' H0401.Soesikno when dbWeibgu is neither "1" nor "2".
        Dim H010 As modEDIStructure.H010V085
        H010 = New modEDIStructure.H010V085
        Dim H0401 As modEDIStructure.H0401V085
        H0401 = New modEDIStructure.H0401V085
        Dim H0402 As modEDIStructure.H0402V086
        H0402 = New modEDIStructure.H0402V086
        Dim H0403 As modEDIStructure.H0403V086
        H0403 = New modEDIStructure.H0403V086
        Dim H0404 As modEDIStructure.H0404V082
        H0404 = New modEDIStructure.H0404V082
        Dim H0405 As modEDIStructure.H0405V068
        H0405 = New modEDIStructure.H0405V068

        ' Holds the diagnoses accepted for the current statement, starting at index 1. Index 0
        ' stays unused after each reset, and ArrSang(1) is always the main diagnosis used for the
        ' route and result fields of H0401.
        Dim ArrSang() As modEDIStructure.SangV086


        Dim RowGaesu As Long
        Dim MaxRowGaesu As Long
        Dim SanghaeChk As Boolean
        Dim Tgubun As String
        Dim ArrCount As Integer
        Dim ChkSang As Long
        Dim ChkBuga As Long
        Dim chkskGubun As String

        Dim strClaimno As String

        '2013년부터 적용	
        Dim chasuRecord As New cspCalculateStructure.clsCalculateStructure.chasuRecord

        ' Set before any work so that a failed IlyunAdd or GunsuCheck reports "not finished" to
        ' the caller.
        ediEnding = False

        ' IlyunAdd and ChungNoSave run in this order before anything is written, so a claim number
        ' is already reserved even if a later check stops the run.
        If IlyunAdd("05", "") = False Then Exit Sub

        cBar.IsRunning = True
        cBar.Visible = True

        ' Logs the steps around ChungNoSave so the returned claim number appears in the error log.
        ErrLog2("ChungNoSave", False)

        ' ChungguNo1 supplies the last four digits of every ChungguNO in all six files. It is
        ' fetched once, so every record in this run shares the same claim number.
        ChungguNo1 = ChungNoSave("05", "", chasuRecord)

        ErrLog2("ChungNoSave==" & ChungguNo1, False)

        lblinfo.Text = "의료급여 정신과 정액 EDI 준비작업"

        ' GunsuCheck returns a status string. A leading "N" stops the run, and the message shown
        ' is the text from the third character on.
        txtFormHead = GunsuCheck("05", "")
        If Strings.Left(txtFormHead, 1) = "N" Then
            Msg(Mid(txtFormHead, 3), MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        '10자리 암호화 파일 File make
        ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        '요양기관 기본사항 만들기
        TFileName = EDISendDir & "H010"
        ' All output files are opened in overwrite mode with the Korean ks_c_5601-1987 code page.
        ' H010 is truncated here, before the totals query runs, so an empty result leaves an empty
        ' H010 behind.
        Dim sFile As New IO.StreamWriter(TFileName, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        '합계금액을 구하여 처리하기
        wSql = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak) AS gttoyak, "
        wSql += vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu) AS gtilsu, "
        wSql += vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt) AS gtcnt, "
        wSql += vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong) AS gtchong, "
        wSql += vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon) AS gtbon, "
        wSql += vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung) AS gtchung, "
        wSql += vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum) AS gtkikum, "
        wSql += vbCrLf & " SUM(gt_sang) AS gtsang, "
        wSql += vbCrLf & " SUM(gt_chachung) AS gtchachung, "
        wSql += vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
        wSql += vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_bhbonkumak) AS gtbhbonkumak "
        wSql += vbCrLf & " FROM gt" & deR.dbGFile & "  "
        wSql += vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        wSql += vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        wSql += vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "

        ' An aggregate query always returns one row. When no gt rows match, the sums come back as
        ' DBNull, so the gtcnt null test is the real "no data" check.
        dt = My_SELECT(myCon, wSql, deR.dbGDbName)
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)("gtcnt")) Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            dt = Nothing
            sFile.Close()
            Exit Sub
        End If

        Dim drs() As DataRow
        drs = dt.Select()

        txtFormHead = ""

        ' The header is built by appending each field through HLeft with a width that matches its
        ' Format mask. The order of these appends is the record layout, so moving or resizing any
        ' field shifts every later field.
        H010.Version = Trim(SAMVersion)
        txtFormHead = txtFormHead & HLeft(H010.Version, 3, False)
        H010.MVersion = Trim(SAMVersion)
        txtFormHead = txtFormHead & HLeft(H010.MVersion, 3, False)

        ' The claim number is the claim year-month followed by the reserved number padded to four
        ' digits. For example, "201501" with ChungguNo1 "7" gives "2015010007", which fills the
        ' 10-character field.
        H010.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNo1), "0000")
        txtFormHead = txtFormHead & HLeft(H010.ChungguNO, 10, False)

        H010.Seosikno = "H011"
        txtFormHead = txtFormHead & HLeft(H010.Seosikno, 4, False)

        H010.Yoyangkiho = Yoyangkiho
        txtFormHead = txtFormHead & HLeft(H010.Yoyangkiho, 8, False)

        H010.SusinSite = "1"
        txtFormHead = txtFormHead & HLeft(H010.SusinSite, 1, False)

        H010.BohumGubun = WKSREC(deR.dbSaup).Boho
        txtFormHead = txtFormHead & HLeft(H010.BohumGubun, 1, False)

        ' deR.dbChunggu is a one-character sequence code. "0" is written as blank in the header.
        H010.Chunggu = deR.dbChunggu        '차수

        If Trim(H010.Chunggu) = "0" Then
            '차수(최근차수 -1)를 넘지 않아야	
            H010.Chunggu = ""
        End If

        txtFormHead = txtFormHead & HLeft(H010.Chunggu, 1, False)

        H010.WeekDanwi = deR.dbWeek
        txtFormHead = txtFormHead & HLeft(H010.WeekDanwi, 1, False)

        '진료구분(입원정신과 정액 : 5)	
        H010.JinryoGu = "5"
        txtFormHead = txtFormHead & HLeft(H010.JinryoGu, 1, False)

        ' Jinryobunya is appended only when HanLocalYn is set. Otherwise no character is written,
        ' so the header is one character shorter and every later field starts one position
        ' earlier.
        H010.Jinryobunya = ""
        If WSREC.HanLocalYn = True Then
            H010.Jinryobunya = "1"
            txtFormHead = txtFormHead & HLeft(H010.Jinryobunya, 1, False)
        End If

        ' Form type: inpatient ("1") gives "5" when dbGubun is "P" (case-insensitive) and "3"
        ' otherwise. Outpatient ("2") gives "4". The same split chooses H042, H040 or H041 for
        ' each statement later.
        If Trim(deR.dbWeibgu) = "1" Then
            '입원일 경우				
            If UCase(Trim(deR.dbGubun)) = "P" Then
                H010.HyungTae = "5"
            Else
                H010.HyungTae = "3"
            End If
        ElseIf Trim(deR.dbWeibgu) = "2" Then
            H010.HyungTae = "4"
        End If
        txtFormHead = txtFormHead & HLeft(H010.HyungTae, 1, False)

        H010.Jinym = deR.dbYm
        txtFormHead = txtFormHead & HLeft(H010.Jinym, 6, False)

        ' Val turns the summed value into a number, and Format pads it with zeros. For example, 37
        ' statements become "000037". A value wider than the mask is not cut here, so its width
        ' then depends on HLeft.
        H010.Gensu = Format(Val(drs(0).Item("gtcnt")), "000000")
        txtFormHead = txtFormHead & HLeft(H010.Gensu, 6, False)

        H010.Chong = Format(Val(drs(0).Item("gtChong")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.Chong, 12, False)

        H010.Bon = Format(Val(drs(0).Item("gtBon")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.Bon, 12, False)

        H010.Sang = Format(Val(drs(0).Item("gtsang")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.Sang, 12, False)

        H010.Chung = Format(Val(drs(0).Item("gtChung")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.Chung, 12, False)

        H010.Jiwon = Format(Val(drs(0).Item("GtJiwon")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.Jiwon, 12, False)

        '기금수납금액(12)
        H010.Kikum = Format(Val(drs(0).Item("gtkikum")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.Kikum, 12, False)

        '차상위기금
        H010.chongKumak = Format(Val(drs(0).Item("gtchongkumak")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.chongKumak, 12, False)

        '차상위 본인
        H010.BChung = Format(Val(drs(0).Item("gtbchung")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.BChung, 12, False)

        '차상위超 2종 급여 본인부담금	
        H010.aChongKumak = "000000000000"
        txtFormHead = txtFormHead & HLeft(H010.aChongKumak, 12, False)

        '의약분업의약품관리료	
        H010.bhBonKumak = Format(Val(drs(0).Item("gtbhbonkumak")), "000000000000")
        txtFormHead = txtFormHead & HLeft(H010.bhBonKumak, 12, False)



        H010.Sililsu = "000000"
        txtFormHead = txtFormHead & HLeft(H010.Sililsu, 6, False)

        H010.Doctorcnt = "0000"
        txtFormHead = txtFormHead & HLeft(H010.Doctorcnt, 4, False)

        H010.Chajisu = "00000000"
        txtFormHead = txtFormHead & HLeft(H010.Chajisu, 8, False)

        H010.Chachung = "000000000000"
        txtFormHead = txtFormHead & HLeft(H010.Chachung, 12, False)

        H010.Chungymd = deR.dbCymd
        txtFormHead = txtFormHead & HLeft(H010.Chungymd, 8, False)

        H010.Chungname = WKSREC(deR.dbSaup).Daepyo
        txtFormHead = txtFormHead & HLeft(H010.Chungname, 20, False)

        H010.Damdang = WKSREC(deR.dbSaup).ChungName
        txtFormHead = txtFormHead & HLeft(H010.Damdang, 20, False)

        ' Only the first six digits of the contact's ID number are kept after removing hyphens,
        ' and seven zeros are appended to fill the 13-character field.
        H010.Damdangjumin = Strings.Left(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6) & "0000000"
        txtFormHead = txtFormHead & HLeft(H010.Damdangjumin, 13, False)

        H010.SeunginNo = WKSREC(deR.dbSaup).kSetup14
        txtFormHead = txtFormHead & HLeft(H010.SeunginNo, 35, False)

        H010.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
        txtFormHead = txtFormHead & HLeft(H010.Daehang, 5, False)


        ' When dbChamgo is Nothing, a single Chr(0) is passed to HLeft for the 1750-character
        ' remark field instead of an empty string.
        If deR.dbChamgo Is Nothing Then
            H010.Chamgo = ""
            txtFormHead = txtFormHead & HLeft(Chr(0), 1750, False)
        Else
            H010.Chamgo = deR.dbChamgo
            txtFormHead = txtFormHead & HLeft(H010.Chamgo, 1750, False)
        End If

        dt = Nothing

        ' The header is written as one line and its file is closed right away. Detail files are
        ' opened only after the statement query confirms there is data.
        sFile.WriteLine(txtFormHead)
        sFile.Close()

        txtFormHead = ""

        '상병내역--------------------------------------------------------------------------------------------------------------
        wSql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
        wSql += vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        wSql += vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        wSql += vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        ' This is a string comparison on dbWeek, so any week value sorting at or above "0" orders
        ' by chart first. Other values put gi_jy ahead of the chart. The row order decides the
        ' order of records in every detail file.
        If Trim(deR.dbWeek) >= "0" Then
            wSql = wSql & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd, gi_ackgubun ASC, gi_dup ASC "
        Else
            wSql = wSql & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If


        ' MaxRowGaesu is the divisor for the progress percentage and must be set before the loop
        ' starts.
        dt = My_SELECT(myCon, wSql, deR.dbGDbName)
        MaxRowGaesu = dt.Rows.Count

        If dt.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            dt = Nothing
            Exit Sub
        End If

        ' Target files: H040.1 gets the H0401 statements, H040.2 the H0402 diagnoses, H040.3 the
        ' H0403 treatment lines, H040.4 the H0404 special items, and H040.5 the H0405 remarks.
        GFileName = EDISendDir & "H040.1"
        GyFileName = EDISendDir & "H040.2"
        SFileName = EDISendDir & "H040.3"
        JFileName = EDISendDir & "H040.4"
        TFileName = EDISendDir & "H040.5"

        '개인별 명세세
        Dim gFile As New IO.StreamWriter(GFileName, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        '개인별 상병내역
        Dim gyFile As New IO.StreamWriter(GyFileName, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        '전문내역
        Dim sFile1 As New IO.StreamWriter(SFileName, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))


        '진료내역
        Dim jFile As New IO.StreamWriter(JFileName, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        Dim tfile1 As New IO.StreamWriter(TFileName, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ' The Finally block closes all five detail writers on every exit from the loop, including
        ' the Exit Sub paths for cancellation or missing diagnoses. Those exits skip setting
        ' ediEnding.
        Try
        RowGaesu = 0

        For Each dRow As DataRow In dt.Rows

            ' DoEvents lets pending window messages run during the long loop. subFormEnd is
            ' checked right after it, here and inside each inner loop, so cancellation takes
            ' effect between records.
            System.Windows.Forms.Application.DoEvents()

            If _frmChungGu.subFormEnd = True Then
                Exit Sub
            End If

            RowGaesu = RowGaesu + 1

            txtFormHead = ""

            '상병내역(H0402)-----------------------------------------------------------------------------------------------
            '상병내역(sub)로직 처리
            wSql = " SELECT * FROM gs" & deR.dbGFile & " "
            wSql += vbCrLf & " WHERE gs_week = '" & Trim(dRow.Item("gi_week") & "") & "' "
            wSql += vbCrLf & " AND gs_saup = '" & Trim(dRow.Item("gi_saup") & "") & "' "
            wSql += vbCrLf & " AND gs_weibgu = '" & Trim(dRow.Item("gi_weibgu") & "") & "' "
            wSql += vbCrLf & " AND gs_chart = '" & Trim(dRow.Item("gi_chart") & "") & "' "
            wSql += vbCrLf & " AND gs_yuhyung = '" & Trim(dRow.Item("gi_yuhyung") & "") & "' "
            wSql += vbCrLf & " AND gs_ackgubun = '" & Trim(dRow.Item("gi_ackgubun") & "") & "' "
            wSql += vbCrLf & " AND gs_inymd = '" & Trim(dRow.Item("gi_inymd") & "") & "' "
            wSql += vbCrLf & " AND gs_gidup = " & dRow.Item("gi_dup") & " "
            wSql += vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "

            ksubDt = My_SELECT(myCon, wSql, deR.dbGDbName)
            ' A statement with no diagnoses stops the whole run, because ArrSang(1) is required
            ' for the H0401 route and result fields.
            If ksubDt.Rows.Count = 0 Then
                Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                ksubDt = Nothing
                Exit Sub
            End If
            ' Erase followed by ReDim Preserve ArrSang(0) leaves one empty slot at index 0.
            ' Entries added below start at index 1, and UBound later gives the number accepted.
            Erase ArrSang
            ReDim Preserve ArrSang(0)

            ArrCount = 0
            ChkSang = 0
            ChkBuga = 0

            For Each dRow1 As DataRow In ksubDt.Rows

                System.Windows.Forms.Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then
                    Exit Sub
                End If


                SanghaeChk = False

                '상병구분은 명세서구분에 의해서 결정된다(입, 외)와 동일				
                chkskGubun = Trim(dRow1.Item("gs_skgubun") & "")
                ' Any category other than "3" is renumbered by position. The first accepted entry
                ' becomes main "1" and the rest become "2". For example, stored categories 1, 1, 2
                ' are written as 1, 2, 2.
                If Trim(chkskGubun) <> "3" Then
                    '입원이나 수진자
                    If ArrCount = 0 Then
                        chkskGubun = "1"
                    Else
                        chkskGubun = "2"
                    End If
                End If


                '상병구분(입원, 내원만 가능)
                Select Case Trim(chkskGubun)
                    Case "1"
                        SanghaeChk = True
                    Case "2"
                        SanghaeChk = True
                        ChkSang = ChkSang + 1       '주상병이 2개 이상 체크됨(체크 :(주, 부가), 체크 : (부, 부가))
                    Case "3"
                        SanghaeChk = True
                        ChkBuga = ChkBuga + 1       '주상병이 2개 이상 체크됨(체크 :(주, 부가), 체크 : (부, 부가))
                    Case Else
                        Msg(Trim(dRow.Item("gi_suname") & "") & "(" & Trim(dRow.Item("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!", MessageBoxButtons.OK, 1, "")
                        dt = Nothing
                        ksubDt = Nothing
                        Exit Sub
                End Select

                ' At most 29 diagnoses of category "2" and 10 of category "3" are kept. Once a
                ' counter would pass its limit, it is held at the limit and the row is dropped
                ' without advancing ArrCount, so later rows of the other category can still be
                ' accepted.
                If ChkSang > 29 Then
                    '청구SW 데이터 오류수정(상병이 부상병 1-29-10(입원), 1-9-10(외래) 초과시 오류처리)	
                    ChkSang = 29
                    SanghaeChk = False
                End If


                If ChkBuga > 10 Then
                    '청구SW 데이터 오류수정(상병이 부상병 1-29-10(입원), 1-9-10(외래) 초과시 오류처리)	
                    ChkBuga = 10
                    SanghaeChk = False
                End If


                If SanghaeChk = True Then
                    ArrCount = ArrCount + 1
                    ' ArrCount is raised before this check, so a 41st accepted entry ends the loop
                    ' without being stored, leaving at most 40 entries.
                    If ArrCount > 40 Then
                        Exit For
                    End If

                    ReDim Preserve ArrSang(ArrCount)

                    ArrSang(ArrCount).skGubun = chkskGubun
                    ' Dots are removed from the diagnosis code before it is fitted to six
                    ' characters. For example, "F20.0" becomes "F200".
                    ArrSang(ArrCount).skCode = HLeft(Replace(Trim(dRow1.Item("gs_skcode") & ""), ".", ""), 6, False)
                    ArrSang(ArrCount).Specialcode = Trim(dRow1.Item("gs_specialcode") & "")
                    ArrSang(ArrCount).Sanghae = Trim(dRow1.Item("gs_sanghae") & "")
                    ArrSang(ArrCount).Susul = Trim(dRow1.Item("gs_susul") & "")
                    ArrSang(ArrCount).Kwamok = Trim(dRow1.Item("gs_kwamok") & "")
                    ArrSang(ArrCount).Skymd = Trim(dRow1.Item("gs_ymd") & "")
                    ArrSang(ArrCount).Fill = ""
                    ' The route is the arrival route followed by the admission route, joined
                    ' without a separator, and written later as two characters.
                    ArrSang(ArrCount).Gyungro = Trim(dRow1.Item("gs_chakgyungro") & "") & Trim(dRow1.Item("gs_ibgyungro") & "")

                    ArrSang(ArrCount).Result = Trim(dRow1.Item("gs_result") & "")       '결과구분
                    ArrSang(ArrCount).docType = Trim(dRow1.Item("gs_etc1") & "")
                    ArrSang(ArrCount).docMeonheo = Trim(dRow1.Item("gs_etc2") & "")
                End If
            Next

            ksubDt = Nothing

            '###########################################################################################################################################
            txtFormHead = ""

            ' H0401 is one fixed-layout line per statement. gi_ilyun, padded to five digits, is
            ' repeated in every H0402 to H0405 line and links them to this statement.
            H0401.ChungguNO = deR.dbYm & Format(Val(ChungguNo1), "0000")
            txtFormHead = txtFormHead & HLeft(H0401.ChungguNO, 10, False)

            H0401.Ilyun = Format(Val(dRow.Item("gi_ilyun")), "00000")
            txtFormHead = txtFormHead & HLeft(H0401.Ilyun, 5, False)

            '정신과(상병내역-입원과 내원상병이 동일)
            If deR.dbWeibgu = "1" Then
                If UCase(Trim(deR.dbGubun)) = "P" Then
                    H0401.Soesikno = "H042"
                Else
                    H0401.Soesikno = "H040"
                End If
            ElseIf deR.dbWeibgu = "2" Then
                H0401.Soesikno = "H041"
            End If
            txtFormHead = txtFormHead & HLeft(H0401.Soesikno, 4, False)

            H0401.Yoyangkiho = Yoyangkiho
            txtFormHead = txtFormHead & HLeft(H0401.Yoyangkiho, 8, False)

            H0401.saupKiho = Trim(dRow.Item("gi_saupkiho") & "")    '사업장기호기재
            txtFormHead = txtFormHead & HLeft(H0401.saupKiho, 8, False)

            H0401.Jongbl = ""
            ' Only numeric gi_jongbl values are kept, normalized through Val. For example, "01"
            ' becomes "1". Non-numeric values leave the field blank.
            If IsNumeric(dRow.Item("gi_jongbl") & "") = True Then
                H0401.Jongbl = Val(dRow.Item("gi_jongbl") & "") & ""
            End If

            ' Medical-aid type "7" is remapped. Sites whose kSetup10 is "M" always get "6", and
            ' otherwise inpatients get "6" and outpatients get "8".
            If Trim(H0401.Jongbl) = "7" Then
                '###에러3112.아래 "의료급여코드"로 수정	
                '1. 기타(행려환자,고려인전용, 재외국민)	
                '	- 입원환자인 경우				: 6. 기타
                '	- 외래환자인 경우				: 8. 기타(행려환자, 고려인전용, 재외국민)
                '* 2013년개정 추가
                '   1. 기타(계속의료급여, 2종과 1종종별 적용 받지 않는 경우, 고려인전용, 재외국민)          

                '1. 기타(계속의료급여, 2종과 1종종별 적용 받지 않는 경우, 고려인전용, 재외국민)
                '	- 입원환자인 경우				: 6. 기타
                '	- 외래환자(일반, 가정, 정신과 환자)인 경우				: 8. 기타(행려환자, 고려인전용, 재외국민)

                If Trim(WKSREC(deR.dbSaup).kSetup10).ToUpper = "M" Then
                    H0401.Jongbl = "6"
                Else
                    If Trim(deR.dbWeibgu) = "1" Then
                        H0401.Jongbl = "6"
                    Else
                        H0401.Jongbl = "8"
                    End If
                End If
            End If
            txtFormHead = txtFormHead & HLeft(H0401.Jongbl, 1, False)
            ' The year-month strings are all six digits, so a string comparison orders them by
            ' date. From 201410 on, this field comes from gi_gongsangchk instead of gi_machino.
            If Trim(deR.dbYm) >= "201410" Then
                '10.Oct부터 변경	
                H0401.Gongsang = Trim(dRow.Item("gi_gongsangchk") & "")
            Else
                H0401.Gongsang = Trim(dRow.Item("gi_machino") & "")
            End If
            txtFormHead = txtFormHead & HLeft(H0401.Gongsang, 1, False)

            ' When the claim sequence is above "0", every statement takes the run's sequence
            ' number. The receipt number comes from gi_etc3, falling back to gi_jupsuno, and a
            ' reason is written only for sequence "1". Otherwise each row's own sequence is used,
            ' and all-zero placeholders are written as blanks.
            If Trim(deR.dbChunggu) > "0" Then   '분리청구만 Return처리 하고, 나머지는 일반 처리
                '청구SW 보험자부담액 변경(상세내역에서 금액을 보험자부담액을 입력해야 청구 가능함)
                '청구SW 개선요청(전문핸들러 청구서 출력기능) - file add	
                '★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★★
                H0401.Chunggu = deR.dbChunggu
                txtFormHead = txtFormHead & HLeft(H0401.Chunggu, 1, False)

                H0401.Jupsuno = Trim(dRow.Item("gi_etc3") & "")
                If Trim(H0401.Jupsuno) = "" Then
                    H0401.Jupsuno = Trim(dRow.Item("gi_jupsuno") & "")
                End If

                txtFormHead = txtFormHead & HLeft(H0401.Jupsuno, 7, False)

                H0401.Myungilyun = Format(Val(dRow.Item("gi_beforeilyun")), "00000")
                txtFormHead = txtFormHead & HLeft(H0401.Myungilyun, 5, False)

                H0401.Sayu = ""
                If Trim(deR.dbChunggu) = "1" Then
                    H0401.Sayu = dRow.Item("gi_sayu") & ""
                End If
                txtFormHead = txtFormHead & HLeft(H0401.Sayu, 2, False)
            Else
                H0401.Chunggu = Trim(dRow.Item("gi_chunggu") & "")
                If Trim(H0401.Chunggu) = "0" Then
                    H0401.Chunggu = ""
                End If
                txtFormHead = txtFormHead & HLeft(H0401.Chunggu, 1, False)

                H0401.Jupsuno = Trim(dRow.Item("gi_etc3") & "")
                ' Only the exact seven-zero placeholder is blanked. Any other value of gi_etc3,
                ' including an empty one, passes through unchanged.
                If Trim(H0401.Jupsuno) = "0000000" Then
                    H0401.Jupsuno = ""
                End If

                txtFormHead = txtFormHead & HLeft(H0401.Jupsuno, 7, False)

                H0401.Myungilyun = Format(Val(dRow.Item("gi_beforeilyun")), "00000")
                ' Format always yields five digits, so a missing or zero gi_beforeilyun becomes
                ' "00000", and that is blanked here.
                If Trim(H0401.Myungilyun) = "00000" Then
                    H0401.Myungilyun = ""
                End If
                txtFormHead = txtFormHead & HLeft(H0401.Myungilyun, 5, False)

                H0401.Sayu = ""
                txtFormHead = txtFormHead & HLeft(H0401.Sayu, 2, False)
            End If

            '최초입원일자
            H0401.FirstIbymd = ""
            '#######################################################################################################
            '###환자의 명세서를 처방저 구분된거를 계산하여 입원기간은 입원처방 + 외래처방부분을 계산하는 방식으로 변경되었다. 
            '최초 입원일자는 입원처방만 사용을 해야 하기 때문에 외래자료를 계산 처리하면 오류가 발생하게 된다.
            '###최초입원일을 계산해주시면	
            '#######################################################################################################
            If Trim(deR.dbWeibgu) = "1" Then
                Tgubun = Trim(dRow.Item("gi_ibymd") & "")
                If Trim(Tgubun) = "" Then
                    Tgubun = Trim(dRow.Item("gi_ibymd") & "")
                End If
                If Trim(Tgubun) >= "20080301" Then
                    If Trim(Tgubun) <> Trim(dRow.Item("gi_chymd") & "") Then
                        H0401.FirstIbymd = Trim(Tgubun)
                    End If
                Else
                    '입원기간 //입원기간이 20090301일 넘어서면 입원일과 퇴원일자는 동일하다	
                    If Trim(dRow.Item("gi_ibymd") & "") <> Trim(dRow.Item("gi_chymd") & "") Then
                        H0401.FirstIbymd = Trim(dRow.Item("gi_ibymd") & "")
                    End If
                End If
            End If

            txtFormHead = txtFormHead & HLeft(H0401.FirstIbymd, 8, False)

            H0401.Gaesiil = Trim(dRow.Item("gi_chymd") & "")
            txtFormHead = txtFormHead & HLeft(H0401.Gaesiil, 8, False)

            H0401.Piboname = Trim(dRow.Item("gi_piboname") & "")
            txtFormHead = txtFormHead & HLeft(H0401.Piboname, 20, False)

            H0401.Jungno = Trim(dRow.Item("gi_jungno") & "")
            txtFormHead = txtFormHead & HLeft(H0401.Jungno, 20, False)

            H0401.Suname = Trim(dRow.Item("gi_suname") & "")
            txtFormHead = txtFormHead & HLeft(H0401.Suname, 20, False)

            ' The decrypted ID has its hyphens removed before being fitted into 13 characters.
            ' gi_enctype tells DecryptValue how the stored value was encrypted.
            H0401.Jumin = Replace(DecryptValue(Trim(dRow.Item("gijumin") & ""), Trim(dRow.Item("gi_enctype") & "")), "-", "")
            txtFormHead = txtFormHead & HLeft(H0401.Jumin, 13, False)

            H0401.Kigan = Format(Val(dRow.Item("gi_kigan")), "000")
            txtFormHead = txtFormHead & HLeft(H0401.Kigan, 3, False)

            H0401.Ilsu = Format(Val(dRow.Item("gi_ilsu")), "000")
            txtFormHead = txtFormHead & HLeft(H0401.Ilsu, 3, False)

            H0401.Nawonil = Trim(dRow.Item("gi_naewonil") & "")

            '코드변환
            H0401.Nawonil = Replace(H0401.Nawonil, "9", "1")
            txtFormHead = txtFormHead & HLeft(H0401.Nawonil, 31, False)

            '대표상병(주상병) 진료결과, 경로
            H0401.Gyungro = ArrSang(1).Gyungro
            txtFormHead = txtFormHead & HLeft(H0401.Gyungro, 2, False)

            H0401.Result = ArrSang(1).Result
            txtFormHead = txtFormHead & HLeft(H0401.Result, 2, False)

            '수가구분
            H0401.Sugagubun = Trim(dRow.Item("gi_gongjechk") & "")
            ' The fee type is kept only when it sorts at or above "1" and the claim month is
            ' before 200901. From 200901 on, it and the guardian flag are always blank, and the
            ' two day counts below are forced to "000".
            If Trim(H0401.Sugagubun) < "1" Or Trim(deR.dbYm) >= "200901" Then
                H0401.Sugagubun = ""
            End If
            txtFormHead = txtFormHead & HLeft(H0401.Sugagubun, 1, False)

            '보호자
            H0401.Bohoja = Trim(dRow.Item("gi_gongsangchk") & "")
            If Trim(H0401.Bohoja) <> "9" Or Trim(deR.dbYm) >= "200901" Then
                H0401.Bohoja = ""
            End If
            txtFormHead = txtFormHead & HLeft(H0401.Bohoja, 1, False)

            H0401.ToyakIlsu = Format(Val(dRow.Item("gi_chohaesu")), "000")
            If Trim(deR.dbYm) >= "200901" Then
                H0401.ToyakIlsu = "000"
            End If

            txtFormHead = txtFormHead & HLeft(H0401.ToyakIlsu, 3, False)

            H0401.Chogto = Format(Val(dRow.Item("gi_jaehaesu")), "000")
            If Trim(deR.dbYm) >= "200901" Then
                H0401.Chogto = "000"
            End If

            txtFormHead = txtFormHead & HLeft(H0401.Chogto, 3, False)

            H0401.Chong = Format(Val(dRow.Item("gi_chong")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.Chong, 10, False)

            H0401.Bon = Format(Val(dRow.Item("gi_bon")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.Bon, 10, False)

            H0401.Chung = Format(Val(dRow.Item("gi_chung")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.Chung, 10, False)

            H0401.Kikum = Format(Val(dRow.Item("gi_jangkikum")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.Kikum, 10, False)

            H0401.Daebul = Format(Val(dRow.Item("gi_daebulkum")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.Daebul, 10, False)

            H0401.BChong = Format(Val(dRow.Item("gi_bchong")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.BChong, 10, False)

            H0401.chongKumak = Format(Val(dRow.Item("gi_chongkumak")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.chongKumak, 10, False)

            H0401.BChung = Format(Val(dRow.Item("gi_bchung")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.BChung, 10, False)

            H0401.hChongKumak = "0000000000"
            ' gi_etc5 is used only when it is numeric. Otherwise the field stays at ten zeros, so
            ' a blank or text value never reaches Val.
            If IsNumeric(Trim(dRow.Item("gi_etc5") & "")) = True Then
                H0401.hChongKumak = Format(Val(dRow.Item("gi_etc5")), "0000000000")
            End If
            txtFormHead = txtFormHead & HLeft(H0401.hChongKumak, 10, False)

            H0401.drugMargin = Format(Val(dRow.Item("gi_drugmargin")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.drugMargin, 10, False)

            H0401.bhBonKumak = Format(Val(dRow.Item("gi_bhbonkumak")), "0000000000")
            txtFormHead = txtFormHead & HLeft(H0401.bhBonKumak, 10, False)

            ' One H0401 line per statement is written before that statement's diagnosis and detail
            ' lines. The file order matches the gi query order.
            gFile.WriteLine(txtFormHead)

            '###########################################################################################################################################
            '상병내역(H0402)
            txtFormHead = ""

            ' UBound gives the number of accepted diagnoses because index 0 is a placeholder. If
            ' none were accepted, the loop writes nothing.
            ArrCount = UBound(ArrSang)
            For ic As Long = 1 To ArrCount
                txtFormHead = ""
                H0402.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNo1), "0000")
                txtFormHead = txtFormHead & HLeft(H0402.ChungguNO, 10, False)

                H0402.Ilyun = Format(Val(dRow.Item("gi_ilyun")), "00000")
                txtFormHead = txtFormHead & HLeft(H0402.Ilyun, 5, False)

                H0402.skGubun = Trim(ArrSang(ic).skGubun)
                txtFormHead = txtFormHead & HLeft(H0402.skGubun, 1, False)

                H0402.skCode = Trim(ArrSang(ic).skCode)
                txtFormHead = txtFormHead & HLeft(H0402.skCode, 6, False)

                H0402.Kwamok = Trim(ArrSang(ic).Kwamok)
                txtFormHead = txtFormHead & HLeft(H0402.Kwamok, 2, False)

                H0402.docType = Trim(ArrSang(ic).docType)
                txtFormHead = txtFormHead & HLeft(H0402.docType, 1, False)

                H0402.docMeonheo = Trim(ArrSang(ic).docMeonheo)
                txtFormHead = txtFormHead & HLeft(H0402.docMeonheo, 10, False)

                gyFile.WriteLine(txtFormHead)
            Next

            '###########################################################################################################################################

            '진료내역sub(H0403)------------------------------------------------------------------------------------------------------
            txtFormHead = ""

            ' Treatment lines use the same gi key join. Rows with gn_yakgu "0" are excluded, and
            ' gn_hcode is compared as text against "20", so only codes sorting below "20" are
            ' included. From 201409 on, rows are sorted by the ehcode/emcode pair instead of
            ' hcode/mcode.
            wSql = " SELECT * FROM gn" & deR.dbGFile & " "
            wSql += vbCrLf & " WHERE gn_week = '" & dRow.Item("gi_week") & "" & "' "
            wSql += vbCrLf & " AND gn_saup = '" & dRow.Item("gi_saup") & "" & "' "
            wSql += vbCrLf & " AND gn_weibgu = '" & dRow.Item("gi_weibgu") & "" & "'  "
            wSql += vbCrLf & " AND gn_chart = '" & dRow.Item("gi_chart") & "" & "' "
            wSql += vbCrLf & " AND gn_yuhyung = '" & dRow.Item("gi_yuhyung") & "" & "' "
            wSql += vbCrLf & " AND gn_ackgubun = '" & dRow.Item("gi_ackgubun") & "" & "' "
            wSql += vbCrLf & " AND gn_inymd = '" & dRow.Item("gi_inymd") & "" & "' "
            wSql += vbCrLf & " AND gn_gidup = " & dRow.Item("gi_dup") & " "
            wSql += vbCrLf & " AND gn_yakgu <> '0' "
            wSql += vbCrLf & " AND gn_hcode < '20' "
            If Trim(deR.dbYm) >= "201409" Then
                wSql = wSql & vbCrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "
            Else
                wSql = wSql & vbCrLf & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "
            End If


            ksubDt = My_SELECT(myCon, wSql, deR.dbGDbName)

            If ksubDt.Rows.Count > 0 Then
                For Each sRow As DataRow In ksubDt.Rows

                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then
                        Exit Sub
                    End If

                    txtFormHead = ""

                    H0403.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNo1), "0000")
                    txtFormHead = txtFormHead & HLeft(H0403.ChungguNO, 10, False)

                    H0403.Ilyun = Format(Val(dRow.Item("gi_ilyun")), "00000")
                    txtFormHead = txtFormHead & HLeft(H0403.Ilyun, 5, False)

                    ' Numeric category codes are padded to two digits. For example, "2" becomes
                    ' "02", which the Select Case below relies on. mCode is always passed through
                    ' Val, so a non-numeric value becomes "00".
                    If IsNumeric(sRow.Item("gn_hcode")) = True Then
                        H0403.hCode = Format(Val(Trim(sRow.Item("gn_hcode") & "")), "00")
                    Else
                        '약품등의실제한글명은맞게나오는데한방명칭코드번호가틀리게나오는현상.
                        H0403.hCode = Trim(sRow.Item("gn_hcode") & "")
                    End If
                    H0403.mCode = Format(Val(Trim(sRow.Item("gn_mcode") & "")), "00")

                    strClaimno = Trim(sRow.Item("gn_etc2") & "")

                    ' Select Case True takes the first matching Case. For 02/09, a claim code in
                    ' gn_etc2 starting with "9" gives mCode "11" when it is exactly "95" and "10"
                    ' otherwise, and any other start gives "99". Categories 11 to 19 are replaced
                    ' by letter codes. For "12", a claim code not starting with 1 or 2 keeps its
                    ' padded mCode.
                    Select Case True
                        Case Trim(H0403.hCode) = "02" And Trim(H0403.mCode) = "09"
                            If HLeft(strClaimno, 1, False) = "9" Then
                                If Trim(strClaimno) = "95" Then
                                    '****************************************************************************************
                                    '2014년 건강보험 보건복지부 고시 제2013-171호 첨부파일 2014년 건강보험 행위급여 상대가치점수 중 '정신보건시설물 관리료(1) 95점'으로 변경된 내용을 추가해주시면 감사하겠습니다.	
                                    'ps. 강보험 보건복지부 고시 제2013-171호에 의거 EDI 작성시 2014.07 귀속월부터 상병 뒤에 붙는 "상세코드" 기재내역(예) 9010, 9095 등 코드가 변경되는 부분 업데이트 요청드립니다.	
                                    '****************************************************************************************		
                                    H0403.mCode = "11"  '정신보건시설물 관(1) : 9095
                                Else
                                    H0403.mCode = "10"
                                End If
                            Else
                                '항정신병(비정신보건시설)	
                                H0403.mCode = "99"
                            End If

                        Case Trim(H0403.hCode) = "03" And Trim(H0403.mCode) = "09"
                            '향정신병(보호시설)
                            H0403.mCode = "99"
                        Case Trim(H0403.hCode) = "04" And Trim(H0403.mCode) = "09"
                            '향정신병약물요법관	
                            H0403.mCode = "99"
                        Case Trim(H0403.hCode) = "08" And Trim(H0403.mCode) = "09"
                            'EST전기충격요법관	
                            H0403.mCode = "99"

                            '재활의학과 정액 추가내역	
                        Case Trim(H0403.hCode) = "11"
                            H0403.hCode = "S"
                            H0403.mCode = "01"      '재활PT
                        Case Trim(H0403.hCode) = "12"
                            H0403.hCode = "S"
                            If HLeft(strClaimno, 1, False) = "1" Then
                                H0403.mCode = "02"  '재활전문
                            ElseIf HLeft(strClaimno, 1, False) = "2" Then
                                H0403.mCode = "03"  '재활전문(‘03) ※개정 H031프로그램
                            End If
                        Case Trim(H0403.hCode) = "14"
                            H0403.hCode = "L"
                        Case Trim(H0403.hCode) = "15"
                            H0403.hCode = "T"
                            H0403.mCode = "01"
                        Case Trim(H0403.hCode) = "17"
                            H0403.hCode = "V"
                        Case Trim(H0403.hCode) = "18"
                            H0403.hCode = "W"
                        Case Trim(H0403.hCode) = "19"
                            H0403.hCode = "X"
                    End Select

                    txtFormHead = txtFormHead & HLeft(H0403.hCode, 2, False)
                    txtFormHead = txtFormHead & HLeft(H0403.mCode, 2, False)

                    H0403.LineNO = Format(Val(sRow.Item("gn_dup")), "0000")
                    txtFormHead = txtFormHead & HLeft(H0403.LineNO, 4, False)

                    H0403.Yakgu = Trim(sRow.Item("gn_yakgu") & "")
                    txtFormHead = txtFormHead & HLeft(H0403.Yakgu, 1, False)

                    H0403.Code = Trim(sRow.Item("gn_ycode") & "")
                    txtFormHead = txtFormHead & HLeft(H0403.Code, 9, False)

                    ' The unit price is formatted with two decimals and then the dot is removed.
                    ' For example, 1234.5 gives "00001234.50" and then "0000123450", which is 10
                    ' characters.
                    H0403.Danga = Replace(Format(Val(sRow.Item("gn_danga")), "00000000.00"), ".", "")
                    txtFormHead = txtFormHead & HLeft(H0403.Danga, 10, False)

                    Dim np_Ilto As Double
                    Dim np_Haesu As Integer
                    Dim np_Toyak As Double

                    ' These three columns are converted directly without Val, so for every
                    ' treatment line they must be non-null numbers.
                    np_Ilto = sRow.Item("gn_ilto")
                    np_Haesu = sRow.Item("gn_haesu")
                    np_Toyak = sRow.Item("gn_toyak")

                    ' Defaults are one dose (0000100, i.e. 1.00) and a total of 1.0000. For yakgu
                    ' "3" or "4", if toyak times haesu is below ilto, the total becomes ilto. For
                    ' example, ilto 3, haesu 1, toyak 2 gives 2 < 3, so hToyak is "000030000" and
                    ' Ilto stays "0000100". Otherwise haesu and toyak are written instead.
                    H0403.Ilto = "0000100"
                    H0403.hToyak = "000010000"
                    If Trim(H0403.Yakgu) = "3" Or Trim(H0403.Yakgu) = "4" Then
                        If np_Toyak * np_Haesu < np_Ilto Then
                            H0403.hToyak = Replace(Format(Val(sRow.Item("gn_ilto")), "00000.0000"), ".", "")
                        Else
                            H0403.Ilto = Replace(Format(Val(sRow.Item("gn_haesu")), "00000.00"), ".", "")
                            H0403.hToyak = Replace(Format(Val(sRow.Item("gn_toyak")), "00000.0000"), ".", "")
                        End If
                    Else
                        '정신과 약품등의 실제한글명은맞게나오는데한방명칭코드번호가틀리게나오는현상.
                        H0403.Ilto = Replace(Format(Val(sRow.Item("gn_ilto")), "00000.00"), ".", "")    '1회분량
                    End If
                    '청구SW 수정요청사항(EDI (처방일자 중간에 품목구분 변경이 가능하도록 수정)
                    H0403.Chongto = Format(Val(sRow.Item("gn_chongto")), "000")  '일투여 횟수
                    txtFormHead = txtFormHead & HLeft(H0403.Ilto, 7, False)
                    txtFormHead = txtFormHead & HLeft(H0403.Chongto, 3, False)

                    txtFormHead = txtFormHead & HLeft(H0403.hToyak, 9, False)

                    H0403.Kumak = Format(Val(sRow.Item("gn_kumak")), "0000000000")
                    txtFormHead = txtFormHead & HLeft(H0403.Kumak, 10, False)

                    H0403.mDanga = Format(Val(sRow.Item("gn_mdanga")), "0000000000")
                    txtFormHead = txtFormHead & HLeft(H0403.mDanga, 10, False)

                    H0403.drugMargin = Format(Val(sRow.Item("gn_drugmargin")), "0000000000")
                    txtFormHead = txtFormHead & HLeft(H0403.drugMargin, 10, False)

                    H0403.Ymd = Trim(sRow.Item("gn_ymd") & "")
                    txtFormHead = txtFormHead & HLeft(H0403.Ymd, 8, False)

                    H0403.docType = Trim(sRow.Item("gn_etc4") & "")
                    txtFormHead = txtFormHead & HLeft(H0403.docType, 1, False)

                    H0403.docMeonheo = Trim(sRow.Item("gn_etc5") & "")
                    txtFormHead = txtFormHead & HLeft(H0403.docMeonheo, 100, False)

                    ' Each treatment line goes to H040.3 right after the statement's diagnoses, so
                    ' lines for one gi_ilyun stay together.
                    sFile1.WriteLine(txtFormHead)
                Next

            End If

            ksubDt = Nothing

            '특정내역sub(H0404)-------------------------------------------------------------------------------------------------------------

            wSql = " SELECT * FROM ge" & deR.dbGFile & " "
            wSql += vbCrLf & " WHERE ge_week = '" & dRow.Item("gi_week") & "' "
            wSql += vbCrLf & " AND ge_saup = '" & dRow.Item("gi_saup") & "' "
            wSql += vbCrLf & " AND ge_weibgu = '" & dRow.Item("gi_weibgu") & "' "
            wSql += vbCrLf & " AND ge_chart = '" & dRow.Item("gi_chart") & "' "
            wSql += vbCrLf & " AND ge_yuhyung = '" & dRow.Item("gi_yuhyung") & "' "
            wSql += vbCrLf & " AND ge_ackgubun = '" & dRow.Item("gi_ackgubun") & "' "
            wSql += vbCrLf & " AND ge_inymd = '" & dRow.Item("gi_inymd") & "' "
            wSql += vbCrLf & " AND ge_gidup = " & dRow.Item("gi_dup") & " "
            wSql += vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

            ksubDt = My_SELECT(myCon, wSql, deR.dbGDbName)

            If ksubDt.Rows.Count > 0 Then
                For Each sRow As DataRow In ksubDt.Rows

                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then
                        Exit Sub
                    End If

                    txtFormHead = ""

                    H0404.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNo1), "0000")
                    txtFormHead = txtFormHead & HLeft(H0404.ChungguNO, 10, False)

                    H0404.Ilyun = Format(Val(dRow.Item("gi_ilyun")), "00000")
                    txtFormHead = txtFormHead & HLeft(H0404.Ilyun, 5, False)

                    ' The 13-character dispensing key is the eight-character date followed by the
                    ' number padded to five digits. For example, "20150105" and 12 give
                    ' "2015010500012".
                    H0404.Gyobu = Trim(sRow.Item("ge_ymd") & "") & Format(Val(sRow.Item("ge_gyobu") & ""), "00000")
                    txtFormHead = txtFormHead & HLeft(H0404.Gyobu, 13, False)

                    H0404.Ilsu = Format(Val(sRow.Item("ge_ilsu")), "000")
                    txtFormHead = txtFormHead & HLeft(H0404.Ilsu, 3, False)

                    H0404.Jojehaesu = Format(Val(sRow.Item("ge_jojehaesu")), "00")
                    txtFormHead = txtFormHead & HLeft(H0404.Jojehaesu, 2, False)

                    H0404.LineNO = Format(Val(sRow.Item("ge_dup")), "0000")
                    txtFormHead = txtFormHead & HLeft(H0404.LineNO, 4, False)

                    H0404.Yakgu = Trim(sRow.Item("ge_yakgu") & "")
                    txtFormHead = txtFormHead & HLeft(H0404.Yakgu, 1, False)

                    H0404.Code = Trim(sRow.Item("ge_ycode") & "")
                    txtFormHead = txtFormHead & HLeft(H0404.Code, 9, False)

                    '청구SW 수정요청사항(EDI (처방일자 중간에 품목구분 변경이 가능하도록 수정)
                    H0404.hToyak = Replace(Format(Val(sRow.Item("ge_ilto")), "00000.0000"), ".", "")
                    txtFormHead = txtFormHead & HLeft(H0404.hToyak, 9, False)

                    H0404.Haesu = Format(Val(sRow.Item("ge_haesu")), "00")
                    txtFormHead = txtFormHead & HLeft(H0404.Haesu, 2, False)

                    '일투여횟수
                    H0404.Chongto = Format(Val(sRow.Item("ge_chongto")), "000")

                    txtFormHead = txtFormHead & HLeft(H0404.Chongto, 3, False)
                    jFile.WriteLine(txtFormHead)

                Next

            End If

            ksubDt = Nothing

            '전문내역sub(H0405)-------------------------------------------------------------------------------------------------
            wSql = " SELECT * FROM gc" & deR.dbGFile & " "
            wSql += vbCrLf & " WHERE gc_week = '" & dRow.Item("gi_week") & "' "
            wSql += vbCrLf & " AND gc_saup = '" & dRow.Item("gi_saup") & "' "
            wSql += vbCrLf & " AND gc_weibgu = '" & dRow.Item("gi_weibgu") & "' "
            wSql += vbCrLf & " AND gc_chart = '" & dRow.Item("gi_chart") & "' "
            wSql += vbCrLf & " AND gc_yuhyung = '" & dRow.Item("gi_yuhyung") & "' "
            wSql += vbCrLf & " AND gc_ackgubun = '" & dRow.Item("gi_ackgubun") & "' "
            wSql += vbCrLf & " AND gc_inymd = '" & dRow.Item("gi_inymd") & "' "
            wSql += vbCrLf & " AND gc_gidup = " & dRow.Item("gi_dup") & " "

            ' For months before 200901, only remark type "1" is selected. Later months take every
            ' type, sorted by type and then the linking columns.
            If Trim(deR.dbYm) < "200901" Then
                wSql = wSql & vbCrLf & " AND gc_spgubun = '1' "
            End If

            wSql = wSql & vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

            ksubDt = My_SELECT(myCon, wSql, deR.dbGDbName)

            If ksubDt.Rows.Count > 0 Then
                For Each sRow As DataRow In ksubDt.Rows

                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then
                        Exit Sub
                    End If

                    txtFormHead = ""
                    H0405.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungguNo1), "0000")
                    txtFormHead = txtFormHead & HLeft(H0405.ChungguNO, 10, False)

                    H0405.Ilyun = Format(Val(dRow.Item("gi_ilyun")), "00000")
                    txtFormHead = txtFormHead & HLeft(H0405.Ilyun, 5, False)

                    H0405.spGubun = Trim(sRow.Item("gc_spgubun") & "")
                    txtFormHead = txtFormHead & HLeft(H0405.spGubun, 1, False)

                    H0405.Gyobu = ""
                    ' Only type "3" remarks carry the dispensing key from gc_etc1. Types "2" and
                    ' "3" carry the linked line number from gc_gndup. Type "1" gets a blank key
                    ' and line "0000".
                    If Trim(H0405.spGubun) = "3" Then
                        H0405.Gyobu = Trim(sRow.Item("gc_etc1") & "")
                    End If
                    txtFormHead = txtFormHead & HLeft(H0405.Gyobu, 13, False)

                    H0405.LineNO = "0000"
                    If Trim(H0405.spGubun) = "2" Or Trim(H0405.spGubun) = "3" Then
                        H0405.LineNO = Format(Val(sRow.Item("gc_gndup")), "0000")
                    End If
                    txtFormHead = txtFormHead & HLeft(H0405.LineNO, 4, False)

                    H0405.spCode = Trim(sRow.Item("gc_spcode") & "")
                    txtFormHead = txtFormHead & HLeft(H0405.spCode, 5, False)

                    ' Line breaks inside the remark are replaced with spaces so each H0405 record
                    ' stays on a single output line before it is fitted to 700 characters.
                    H0405.Chamgo = Replace(Trim(sRow.Item("gc_chamgo") & ""), vbCrLf, " ")
                    txtFormHead = txtFormHead & HLeft(H0405.Chamgo, 700, False)
                    tfile1.WriteLine(txtFormHead)
                Next
            End If
            ksubDt = Nothing
            '#########################################################################################

            cBar.ProgressText = CLng((RowGaesu / MaxRowGaesu) * 100) & "%"

        Next

        dt = Nothing

        cBar.Visible = False


        Finally
        ' The detail files are closed whether or not every statement has been processed.
        gFile.Close()
        ' The writers are closed in the Finally block so buffered lines reach disk even when the
        ' loop ends early.
        gyFile.Close()
        sFile1.Close()
        jFile.Close()
        tfile1.Close()
        End Try

        ' Reached only when the loop ran to the end without an Exit Sub, so True here means all
        ' six files were written completely.
        ediEnding = True
        Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")

    End Sub
End Class
