Imports System.Text
Imports System.IO
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one line to H010 and, for each gi row, lines to H040.1 through H040.5 under
    ''' EDISendDir, all in the Korean ks_c_5601-1987 encoding. Every line is built by appending
    ''' values through HLeft, with the width given as its second argument, so the order of the
    ''' appends and their widths define each record layout. Each line in H040.2 to H040.5 starts
    ''' with the same ChungguNO and the gi row's gi_ilyun, which ties it to that row's H040.1 line.
    ''' SAMVersion fills both version fields of H010, and Yoyangkiho goes into H010 and every H040.1
    ''' line.
    ''' </summary>
    Private Sub V085NpReady(ByVal SAMVersion As String, ByVal Yoyangkiho As String, Optional ByVal ediSending As Boolean = False)
        Dim WSql As String
        Dim mRs As DataTable
        Dim svRs As DataTable
        Dim jaeChk As String
        Dim fileName As String
        Dim fileName2 As String
        Dim fileName3 As String
        Dim fileName4 As String
        Dim fileName5 As String
        Dim wRec As H010V085
        Dim kRec As H0401V085
        Dim dRec As H0402V081
        Dim iRec As H0403V082
        Dim nRec As H0404V082
        Dim cRec As H0405V068
        ' Holds the gs rows kept for the current gi row. Index 0 is left unused and entries 1 to
        ' nMok are written, so sRec(1) is always the first kept row.
        Dim sRec() As SangV081
        Dim sangBun As String

        ' Counts the gi rows processed so far. Together with wProgress it drives the percentage
        ' shown in cBar.
        Dim wDrop As Long
        Dim wProgress As Long
        Dim wChung As New cspCalculateStructure.clsCalculateStructure.chasuRecord

        Dim nMok As Integer
        Dim sgCount As Int32
        Dim sg1 As Int64

        Dim imsi As String

        Dim dDrug As Double
        Dim dHaesu As Integer
        Dim dToyak As Double

        Dim chasu As String

        wRec = Nothing
        kRec = Nothing
        dRec = Nothing
        iRec = Nothing
        nRec = Nothing
        cRec = Nothing
        sRec = Nothing

        ' Nothing is written when IlyunAdd returns False. The same code "05" is passed to
        ' IlyunAdd, ChungNoSave and GunsuCheck.
        If IlyunAdd("05", "") = False Then Exit Sub

        ErrLog2("ChungNoSave", False)
        ' The returned chasu is formatted to four digits and appended to dbYm. That gives the
        ' 10-character ChungguNO at the front of the records in all six files.
        chasu = ChungNoSave("05", "", wChung)
        ErrLog2("ChungNoSave==" & chasu, False)


        lblinfo.Text = "의료급여 정신과 정액 EDI 준비작업"

        ' A result starting with "N" stops the run before any record file is opened. The message
        ' shown is the text from the result's third character on.
        jaeChk = GunsuCheck("05", "")
        If Strings.Left(jaeChk, 1) = "N" Then
            Msg(Mid(jaeChk, 3), MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' ENCFileMaking writes medlog.enc into the same EDISendDir folder, before H010 is created.
        ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        '@@ 1. H010 청구서 파일
        fileName = EDISendDir & "H010"
        Dim H010 As New StreamWriter(fileName, False, Encoding.GetEncoding("ks_c_5601-1987"))
        Dim wSum As String

        ' Each SUM adds the five column groups (noon, yul, aek, old, san) of one amount type over
        ' every gt row of the selected week, saup and weibgu. This gives the single set of totals
        ' that H010 carries.
        wSql = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak) AS gttoyak, "
        wSql = wSql & vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu) AS gtilsu, "
        wSql = wSql & vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt) AS gtcnt, "
        wSql = wSql & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong) AS gtchong, "
        wSql = wSql & vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon) AS gtbon, "
        wSql = wSql & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung) AS gtchung, "
        wSql = wSql & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum) AS gtkikum, "
        wSql = wSql & vbCrLf & " SUM(gt_sang) AS gtsang, "
        wSql = wSql & vbCrLf & " SUM(gt_chachung) AS gtchachung, "
        wSql = wSql & vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
        wSql = wSql & vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_bhbonkumak) AS gtbhbonkumak "
        wSql = wSql & vbCrLf & " FROM gt" & deR.dbGFile & "  "
        wSql = wSql & vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        wSql = wSql & vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        wSql = wSql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        mRs = My_SELECT(myCon, wSql, deR.dbGDbName)
        ' SUM over no matching rows still returns one row of nulls, so the IsDBNull test on gtcnt
        ' is what catches an empty selection. H010 is closed here because it was already created
        ' above.
        If mRs.Rows.Count = 0 OrElse IsDBNull(mRs.Rows(0)("gtcnt")) Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            mRs = Nothing
            H010.Close()
            Exit Sub
        End If
        ' Only R_row(0), the single aggregate row, is read below.
        Dim R_row As DataRow() = mRs.Select()
        wSum = ""
        wRec.Version = Trim(SAMVersion)
        wSum = wSum & HLeft(wRec.Version, 3, False)
        wRec.MVersion = Trim(SAMVersion)
        wSum = wSum & HLeft(wRec.MVersion, 3, False)
        ' Example: dbYm "200903" and chasu "7" give "2009030007", which matches the 10-character
        ' width applied next.
        wRec.ChungguNO = Trim(deR.dbYm) & Format(Val(chasu), "0000")
        wSum = wSum & HLeft(wRec.ChungguNO, 10, False)
        wRec.Seosikno = "H011"
        wSum = wSum & HLeft(wRec.Seosikno, 4, False)
        wRec.Yoyangkiho = Yoyangkiho
        wSum = wSum & HLeft(wRec.Yoyangkiho, 8, False)
        wRec.SusinSite = "1"
        wSum = wSum & HLeft(wRec.SusinSite, 1, False)
        wRec.BohumGubun = WKSREC(deR.dbSaup).Boho
        wSum = wSum & HLeft(wRec.BohumGubun, 1, False)
        wRec.Chunggu = deR.dbChunggu
        ' A chunggu value of "0" is written as an empty field rather than the digit.
        If Trim(wRec.Chunggu) = "0" Then wRec.Chunggu = ""
        wSum = wSum & HLeft(wRec.Chunggu, 1, False)
        wRec.WeekDanwi = deR.dbWeek
        wSum = wSum & HLeft(wRec.WeekDanwi, 1, False)
        wRec.JinryoGu = "5"
        wSum = wSum & HLeft(wRec.JinryoGu, 1, False)
        wRec.Jinryobunya = ""
        ' Jinryobunya stays empty unless WSREC.HanLocalYn is True, in which case it becomes "1".
        If WSREC.HanLocalYn = True Then wRec.Jinryobunya = "1"
        wSum = wSum & HLeft(wRec.Jinryobunya, 1, False)
        ' HyungTae depends on weibgu and gubun: weibgu "1" with gubun "P" gives "5", weibgu "1"
        ' otherwise gives "3", and weibgu "2" gives "4". The same split later picks H042, H040 or
        ' H041 for each H040.1 line.
        If Trim(deR.dbWeibgu) = "1" Then
            If UCase(Trim(deR.dbGubun)) = "P" Then
                wRec.HyungTae = "5"
            Else
                '3. 정신질환산출내역(외래)  
                wRec.HyungTae = "3"
            End If
        ElseIf Trim(deR.dbWeibgu) = "2" Then
            '4. 정액산정특례내역(외래)
            wRec.HyungTae = "4"
        End If
        wSum = wSum & HLeft(wRec.HyungTae, 1, False)
        wRec.Jinym = deR.dbYm
        wSum = wSum & HLeft(wRec.Jinym, 6, False)
        ' Amounts use zero-filled patterns whose length equals the field width, e.g. a gtChong of
        ' 1234500 becomes "000001234500" for the 12-character field. Val turns a non-numeric value
        ' into 0.
        wRec.Gensu = Format(Val(R_row(0).Item("gtcnt")), "000000")
        wSum = wSum & HLeft(wRec.Gensu, 6, False)
        wRec.Chong = Format(Val(R_row(0).Item("gtChong")), "000000000000")
        wSum = wSum & HLeft(wRec.Chong, 12, False)
        wRec.Bon = Format(Val(R_row(0).Item("gtBon")), "000000000000")
        wSum = wSum & HLeft(wRec.Bon, 12, False)
        wRec.Sang = Format(Val(R_row(0).Item("gtsang")), "000000000000")
        wSum = wSum & HLeft(wRec.Sang, 12, False)
        wRec.Chung = Format(Val(R_row(0).Item("gtChung")), "000000000000")
        wSum = wSum & HLeft(wRec.Chung, 12, False)
        wRec.Jiwon = Format(Val(R_row(0).Item("GtJiwon")), "000000000000")
        wSum = wSum & HLeft(wRec.Jiwon, 12, False)
        wRec.Kikum = Format(Val(R_row(0).Item("gtkikum")), "000000000000")
        wSum = wSum & HLeft(wRec.Kikum, 12, False)
        wRec.chongKumak = Format(Val(R_row(0).Item("gtchongkumak")), "000000000000")
        wSum = wSum & HLeft(wRec.chongKumak, 12, False)
        wRec.BChung = Format(Val(R_row(0).Item("gtbchung")), "000000000000")
        wSum = wSum & HLeft(wRec.BChung, 12, False)
        ' These fields are written as zero-filled constants of their field widths instead of being
        ' read from the aggregate row.
        wRec.aChongKumak = "000000000000"
        wSum = wSum & HLeft(wRec.aChongKumak, 12, False)
        wRec.bhBonKumak = Format(Val(R_row(0).Item("gtbhbonkumak")), "000000000000")
        wSum = wSum & HLeft(wRec.bhBonKumak, 12, False)
        wRec.Sililsu = "000000"
        wSum = wSum & HLeft(wRec.Sililsu, 6, False)
        wRec.Doctorcnt = "0000"
        wSum = wSum & HLeft(wRec.Doctorcnt, 4, False)
        wRec.Chajisu = "00000000"
        wSum = wSum & HLeft(wRec.Chajisu, 8, False)
        wRec.Chachung = "000000000000"
        wSum = wSum & HLeft(wRec.Chachung, 12, False)
        wRec.Chungymd = deR.dbCymd
        wSum = wSum & HLeft(wRec.Chungymd, 8, False)
        wRec.Chungname = WKSREC(deR.dbSaup).Daepyo
        wSum = wSum & HLeft(wRec.Chungname, 20, False)
        wRec.Damdang = WKSREC(deR.dbSaup).ChungName
        wSum = wSum & HLeft(wRec.Damdang, 20, False)
        ' Dashes are removed and seven zeros are appended. A value holding fewer than 13 digits is
        ' therefore zero-filled before HLeft applies the 13-character width.
        wRec.Damdangjumin = Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", "") & "0000000"
        wSum = wSum & HLeft(wRec.Damdangjumin, 13, False)

        wRec.SeunginNo = WKSREC(deR.dbSaup).kSetup14

        wSum = wSum & HLeft(wRec.SeunginNo, 35, False)

        wRec.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
        wSum = wSum & HLeft(wRec.Daehang, 5, False)

        ' Either branch appends a 1750-character field, which ends the H010 line.
        If deR.dbChamgo Is Nothing Then
            wRec.Chamgo = ""
            wSum = wSum & HLeft(vbNullChar, 1750, False)
        Else
            wRec.Chamgo = deR.dbChamgo
            wSum = wSum & HLeft(wRec.Chamgo, 1750, False)
        End If

        mRs = Nothing
        '@@@ 호 기록작업
        H010.WriteLine(wSum)

        H010.Close()
        wSum = ""

        ' Decryptsql adds a column aliased gijumin. It is later passed, with gi_enctype, to
        ' DecryptValue to build the Jumin field of each H040.1 line.
        WSql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
        WSql = WSql & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        WSql = WSql & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        WSql = WSql & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "

        ' dbYm is compared as a yyyymm string. From 200505 on, rows are ordered by gi_jy and
        ' gi_chart first, while earlier months are grouped by gi_sutak and gi_saupkiho first. This
        ' order is the order of lines in every H040 file.
        If Trim(deR.dbYm) >= "200505" Then
            WSql = WSql & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        Else
            WSql = WSql & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If

        mRs = My_SELECT(myCon, WSql, deR.dbGDbName)
        If mRs.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            mRs = Nothing
            Exit Sub
        End If

        ' The gi row count is the denominator for the progress percentage.
        wProgress = mRs.Rows.Count

        fileName = EDISendDir & "H040.1"
        fileName2 = EDISendDir & "H040.2"
        fileName3 = EDISendDir & "H040.3"
        fileName4 = EDISendDir & "H040.4"
        fileName5 = EDISendDir & "H040.5"

        '2. H040.1 명세서 일반내역   
        Dim H040_1 As New StreamWriter(fileName, False, Encoding.GetEncoding("ks_c_5601-1987"))

        '3. H040.2 상병내역   
        Dim H040_2 As New StreamWriter(fileName2, False, Encoding.GetEncoding("ks_c_5601-1987"))
        '4. H040.3 약제비상세 
        Dim H040_3 As New StreamWriter(fileName3, False, Encoding.GetEncoding("ks_c_5601-1987"))
        '5. H040.4 처방전관리코드   
        Dim H040_4 As New StreamWriter(fileName4, False, Encoding.GetEncoding("ks_c_5601-1987"))
        '6. H040.5 특정코드 상세   
        Dim H040_5 As New StreamWriter(fileName5, False, Encoding.GetEncoding("ks_c_5601-1987"))
        ' The Finally block closes all five H040 writers on every exit from the loop. That
        ' includes the Exit Sub taken when subFormEnd turns True or when a gi row has no gs rows,
        ' so lines already written stay in the files.
        Try

        wDrop = 0
        For Each mk_row As DataRow In mRs.Rows
            ' DoEvents keeps the form responsive and lets _frmChungGu set subFormEnd. That flag is
            ' checked at each loop level to stop the run.
            Application.DoEvents()
            If _frmChungGu.subFormEnd = True Then Exit Sub

            wDrop = wDrop + 1
            wSum = ""
            ' gs rows are matched to the gi row by week, saup, weibgu, chart, yuhyung, ackgubun,
            ' inymd and gi_dup. The gn, ge and gc queries below use the same key.
            wSql = " SELECT * FROM gs" & deR.dbGFile & " "
            wSql = wSql & vbCrLf & " WHERE gs_week = '" & Trim(mk_row("gi_week") & "") & "' "
            wSql = wSql & vbCrLf & " AND gs_saup = '" & Trim(mk_row("gi_saup") & "") & "' "
            wSql = wSql & vbCrLf & " AND gs_weibgu = '" & Trim(mk_row("gi_weibgu") & "") & "' "
            wSql = wSql & vbCrLf & " AND gs_chart = '" & Trim(mk_row("gi_chart") & "") & "' "
            wSql = wSql & vbCrLf & " AND gs_yuhyung = '" & Trim(mk_row("gi_yuhyung") & "") & "' "
            wSql = wSql & vbCrLf & " AND gs_ackgubun = '" & Trim(mk_row("gi_ackgubun") & "") & "' "
            wSql = wSql & vbCrLf & " AND gs_inymd = '" & Trim(mk_row("gi_inymd") & "") & "' "
            wSql = wSql & vbCrLf & " AND gs_gidup = " & mk_row("gi_dup") & " "
            wSql = wSql & vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "

            svRs = My_SELECT(myCon, wSql, deR.dbGDbName)
            ' Every gi row needs at least one gs row; a row without any stops the whole run with a
            ' message.
            If svRs.Rows.Count = 0 Then
                Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                mRs = Nothing
                svRs = Nothing
                Exit Sub
            End If

            '3) 상병레코드   
            Erase sRec
            ' Erase followed by ReDim Preserve sRec(0) drops the entries left from the previous gi
            ' row and keeps slot 0 as the unused placeholder.
            ReDim Preserve sRec(0)

            nMok = 0

            sgCount = 0
            sg1 = 0

            For Each sRow As DataRow In svRs.Rows
                Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then Exit Sub

                Dim chk As Boolean = False
                sangBun = Trim(sRow.Item("gs_skgubun") & "")
                ' Any gs_skgubun other than "3" is renumbered by position: it becomes "1" while
                ' nothing has been kept yet, and "2" after that. So at most one kept row carries
                ' "1".
                If Trim(sangBun) <> "3" Then
                    If nMok = 0 Then
                        sangBun = "1"
                    Else
                        sangBun = "2"
                    End If
                End If
                Select Case Trim(sangBun)
                    Case "1"
                        '주상병이면
                        chk = True
                    Case "2"
                        chk = True
                        sgCount = sgCount + 1
                    Case "3"
                        chk = True
                        sg1 = sg1 + 1
                    Case Else
                        Msg(Trim(mk_row("gi_suname") & "") & "(" & Trim(mk_row("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!", MessageBoxButtons.OK, 1, "")
                        mRs = Nothing
                        svRs = Nothing
                        Exit Sub

                End Select
                ' Rows past 29 of class "2" or past 10 of class "3" are dropped: the counter is
                ' held at its cap and chk is cleared, so the row is not stored.
                If sgCount > 29 Then
                    sgCount = 29
                    chk = False
                End If
                If sg1 > 10 Then
                    sg1 = 10
                    chk = False
                End If

                If chk = True Then
                    nMok = nMok + 1
                    ' With those caps and at most one "1" row, no more than 40 rows can be kept.
                    ' The Exit For stops storing once nMok would pass 40.
                    If nMok > 40 Then Exit For

                    ReDim Preserve sRec(nMok)
                    sRec(nMok).skGubun = sangBun
                    ' Dots are removed from the code before the 6-character width is applied, e.g.
                    ' "A12.3" becomes "A123".
                    sRec(nMok).skCode = HLeft(Replace(Trim(sRow.Item("gs_skcode") & ""), ".", ""), 6, False)
                    sRec(nMok).Specialcode = Trim(sRow.Item("gs_specialcode") & "")
                    sRec(nMok).Sanghae = Trim(sRow.Item("gs_sanghae") & "")
                    sRec(nMok).Susul = Trim(sRow.Item("gs_susul") & "")
                    sRec(nMok).Kwamok = Trim(sRow.Item("gs_kwamok") & "")
                    sRec(nMok).Skymd = Trim(sRow.Item("gs_ymd") & "")
                    sRec(nMok).Fill = ""
                    ' Gyungro joins two source columns. Only sRec(1)'s Gyungro and Result are
                    ' copied into the H040.1 line.
                    sRec(nMok).Gyungro = Trim(sRow.Item("gs_chakgyungro") & "") & Trim(sRow.Item("gs_ibgyungro") & "")
                    sRec(nMok).Result = Trim(sRow.Item("gs_result") & "")

                End If
            Next
            svRs = Nothing
            wSum = ""
            ' Starts the H040.1 line for this gi row. The ChungguNO and gi_ilyun written here are
            ' repeated at the start of this row's lines in H040.2 to H040.5.
            kRec.ChungguNO = deR.dbYm & Format(Val(chasu), "0000")
            wSum = wSum & HLeft(kRec.ChungguNO, 10, False)
            kRec.Ilyun = Format(Val(mk_row("gi_ilyun")), "00000")
            wSum = wSum & HLeft(kRec.Ilyun, 5, False)
            If deR.dbWeibgu = "1" Then
                If UCase(Trim(deR.dbGubun)) = "P" Then
                    kRec.Soesikno = "H042"
                Else
                    '3. 정신질환산출내역(외래) 
                    kRec.Soesikno = "H040"
                End If
            ElseIf deR.dbWeibgu = "2" Then
                '4. 정액산정특례내역(외래)
                kRec.Soesikno = "H041"
            End If

            wSum = wSum & HLeft(kRec.Soesikno, 4, False)
            kRec.Yoyangkiho = Yoyangkiho
            wSum = wSum & HLeft(kRec.Yoyangkiho, 8, False)
            kRec.saupKiho = Trim(mk_row("gi_saupkiho") & "")
            wSum = wSum & HLeft(kRec.saupKiho, 8, False)
            kRec.Jongbl = ""
            ' A non-numeric gi_jongbl leaves the field empty; a numeric one is stored through Val,
            ' e.g. "07" becomes "7".
            If IsNumeric(mk_row("gi_jongbl") & "") = True Then
                kRec.Jongbl = Val(mk_row("gi_jongbl") & "")
            End If
            ' The value "7" is rewritten to "6" when kSetup10 of the current saup is "M" or weibgu
            ' is "1", and to "8" otherwise.
            If Trim(kRec.Jongbl) = "7" Then
                If UCase(Trim(WKSREC(deR.dbSaup).kSetup10)) = "M" Then
                    kRec.Jongbl = "6"
                Else
                    If Trim(deR.dbWeibgu) = "1" Then
                        kRec.Jongbl = "6"
                    Else
                        kRec.Jongbl = "8"
                    End If
                End If

            End If

            wSum = wSum & HLeft(kRec.Jongbl, 1, False)
            kRec.Gongsang = Trim(mk_row("gi_machino") & "")
            wSum = wSum & HLeft(kRec.Gongsang, 1, False)

            ' Chunggu values are compared as strings, so any value sorting above "0" takes this
            ' branch. Here chunggu comes from deR, Jupsuno prefers gi_etc3 over gi_jupsuno, and
            ' Sayu is filled only for chunggu "1".
            If Trim(deR.dbChunggu) > "0" Then
                kRec.Chunggu = deR.dbChunggu
                wSum = wSum & HLeft(kRec.Chunggu, 1, False)

                If Trim(mk_row("gi_etc3") & "") <> "" Then
                    kRec.Jupsuno = Trim(mk_row("gi_etc3") & "")
                Else
                    kRec.Jupsuno = Trim(mk_row("gi_jupsuno") & "")

                End If

                wSum = wSum & HLeft(kRec.Jupsuno, 7, False)
                kRec.Myungilyun = Format(Val(mk_row("gi_beforeilyun")), "00000")
                wSum = wSum & HLeft(kRec.Myungilyun, 5, False)
                kRec.Sayu = ""
                If Trim(deR.dbChunggu) = "1" Then
                    kRec.Sayu = Trim(mk_row("gi_sayu") & "")
                End If
                wSum = wSum & HLeft(kRec.Sayu, 2, False)
            Else
                ' Without a chunggu on deR, the per-row values are used instead. Their zero
                ' placeholders "0", "0000000" and "00000" are written as empty fields.
                kRec.Chunggu = Trim(mk_row("gi_chunggu") & "")
                If Trim(kRec.Chunggu) = "0" Then kRec.Chunggu = ""
                wSum = wSum & HLeft(kRec.Chunggu, 1, False)
                kRec.Jupsuno = Trim(mk_row("gi_etc3") & "")
                If Trim(kRec.Jupsuno) = "0000000" Then kRec.Jupsuno = ""
                wSum = wSum & HLeft(kRec.Jupsuno, 7, False)
                kRec.Myungilyun = Format(Val(mk_row("gi_beforeilyun")), "00000")
                If Trim(kRec.Myungilyun) = "00000" Then kRec.Myungilyun = ""
                wSum = wSum & HLeft(kRec.Myungilyun, 5, False)
                kRec.Sayu = ""
                wSum = wSum & HLeft(kRec.Sayu, 2, False)
            End If
            kRec.FirstIbymd = ""
            ' FirstIbymd is filled only for weibgu "1", and only when the chosen date differs from
            ' gi_chymd. Dates are yyyymmdd strings, so comparing with "20080301" follows calendar
            ' order.
            If Trim(deR.dbWeibgu) = "1" Then
                imsi = Trim(mk_row("gi_etc4") & "")
                ' gi_etc4 is preferred and gi_ibymd is the fallback. When the chosen date is
                ' earlier than 20080301, gi_ibymd is compared and written instead.
                If Trim(imsi) = "" Then imsi = Trim(mk_row("gi_ibymd") & "")
                If Trim(imsi) >= "20080301" Then
                    If Trim(imsi) <> Trim(mk_row("gi_chymd") & "") Then
                        kRec.FirstIbymd = Trim(imsi)
                    End If
                Else
                    If Trim(mk_row("gi_ibymd") & "") <> Trim(mk_row("gi_chymd") & "") Then
                        kRec.FirstIbymd = Trim(mk_row("gi_ibymd") & "")
                    End If
                End If
            End If

            wSum = wSum & HLeft(kRec.FirstIbymd, 8, False)
            kRec.Gaesiil = Trim(mk_row("gi_chymd") & "")
            wSum = wSum & HLeft(kRec.Gaesiil, 8, False)
            kRec.Piboname = Trim(mk_row("gi_piboname") & "")
            wSum = wSum & HLeft(kRec.Piboname, 20, False)
            kRec.Jungno = Trim(mk_row("gi_jungno") & "")
            wSum = wSum & HLeft(kRec.Jungno, 20, False)
            kRec.Suname = Trim(mk_row("gi_suname") & "")
            wSum = wSum & HLeft(kRec.Suname, 20, False)
            '## 주민번호 복호화 추가 Start
            kRec.Jumin = Replace(
                 DecryptValue(
                    Trim(mk_row("gijumin") & ""),
                    Trim(mk_row("gi_enctype") & "")
                 ), "-", "")
            '## 주민번호 복호화 추가 End
            wSum = wSum & HLeft(kRec.Jumin, 13, False)
            kRec.Kigan = Format(Val(mk_row("gi_kigan")), "000")
            wSum = wSum & HLeft(kRec.Kigan, 3, False)
            kRec.Ilsu = Format(Val(mk_row("gi_ilsu")), "000")
            wSum = wSum & HLeft(kRec.Ilsu, 3, False)
            kRec.Nawonil = Trim(mk_row("gi_naewonil") & "")
            ' Every "9" in the 31-character gi_naewonil string is turned into "1" before writing.
            kRec.Nawonil = Replace(kRec.Nawonil, "9", "1")
            wSum = wSum & HLeft(kRec.Nawonil, 31, False)
            ' sRec(1) always exists here. The first gs row is never dropped because both caps
            ' start at zero, and at least one gs row was found.
            kRec.Gyungro = sRec(1).Gyungro
            wSum = wSum & HLeft(kRec.Gyungro, 2, False)
            kRec.Result = sRec(1).Result
            wSum = wSum & HLeft(kRec.Result, 2, False)
            kRec.Sugagubun = Trim(mk_row("gi_gongjechk") & "")
            ' From dbYm 200901 on, Sugagubun and Bohoja are always empty. Before that, Sugagubun
            ' is kept only if it sorts at or above "1", and Bohoja only if it is "9".
            If Trim(kRec.Sugagubun) < "1" Or Trim(deR.dbYm) >= "200901" Then kRec.Sugagubun = ""
            wSum = wSum & HLeft(kRec.Sugagubun, 1, False)
            kRec.Bohoja = Trim(mk_row("gi_gongsangchk") & "")
            If Trim(kRec.Bohoja) <> "9" Or Trim(deR.dbYm) >= "200901" Then kRec.Bohoja = ""
            wSum = wSum & HLeft(kRec.Bohoja, 1, False)
            kRec.ToyakIlsu = Format(Val(mk_row("gi_chohaesu")), "000")
            ' From 200901 on, ToyakIlsu and Chogto are written as "000" whatever the row holds.
            If Trim(deR.dbYm) >= "200901" Then kRec.ToyakIlsu = "000"
            wSum = wSum & HLeft(kRec.ToyakIlsu, 3, False)
            kRec.Chogto = Format(Val(mk_row("gi_jaehaesu")), "000")
            If Trim(deR.dbYm) >= "200901" Then kRec.Chogto = "000"
            wSum = wSum & HLeft(kRec.Chogto, 3, False)
            kRec.Chong = Format(Val(mk_row("gi_chong")), "0000000000")
            wSum = wSum & HLeft(kRec.Chong, 10, False)
            kRec.Bon = Format(Val(mk_row("gi_bon")), "0000000000")
            wSum = wSum & HLeft(kRec.Bon, 10, False)
            kRec.Chung = Format(Val(mk_row("gi_chung")), "0000000000")
            wSum = wSum & HLeft(kRec.Chung, 10, False)
            kRec.Kikum = Format(Val(mk_row("gi_jangkikum")), "0000000000")
            wSum = wSum & HLeft(kRec.Kikum, 10, False)
            kRec.Daebul = Format(Val(mk_row("gi_daebulkum")), "0000000000")
            wSum = wSum & HLeft(kRec.Daebul, 10, False)
            kRec.BChong = Format(Val(mk_row("gi_bchong")), "0000000000")
            wSum = wSum & HLeft(kRec.BChong, 10, False)
            kRec.chongKumak = Format(Val(mk_row("gi_chongkumak")), "0000000000")
            wSum = wSum & HLeft(kRec.chongKumak, 10, False)
            kRec.BChung = Format(Val(mk_row("gi_bchung")), "0000000000")
            wSum = wSum & HLeft(kRec.BChung, 10, False)
            kRec.hChongKumak = "0000000000"
            ' hChongKumak is read from gi_etc5 when that value is numeric, and stays "0000000000"
            ' otherwise.
            If IsNumeric(Trim(mk_row("gi_etc5") & "")) = True Then kRec.hChongKumak = Format(Val(mk_row("gi_etc5")), "0000000000")
            wSum = wSum & HLeft(kRec.hChongKumak, 10, False)
            kRec.drugMargin = Format(Val(mk_row("gi_drugmargin")), "0000000000")
            wSum = wSum & HLeft(kRec.drugMargin, 10, False)
            kRec.bhBonKumak = Format(Val(mk_row("gi_bhbonkumak")), "0000000000")
            wSum = wSum & HLeft(kRec.bhBonKumak, 10, False)
            H040_1.WriteLine(wSum)
            wSum = ""
            '@@ 상병     
            nMok = UBound(sRec)
            For ix As Int64 = 1 To nMok
                Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then Exit Sub

                wSum = ""
                dRec.ChungguNO = Trim(deR.dbYm) & Format(Val(chasu), "0000")
                wSum = wSum & HLeft(dRec.ChungguNO, 10, False)
                dRec.Ilyun = Format(Val(mk_row("gi_ilyun")), "00000")
                wSum = wSum & HLeft(dRec.Ilyun, 5, False)
                dRec.skGubun = Trim(sRec(ix).skGubun)
                wSum = wSum & HLeft(dRec.skGubun, 1, False)
                dRec.skCode = Trim(sRec(ix).skCode)
                wSum = wSum & HLeft(dRec.skCode, 6, False)
                dRec.Kwamok = Trim(sRec(ix).Kwamok)
                wSum = wSum & HLeft(dRec.Kwamok, 2, False)
                H040_2.WriteLine(wSum)
            Next

            wSum = ""
            '@ 약제비 상세 
            wSql = " SELECT * FROM gn" & deR.dbGFile & " "
            wSql = wSql & vbCrLf & " WHERE gn_week = '" & mk_row("gi_week") & "" & "' "
            wSql = wSql & vbCrLf & " AND gn_saup = '" & mk_row("gi_saup") & "" & "' "
            wSql = wSql & vbCrLf & " AND gn_weibgu = '" & mk_row("gi_weibgu") & "" & "'  "
            wSql = wSql & vbCrLf & " AND gn_chart = '" & mk_row("gi_chart") & "" & "' "
            wSql = wSql & vbCrLf & " AND gn_yuhyung = '" & mk_row("gi_yuhyung") & "" & "' "
            wSql = wSql & vbCrLf & " AND gn_ackgubun = '" & mk_row("gi_ackgubun") & "" & "' "
            wSql = wSql & vbCrLf & " AND gn_inymd = '" & mk_row("gi_inymd") & "" & "' "
            wSql = wSql & vbCrLf & " AND gn_gidup = " & mk_row("gi_dup") & " "
            wSql = wSql & vbCrLf & " AND gn_yakgu <> '0' "
            wSql = wSql & vbCrLf & " AND gn_hcode < '20' "
            wSql = wSql & vbCrLf & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "

            svRs = My_SELECT(myCon, wSql, deR.dbGDbName)
            If svRs.Rows.Count > 0 Then
                For Each nRow As DataRow In svRs.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub
                    wSum = ""
                    iRec.ChungguNO = Trim(deR.dbYm) & Format(Val(chasu), "0000")
                    wSum = wSum & HLeft(iRec.ChungguNO, 10, False)
                    iRec.Ilyun = Format(Val(mk_row("gi_ilyun")), "00000")
                    wSum = wSum & HLeft(iRec.Ilyun, 5, False)
                    ' A numeric hcode is normalised to two digits, e.g. "2" becomes "02", so the
                    ' comparisons below can match. mCode is always formatted to two digits through
                    ' Val.
                    If IsNumeric(nRow.Item("gn_hcode")) = True Then
                        iRec.hCode = Format(Val(Trim(nRow.Item("gn_hcode") & "")), "00")
                    Else
                        iRec.hCode = Trim(nRow.Item("gn_hcode") & "")
                    End If
                    iRec.mCode = Format(Val(Trim(nRow.Item("gn_mcode") & "")), "00")
                    jaeChk = Trim(nRow.Item("gn_etc2") & "")
                    '화상분류구분
                    If (Trim(iRec.hCode) = "02") And (Trim(iRec.mCode) = "09") Then
                        If HLeft(jaeChk, 1, False) = "9" Then
                            If Trim(jaeChk) = "95" Then
                                iRec.mCode = "11"
                            Else
                                iRec.mCode = "10"
                            End If
                        Else
                            iRec.mCode = "99"
                        End If
                    ElseIf (Trim(iRec.hCode) = "03") And (Trim(iRec.mCode) = "09") Then
                        iRec.mCode = "99"
                    ElseIf (Trim(iRec.hCode) = "04") And (Trim(iRec.mCode) = "09") Then
                        iRec.mCode = "99"
                    ElseIf (Trim(iRec.hCode) = "08") And (Trim(iRec.mCode) = "09") Then
                        iRec.mCode = "99"
                    ElseIf (Trim(iRec.hCode) = "11") Then
                        iRec.hCode = "S"
                        iRec.mCode = "01"
                    ElseIf (Trim(iRec.hCode) = "12") Then
                        iRec.hCode = "S"
                        If HLeft(jaeChk, 1, False) = "1" Then
                            iRec.mCode = "02"
                        ElseIf HLeft(jaeChk, 1, False) = "2" Then
                            iRec.mCode = "03"
                        End If
                    ElseIf (Trim(iRec.hCode) = "14") Then
                        iRec.hCode = "L"
                    ElseIf (Trim(iRec.hCode) = "15") Then
                        iRec.hCode = "T"
                        iRec.mCode = "01"
                    ElseIf (Trim(iRec.hCode) = "17") Then
                        iRec.hCode = "V"
                    ElseIf (Trim(iRec.hCode) = "18") Then
                        iRec.hCode = "W"
                    ElseIf (Trim(iRec.hCode) = "19") Then
                        iRec.hCode = "X"
                    End If
                    wSum = wSum & HLeft(iRec.hCode, 2, False)
                    wSum = wSum & HLeft(iRec.mCode, 2, False)
                    iRec.LineNO = Format(Val(nRow.Item("gn_dup")), "0000")
                    wSum = wSum & HLeft(iRec.LineNO, 4, False)
                    iRec.Yakgu = Trim(nRow.Item("gn_yakgu") & "")
                    wSum = wSum & HLeft(iRec.Yakgu, 1, False)
                    iRec.Code = Trim(nRow.Item("gn_ycode") & "")
                    wSum = wSum & HLeft(iRec.Code, 9, False)
                    ' The unit price keeps two decimals without the point: 1234.5 formats to
                    ' "00001234.50" and becomes "0000123450", exactly 10 characters.
                    iRec.Danga = Replace(Format(Val(nRow.Item("gn_danga")), "00000000.00"), ".", "")
                    wSum = wSum & HLeft(iRec.Danga, 10, False)
                    dDrug = nRow.Item("gn_ilto")
                    dHaesu = nRow.Item("gn_haesu")
                    dToyak = nRow.Item("gn_toyak")
                    ' The defaults mean 1.00 for Ilto (two implied decimals) and 1.0000 for hToyak
                    ' (four implied decimals). They remain whenever the branches below do not
                    ' replace them.
                    iRec.Ilto = "0000100"
                    iRec.hToyak = "000010000"

                    ' For yakgu "3" or "4", gn_toyak times gn_haesu is compared with gn_ilto. If
                    ' the product is smaller, gn_ilto goes into hToyak and Ilto keeps 1.00; e.g.
                    ' 0.5 times 3 gives 1.5, below an ilto of 2, so hToyak is "000020000".
                    ' Otherwise haesu goes into Ilto and toyak into hToyak.
                    If Trim(iRec.Yakgu) = "3" Or Trim(iRec.Yakgu) = "4" Then
                        If dToyak * dHaesu < dDrug Then
                            iRec.hToyak = Replace(Format(Val(nRow.Item("gn_ilto")), "00000.0000"), ".", "")
                        Else
                            iRec.Ilto = Replace(Format(Val(nRow.Item("gn_haesu")), "00000.00"), ".", "")
                            iRec.hToyak = Replace(Format(Val(nRow.Item("gn_toyak")), "00000.0000"), ".", "")
                        End If
                    Else
                        ' Other yakgu values write gn_ilto into Ilto with two implied decimals,
                        ' e.g. 1.5 becomes "0000150", and keep the 1.0000 default in hToyak.
                        iRec.Ilto = Replace(Format(Val(nRow.Item("gn_ilto")), "00000.00"), ".", "")
                    End If

                    iRec.Chongto = Format(Val(nRow.Item("gn_chongto")), "000")
                    ' Ilto, Chongto and hToyak are appended in this order, which differs from the
                    ' order in which they were assigned.
                    wSum = wSum & HLeft(iRec.Ilto, 7, False)
                    wSum = wSum & HLeft(iRec.Chongto, 3, False)
                    wSum = wSum & HLeft(iRec.hToyak, 9, False)
                    iRec.Kumak = Format(Val(nRow.Item("gn_kumak")), "0000000000")
                    wSum = wSum & HLeft(iRec.Kumak, 10, False)
                    iRec.mDanga = Format(Val(nRow.Item("gn_mdanga")), "0000000000")
                    wSum = wSum & HLeft(iRec.mDanga, 10, False)
                    iRec.drugMargin = Format(Val(nRow.Item("gn_drugmargin")), "0000000000")
                    wSum = wSum & HLeft(iRec.drugMargin, 10, False)
                    iRec.Ymd = Trim(nRow.Item("gn_ymd") & "")
                    wSum = wSum & HLeft(iRec.Ymd, 8, False)
                    H040_3.WriteLine(wSum)

                Next
            End If

            svRs = Nothing

            '5. H040.4 처방전관리코드 
            wSql = " SELECT * FROM ge" & deR.dbGFile & " "
            wSql = wSql & vbCrLf & " WHERE ge_week = '" & mk_row("gi_week") & "' "
            wSql = wSql & vbCrLf & " AND ge_saup = '" & mk_row("gi_saup") & "' "
            wSql = wSql & vbCrLf & " AND ge_weibgu = '" & mk_row("gi_weibgu") & "' "
            wSql = wSql & vbCrLf & " AND ge_chart = '" & mk_row("gi_chart") & "' "
            wSql = wSql & vbCrLf & " AND ge_yuhyung = '" & mk_row("gi_yuhyung") & "' "
            wSql = wSql & vbCrLf & " AND ge_ackgubun = '" & mk_row("gi_ackgubun") & "' "
            wSql = wSql & vbCrLf & " AND ge_inymd = '" & mk_row("gi_inymd") & "' "
            wSql = wSql & vbCrLf & " AND ge_gidup = " & mk_row("gi_dup") & " "
            wSql = wSql & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

            svRs = My_SELECT(myCon, wSql, deR.dbGDbName)
            If svRs.Rows.Count > 0 Then
                For Each eRow As DataRow In svRs.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub
                    wSum = ""
                    nRec.ChungguNO = Trim(deR.dbYm) & Format(Val(chasu), "0000")
                    wSum = wSum & HLeft(nRec.ChungguNO, 10, False)
                    nRec.Ilyun = Format(Val(mk_row("gi_ilyun")), "00000")
                    wSum = wSum & HLeft(nRec.Ilyun, 5, False)
                    ' The 13-character Gyobu joins the 8-character ge_ymd with ge_gyobu
                    ' zero-filled to five digits, e.g. "20090315" and 12 give "2009031500012".
                    nRec.Gyobu = Trim(eRow.Item("ge_ymd") & "") & Format(Val(eRow.Item("ge_gyobu") & ""), "00000")
                    wSum = wSum & HLeft(nRec.Gyobu, 13, False)
                    nRec.Ilsu = Format(Val(eRow.Item("ge_ilsu")), "000")
                    wSum = wSum & HLeft(nRec.Ilsu, 3, False)
                    nRec.Jojehaesu = Format(Val(eRow.Item("ge_jojehaesu")), "00")
                    wSum = wSum & HLeft(nRec.Jojehaesu, 2, False)
                    nRec.LineNO = Format(Val(eRow.Item("ge_dup")), "0000")
                    wSum = wSum & HLeft(nRec.LineNO, 4, False)
                    nRec.Yakgu = Trim(eRow.Item("ge_yakgu") & "")
                    wSum = wSum & HLeft(nRec.Yakgu, 1, False)
                    nRec.Code = Trim(eRow.Item("ge_ycode") & "")
                    wSum = wSum & HLeft(nRec.Code, 9, False)
                    ' ge_ilto is written with four implied decimals in 9 characters, the same
                    ' layout as hToyak in H040.3.
                    nRec.hToyak = Replace(Format(Val(eRow.Item("ge_ilto")), "00000.0000"), ".", "")
                    wSum = wSum & HLeft(nRec.hToyak, 9, False)
                    nRec.Haesu = Format(Val(eRow.Item("ge_haesu")), "00")
                    wSum = wSum & HLeft(nRec.Haesu, 2, False)
                    nRec.Chongto = Format(Val(eRow.Item("ge_chongto")), "000")
                    wSum = wSum & HLeft(nRec.Chongto, 3, False)
                    H040_4.WriteLine(wSum)
                Next
            End If
            svRs = Nothing

            '# 6. H040.5 특정코드 상세   
            wSql = " SELECT * FROM gc" & deR.dbGFile & " "
            wSql = wSql & vbCrLf & " WHERE gc_week = '" & mk_row("gi_week") & "' "
            wSql = wSql & vbCrLf & " AND gc_saup = '" & mk_row("gi_saup") & "' "
            wSql = wSql & vbCrLf & " AND gc_weibgu = '" & mk_row("gi_weibgu") & "' "
            wSql = wSql & vbCrLf & " AND gc_chart = '" & mk_row("gi_chart") & "' "
            wSql = wSql & vbCrLf & " AND gc_yuhyung = '" & mk_row("gi_yuhyung") & "' "
            wSql = wSql & vbCrLf & " AND gc_ackgubun = '" & mk_row("gi_ackgubun") & "' "
            wSql = wSql & vbCrLf & " AND gc_inymd = '" & mk_row("gi_inymd") & "' "
            wSql = wSql & vbCrLf & " AND gc_gidup = " & mk_row("gi_dup") & " "
            ' Before dbYm 200901 only gc rows with spgubun '1' are selected; from 200901 on, every
            ' spgubun is included.
            If Trim(deR.dbYm) < "200901" Then
                wSql = wSql & vbCrLf & " AND gc_spgubun = '1' "
            End If
            wSql = wSql & vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

            svRs = My_SELECT(myCon, wSql, deR.dbGDbName)
            If svRs.Rows.Count > 0 Then
                For Each cRow As DataRow In svRs.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then Exit Sub

                    wSum = ""
                    cRec.ChungguNO = Trim(deR.dbYm) & Format(Val(chasu), "0000")
                    wSum = wSum & HLeft(cRec.ChungguNO, 10, False)
                    cRec.Ilyun = Format(Val(mk_row("gi_ilyun")), "00000")
                    wSum = wSum & HLeft(cRec.Ilyun, 5, False)
                    cRec.spGubun = Trim(cRow.Item("gc_spgubun") & "")
                    wSum = wSum & HLeft(cRec.spGubun, 1, False)
                    cRec.Gyobu = ""
                    ' Gyobu comes from gc_etc1 only for spGubun "3", and LineNO from gc_gndup only
                    ' for "2" or "3". Other rows write an empty Gyobu and "0000".
                    If Trim(cRec.spGubun) = "3" Then
                        cRec.Gyobu = Trim(cRow.Item("gc_etc1") & "")
                    End If
                    wSum = wSum & HLeft(cRec.Gyobu, 13, False)
                    cRec.LineNO = "0000"

                    If Trim(cRec.spGubun) = "2" Or Trim(cRec.spGubun) = "3" Then
                        cRec.LineNO = Format(Val(cRow.Item("gc_gndup")), "0000")
                    End If
                    wSum = wSum & HLeft(cRec.LineNO, 4, False)
                    cRec.spCode = Trim(cRow.Item("gc_spcode") & "")
                    wSum = wSum & HLeft(cRec.spCode, 5, False)
                    ' Line breaks inside gc_chamgo are replaced by spaces, so each gc row stays a
                    ' single line of H040.5 before the 700-character width is applied.
                    cRec.Chamgo = Replace(Trim(cRow.Item("gc_chamgo") & ""), vbCrLf, " ")
                    wSum = wSum & HLeft(cRec.Chamgo, 700, False)
                    H040_5.WriteLine(wSum)
                Next
            End If
            svRs = Nothing
            ' Example: after 3 of 8 gi rows, 3 / 8 * 100 = 37.5, which CLng rounds to the even
            ' value 38, showing "38%".
            cBar.ProgressText = CLng((wDrop / wProgress) * 100) & "%"
        Next
        mRs = Nothing
        cBar.Visible = False

        Finally
        H040_1.Close()
        H040_2.Close()
        H040_3.Close()
        H040_4.Close()
        H040_5.Close()
        End Try

        ediSending = True
        Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")

    End Sub

End Class
