' Prepares the EDI send files for the selection held in deR and writes them under EDISendDir in
' the ks_c_5601-1987 code page. It first runs the IlyunAdd_Han, ChungNoSave and GunsuCheck steps.
' It then writes one C010 summary line from the summed gt totals. Next it walks every matching gi
' row and writes that row's main record, its gs rows, its gn rows and its gc rows to four separate
' files. Every line is built by appending fields in a fixed order, each through HLeft with its own
' width, and every line starts with the same ChungguNO. ediEnding is set True only when the run
' reaches its last statement, so every early exit reports an unfinished run.
Option Strict Off
Option Explicit On

Imports System.IO
Imports cspModCommon
Imports cspCalculateStructure.clsCalculateStructure
Imports cspChungGu.modEDIStructure
Imports cspChungGu.modChunggu
Imports cspControls
Imports cspCalculate.clsCalculate
Imports cspModels.KyeGodataModels
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports AxXtremeSuiteControls

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Yoyangkiho is copied into the header and into each main detail record. ediEnding is ByRef
    ''' and is cleared first, so the caller can tell whether the files were completed.
    ''' </summary>
    Private Sub V020JaboReady_Han(ByVal Yoyangkiho As String, ByRef ediEnding As Boolean)

        ' Only A1 is ever written to a file. These record variables are filled field by field so
        ' their contents mirror what was just appended to A1, and the same variables are reused
        ' for every row.
        Dim oHead As C010V010
        Dim oSpcD As C1101V020_Han
        Dim oSkcD As C1102V010_Han
        Dim oGdcD As C1103V010_Han
        Dim oGunsu As C1104V010_Han
        Dim sSql As String
        Dim Recordset As DataTable
        Dim varReturn As String
        Dim sReturn As String

        ediEnding = False

        lblinfo.Text = "한방 자동차보험 EDI 준비작업"

        ' These three preparation calls run in this order with the same "07" argument. A False
        ' from IlyunAdd_Han stops the run before any output file is opened.
        If Not IlyunAdd_Han("07", "") Then
            Exit Sub
        End If

        ErrLog2("ChungNoSave", False)

        ' The returned value becomes the last four digits of every ChungguNO below. For example,
        ' "12" is formatted as "0012".
        varReturn = ChungNoSave("07", "")

        ErrLog2("ChungNoSave==" & varReturn, False)

        ' GunsuCheck answers with a status string. A leading "N" aborts the run, and the message
        ' shown starts at the third character, so "N:abc" displays "abc".
        sReturn = GunsuCheck("07", "")
        If Strings.Left(sReturn, 1) = "N" Then
            msg(Mid(sReturn, 3))
            Exit Sub
        End If

        ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        ' The progress bar is hidden again only after the last gi row has been written.
        cBar.IsRunning = True
        cBar.Visible = True

        Dim A1 As String
        Dim aC010 As String
        Dim rsSang As DataTable

        Dim spd As System.IO.StreamWriter
        aC010 = EDISendDir & "C010"

        ' The False argument makes the writer overwrite any existing C010 file instead of
        ' appending to it.
        spd = New StreamWriter(aC010, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ' Sums each total across its five column groups for the selection. Of these sums, only
        ' gtcnt, gtChong, gtBon and gtChung are read into the header.
        sSql = "   SELECT   SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak) AS gttoyak, "
        sSql += vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu   + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "
        sSql += vbCrLf & " SUM(gt_nooncnt   + gt_yulcnt    + gt_aekcnt   + gt_oldcnt   + gt_sancnt  ) AS gtcnt, "
        sSql += vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong) AS gtchong, "
        sSql += vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon  ) AS gtbon, "
        sSql += vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung) AS gtchung, "
        sSql += vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum) AS gtkikum, "
        sSql += vbCrLf & " SUM(gt_sang) AS gtsang, "
        sSql += vbCrLf & " SUM(gt_chachung) AS gtchachung, "
        sSql += vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
        sSql += vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak "
        sSql += vbCrLf & " FROM gt" & deR.dbGFile & "  "
        sSql += vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        sSql += vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        sSql += vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        ' gt_sutak is compared as text, so only values that sort between '70' and '71' pass. The
        ' gi query repeats this filter so the header totals and the detail records cover the same
        ' rows.
        sSql += vbCrLf & " AND gt_sutak >= '70' "
        sSql += vbCrLf & " AND gt_sutak <= '71' "

        Recordset = My_SELECT(myCon, sSql, deR.dbGDbName)
        If Recordset.Rows.Count = 0 Then
            msg("조건에 맞는 검색자료가 없습니다.!!")
            Recordset = Nothing
            Exit Sub
        End If

        ' Select with no filter returns all rows as an array, and the aggregate query gives a
        ' single row, which is read as gRows(0).
        Dim gRows As DataRow() = Recordset.Select

        A1 = ""
        ' Fields must be appended in exactly this order and at these widths. Changing one width
        ' shifts every later column of the C010 line.
        oHead.Version = "020"
        A1 = A1 & HLeft(oHead.Version, 3)
        oHead.MVersion = "020"
        A1 = A1 & HLeft(oHead.MVersion, 3)
        oHead.saupKiho = ""
        A1 = A1 & HLeft(oHead.saupKiho, 2)
        ' ChungguNO is the trimmed dbYm followed by varReturn padded to four digits. A
        ' six-character dbYm plus "0012" gives the ten characters HLeft keeps.
        oHead.ChungguNO = Trim(deR.dbYm) & Format(Val(varReturn), "0000")
        A1 = A1 & HLeft(oHead.ChungguNO, 10)
        oHead.Seosikno = "C010"
        A1 = A1 & HLeft(oHead.Seosikno, 4)
        oHead.Yoyangkiho = Yoyangkiho
        A1 = A1 & HLeft(oHead.Yoyangkiho, 8)
        oHead.SusinSite = "1"
        A1 = A1 & HLeft(oHead.SusinSite, 1)
        oHead.BohumGubun = "8"
        A1 = A1 & HLeft(oHead.BohumGubun, 1)
        oHead.Chunggu = deR.dbChunggu
        ' A dbChunggu of "0" is sent as blank, and any other value passes through unchanged.
        If Trim(oHead.Chunggu) = "0" Then
            oHead.Chunggu = ""
        End If
        A1 = A1 & HLeft(oHead.Chunggu, 1)
        oHead.WeekDanwi = deR.dbWeek
        A1 = A1 & HLeft(oHead.WeekDanwi, 1)
        oHead.JinryoGu = "9"
        A1 = A1 & HLeft(oHead.JinryoGu, 1)
        oHead.Jinryobunya = ""
        ' Jinryobunya is "9" only when WSREC.HanLocalYn is set; otherwise it is blank.
        If WSREC.HanLocalYn Then
            oHead.Jinryobunya = "9"
        End If
        A1 = A1 & HLeft(oHead.Jinryobunya, 1)
        ' HyungTae is "8" for a dbWeibgu of "1" and "9" for any other value. The same dbWeibgu
        ' test later picks C110 or C111 for the detail records.
        If Trim(deR.dbWeibgu) = "1" Then
            oHead.HyungTae = "8"
        Else
            oHead.HyungTae = "9"
        End If
        A1 = A1 & HLeft(oHead.HyungTae, 1)
        oHead.Jinym = deR.dbYm
        A1 = A1 & HLeft(oHead.Jinym, 6)
        ' Counts are padded to six digits and money totals to twelve. For example, a gtChong of
        ' 52000 becomes "000000052000".
        oHead.Gensu = Format(Val(gRows(0).Item("gtcnt")), "000000")
        A1 = A1 & HLeft(oHead.Gensu, 6)
        oHead.Chong = Format(Val(gRows(0).Item("gtChong")), "000000000000")
        A1 = A1 & HLeft(oHead.Chong, 12)
        oHead.Bon = Format(Val(gRows(0).Item("gtBon")), "000000000000")
        A1 = A1 & HLeft(oHead.Bon, 12)
        oHead.Chung = Format(Val(gRows(0).Item("gtChung")), "000000000000")
        A1 = A1 & HLeft(oHead.Chung, 12)
        oHead.Chungymd = deR.dbCymd
        A1 = A1 & HLeft(oHead.Chungymd, 8)
        oHead.Chungname = WKSREC(deR.dbSaup).Daepyo
        A1 = A1 & HLeft(oHead.Chungname, 20)
        oHead.Damdang = WKSREC(deR.dbSaup).ChungName
        A1 = A1 & HLeft(oHead.Damdang, 20)
        ' Dashes are removed, only the first six characters are kept, and seven "0" characters are
        ' appended, giving the thirteen characters this field takes.
        oHead.Damdangjumin = HLeft(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6) & "0000000"
        A1 = A1 & HLeft(oHead.Damdangjumin, 13)
        oHead.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
        A1 = A1 & HLeft(oHead.Daehang, 5)

        ' When dbChamgo is Nothing, Chr(0) is passed to HLeft with width 1750 instead of an empty
        ' string.
        If deR.dbChamgo Is Nothing Then
            oHead.Chamgo = ""
            A1 = A1 & HLeft(Chr(0), 1750)
        Else
            oHead.Chamgo = deR.dbChamgo
            A1 = A1 & HLeft(oHead.Chamgo, 1750)
        End If

        Recordset = Nothing

        ' The header is a single line, and its writer is closed straight after it is written.
        spd.WriteLine(A1)

        spd.Close()

        '---------------------------------------
        'Special Type C1101V020_Han
        '---------------------------------------
        A1 = ""

        ' The Decryptsql expression adds a column aliased gijumin built from gi_jumin.
        ' DecryptValue reads that column later, together with gi_enctype.
        sSql = " SELECT *, " + cspModCommon.modCommon.Decryptsql("gi_jumin", "gijumin") + " FROM gi" + deR.dbGFile + " "
        sSql += vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        sSql += vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        sSql += vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        sSql += vbCrLf & " AND gi_sutak >= '70' "
        sSql += vbCrLf & " AND gi_sutak <= '71' "

        ' This ORDER BY decides the order of lines in all four detail files, because they are
        ' written while walking these rows. dbYm and dbWeek are compared as strings, so the
        ' thresholds work on text order.
        If Trim(deR.dbYm) >= "200505" Then
            If Trim(deR.dbWeek) >= "0" Then
                '매월
                sSql += vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
            Else
                '격주 매월 조건추가(퇴원년월이 200506 까지 조건)
                If Trim(deR.dbYm) >= "200507" And deR.dbGubun.ToUpper = "K" Then
                    ' Only when dbYm reaches the second threshold and dbGubun is "K" (in any case)
                    ' does gi_chymd replace gi_ackgubun in the sort.
                    sSql += vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_chymd ASC, gi_dup ASC "
                Else
                    '격주 매월 조건추가(퇴원년월이 200506 까지 조건)
                    '차트번호, 외래번호, 내원일자순으로
                    sSql += vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                End If
            End If
        Else
            ' Earlier dbYm values sort first by gi_sutak and gi_saupkiho.
            sSql += vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If


        Recordset = My_SELECT(myCon, sSql, deR.dbGDbName)
        ' With no gi rows the run stops before the four detail files are created.
        If Recordset.Rows.Count = 0 Then
            msg("조건에 맞는 검색자료가 없습니다.!!")
            Recordset = Nothing
            spd.Close()
            Exit Sub
        End If

        Dim TotCnt As Long, nCnt As Long
        Dim C110 As String, C111 As String, C1102 As String, C1103 As String
        Dim spec As System.IO.StreamWriter
        Dim spec2 As System.IO.StreamWriter
        Dim spec3 As System.IO.StreamWriter
        Dim spec4 As System.IO.StreamWriter
        ' TotCnt is used only to compute the progress percentage.
        TotCnt = Recordset.Rows.Count

        ' File .1 receives one main record per gi row, .2 the gs lines, .3 the gn lines and .4 the
        ' gc lines.
        C110 = EDISendDir & "C110.1"
        C111 = EDISendDir & "C110.2"
        C1102 = EDISendDir & "C110.3"
        C1103 = EDISendDir & "C110.4"

        spec = New StreamWriter(C110, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        spec2 = New StreamWriter(C111, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        spec3 = New StreamWriter(C1102, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        spec4 = New StreamWriter(C1103, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        nCnt = 0
        For Each RecordRow As DataRow In Recordset.Rows
            Application.DoEvents()
            ' subFormEnd is checked right after DoEvents so the user can stop the run. The four
            ' detail writers are closed before leaving, so lines already written remain in the
            ' files.
            If _frmChungGu.subFormEnd Then spec.Close() : spec2.Close() : spec3.Close() : spec4.Close() : Exit Sub
            nCnt = nCnt + 1
            '----------------------------------------
            '----------------------------------------
            A1 = ""
            ' A gi row is matched to its gs rows by week, saup, weibgu, chart, yuhyung, ackgubun,
            ' inymd and dup. The gn and gc queries below use the same key.
            sSql = " SELECT * FROM gs" & deR.dbGFile & " "
            sSql += vbCrLf & " WHERE gs_week = '" & Trim(RecordRow("gi_week") & "") & "' "
            sSql += vbCrLf & " AND gs_saup = '" & Trim(RecordRow("gi_saup") & "") & "' "
            sSql += vbCrLf & " AND gs_weibgu = '" & Trim(RecordRow("gi_weibgu") & "") & "' "
            sSql += vbCrLf & " AND gs_chart = '" & Trim(RecordRow("gi_chart") & "") & "' "
            sSql += vbCrLf & " AND gs_yuhyung = '" & Trim(RecordRow("gi_yuhyung") & "") & "' "
            sSql += vbCrLf & " AND gs_ackgubun = '" & Trim(RecordRow("gi_ackgubun") & "") & "' "
            sSql += vbCrLf & " AND gs_inymd = '" & Trim(RecordRow("gi_inymd") & "") & "' "
            ' gi_dup is inserted without quotes, so gs_gidup is compared as a number.
            sSql += vbCrLf & " AND gs_gidup = " & RecordRow("gi_dup") & " "
            sSql += vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "


            rsSang = My_SELECT(myCon, sSql, deR.dbGDbName)


            ' Every gi row needs at least one gs row. A single missing set stops the whole run.
            If rsSang.Rows.Count = 0 Then
                msg(Trim(RecordRow("gi_suname") & "") & "(" & Trim(RecordRow("gi_chart") & "") & ") 님의 상병자료가 없습니다. 다시 검색 하세요..!!")
                spd.Close()
                spec.Close() : spec2.Close() : spec3.Close() : spec4.Close()
                Exit Sub
            End If

            ' recSang is created anew for each gi row with slot 0 left unused. Kept rows fill
            ' slots 1 and up, so UBound(recSang) later equals the number of kept rows.
            Dim recSang(0) As SangV086, gCount As Integer, nJae As Long, nGae As Long
            Dim ncnt1 As Boolean, CalGb As String

            gCount = 0
            nJae = 0
            nGae = 0
            For Each rsSangRow As DataRow In rsSang.Rows
                Application.DoEvents()
                If _frmChungGu.subFormEnd Then spec.Close() : spec2.Close() : spec3.Close() : spec4.Close() : Exit Sub
                ncnt1 = False
                CalGb = Trim(rsSangRow.Item("gs_skgubun") & "")
                '재발이 아닐경우.... 
                If Trim(CalGb) <> "3" Then
                    If gCount = 0 Then
                        CalGb = "1"
                    Else
                        CalGb = "2"
                    End If
                End If


                Select Case Trim(CalGb)
                    Case "1" '주상병
                        ncnt1 = True
                    Case "2" '부상병
                        ncnt1 = True
                        nJae = nJae + 1
                    Case "3" '재발 
                        ncnt1 = True
                        nGae = nGae + 1
                    Case Else '일부추가하였다가 상병순서가 혼동되어 순서 바로잡기위해 수정..
                        msg(Trim(RecordRow("gi_suname") & "") & "(" & Trim(RecordRow("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!")
                        spd.Close()
                        spec.Close() : spec2.Close() : spec3.Close() : spec4.Close()
                        Exit Sub
                End Select

                ' At most 29 rows of type "2" and 10 of type "3" are kept. The 30th "2" row raises
                ' nJae to 30, which is reset to 29 with ncnt1 cleared, so that row is skipped.
                If nJae > 29 Then
                    nJae = 29
                    ncnt1 = False
                End If

                If nGae > 10 Then
                    nGae = 10
                    ncnt1 = False
                End If

                If ncnt1 Then
                    gCount = gCount + 1
                    '최대40개 까지만...**************************************************
                    If gCount > 40 Then Exit For
                    ' Preserve keeps the entries already filled while adding one slot.
                    ReDim Preserve recSang(gCount)

                    recSang(gCount).skGubun = CalGb
                    ' Dots are stripped before the code is cut to six characters. For example,
                    ' "A12.3" becomes "A123".
                    recSang(gCount).skCode = HLeft(Replace(Trim(rsSangRow.Item("gs_skcode") & ""), ".", ""), 6)
                    recSang(gCount).Specialcode = Trim(rsSangRow.Item("gs_specialcode") & "")
                    recSang(gCount).Sanghae = Trim(rsSangRow.Item("gs_sanghae") & "")
                    recSang(gCount).Susul = Trim(rsSangRow.Item("gs_susul") & "")
                    recSang(gCount).Kwamok = Trim(rsSangRow.Item("gs_kwamok") & "")
                    recSang(gCount).Skymd = Trim(rsSangRow.Item("gs_ymd") & "")
                    recSang(gCount).Fill = HLeft("", 1)
                    ' Gyungro is the two route columns joined with no separator.
                    recSang(gCount).Gyungro = Trim(rsSangRow.Item("gs_chakgyungro") & "") & Trim(rsSangRow.Item("gs_ibgyungro") & "")
                    recSang(gCount).Result = Trim(rsSangRow.Item("gs_result") & "")
                End If
            Next rsSangRow

            rsSang = Nothing

            oSpcD.ChungguNO = Trim(deR.dbYm) & Format(Val(varReturn), "0000")
            A1 = A1 & HLeft(oSpcD.ChungguNO, 10)
            oSpcD.Ilyun = Format(Val(RecordRow("gi_ilyun")), "00000")
            A1 = A1 & HLeft(oSpcD.Ilyun, 5)
            ' Both C110 and C111 records go to the same C110.1 file; only the Seosikno field
            ' differs.
            If Trim(deR.dbWeibgu) = "1" Then
                '외래
                oSpcD.Seosikno = "C110"
            Else
                '입원
                oSpcD.Seosikno = "C111"
            End If
            A1 = A1 & HLeft(oSpcD.Seosikno, 4)
            oSpcD.Yoyangkiho = Yoyangkiho
            A1 = A1 & HLeft(oSpcD.Yoyangkiho, 8)

            ' When dbChunggu sorts above "0", the run-level Chunggu and Sayu are used. Otherwise
            ' the per-row values from gi are used.
            If Trim(deR.dbChunggu) > "0" Then
                oSpcD.Chunggu = deR.dbChunggu
                A1 = A1 & HLeft(oSpcD.Chunggu, 1)
                ' gi_etc3 takes priority, and gi_jupsuno is used only when gi_etc3 is blank.
                oSpcD.Jupsuno = If(Trim(RecordRow("gi_etc3") & "") <> "", Trim(RecordRow("gi_etc3") & ""), Trim(RecordRow("gi_jupsuno") & ""))
                A1 = A1 & HLeft(oSpcD.Jupsuno, 7)
                oSpcD.Myungilyun = Format(Val(RecordRow("gi_beforeilyun")), "00000")
                A1 = A1 & HLeft(oSpcD.Myungilyun, 5)
                oSpcD.Sayu = ""
                ' Sayu is filled only when dbChunggu is "1"; for other values it stays blank.
                If Trim(deR.dbChunggu) = "1" Then
                    oSpcD.Sayu = Trim(RecordRow("gi_sayu") & "")
                End If
                A1 = A1 & HLeft(oSpcD.Sayu, 2)
            Else
                oSpcD.Chunggu = Trim(RecordRow("gi_chunggu") & "")
                ' Only a row Chunggu of "3" survives this test. For example, "0", "1" or blank are
                ' all sent as blank.
                If Trim(oSpcD.Chunggu) = "0" OrElse Trim(oSpcD.Chunggu) <> "3" Then '03.03.03
                    oSpcD.Chunggu = ""
                End If
                A1 = A1 & HLeft(oSpcD.Chunggu, 1)
                oSpcD.Jupsuno = Trim(RecordRow("gi_etc3") & "")
                ' In this branch, a Jupsuno of seven zeros is sent blank. Likewise, a
                ' gi_beforeilyun of 0 formats to "00000" and is also blanked.
                If Trim(oSpcD.Jupsuno) = "0000000" Then oSpcD.Jupsuno = ""
                A1 = A1 & HLeft(oSpcD.Jupsuno, 7)
                oSpcD.Myungilyun = Format(Val(RecordRow("gi_beforeilyun")), "00000")
                If Trim(oSpcD.Myungilyun) = "00000" Then oSpcD.Myungilyun = ""
                A1 = A1 & HLeft(oSpcD.Myungilyun, 5)
                oSpcD.Sayu = ""

                A1 = A1 & HLeft(oSpcD.Sayu, 2)
            End If

            oSpcD.FirstIbymd = ""
            ' FirstIbymd is filled only for a dbWeibgu of "1". It prefers gi_etc4 and falls back
            ' to gi_ibymd.
            If Trim(deR.dbWeibgu) = "1" Then
                oSpcD.FirstIbymd = Trim(RecordRow("gi_etc4") & "")
                If Trim(oSpcD.FirstIbymd) = "" Then
                    oSpcD.FirstIbymd = Trim(RecordRow("gi_ibymd") & "")
                End If
            End If
            A1 = A1 & HLeft(oSpcD.FirstIbymd, 8)
            oSpcD.acceptNO = GetStr(HLeft(Trim(RecordRow("gi_acceptno") & ""), 30))
            A1 = A1 & HLeft(oSpcD.acceptNO, 30)
            oSpcD.vouchNO = GetStr(HLeft(Trim(RecordRow("gi_vouchno") & ""), 17))
            A1 = A1 & HLeft(oSpcD.vouchNO, 17)
            oSpcD.Suname = Trim(RecordRow("gi_suname") & "")
            A1 = A1 & HLeft(oSpcD.Suname, 20)

            oSpcD.Jumin = DecryptValue(Trim(RecordRow("gijumin") & ""), Trim(RecordRow("gi_enctype") & ""))
            A1 = A1 & HLeft(oSpcD.Jumin, 13)
            oSpcD.Kigan = Format(Val(RecordRow("gi_kigan")), "000")
            A1 = A1 & HLeft(oSpcD.Kigan, 3)
            oSpcD.Ilsu = Format(Val(RecordRow("gi_ilsu")), "000")
            A1 = A1 & HLeft(oSpcD.Ilsu, 3)
            ' Result comes from the first kept gs row, which always exists here.
            oSpcD.Result = recSang(1).Result
            A1 = A1 & HLeft(oSpcD.Result, 1)
            oSpcD.Chong = Format(Val(RecordRow("gi_chong")), "0000000000")
            A1 = A1 & HLeft(oSpcD.Chong, 10)
            oSpcD.Bon = Format(Val(RecordRow("gi_bon")), "0000000000")
            A1 = A1 & HLeft(oSpcD.Bon, 10)
            oSpcD.Chung = Format(Val(RecordRow("gi_chung")), "0000000000")
            A1 = A1 & HLeft(oSpcD.Chung, 10)
            oSpcD.JaboKiho = Trim(RecordRow("gi_saupkiho") & "")
            A1 = A1 & HLeft(oSpcD.JaboKiho, 2)

            ' Exactly one main line is written per gi row, before any of that row's lines in the
            ' other three files.
            spec.WriteLine(A1)

            '----------------------------------------
            '----------------------------------------
            A1 = ""
            ' The gs lines are written in the order they were kept, using the renumbered skGubun
            ' values.
            gCount = UBound(recSang)
            For i As Integer = 1 To gCount
                A1 = ""
                oSkcD.ChungguNO = Trim(deR.dbYm) & Format(Val(varReturn), "0000")
                A1 = A1 & HLeft(oSkcD.ChungguNO, 10)
                oSkcD.Ilyun = Format(Val(RecordRow("gi_ilyun")), "00000")
                A1 = A1 & HLeft(oSkcD.Ilyun, 5)
                oSkcD.skGubun = Trim(recSang(i).skGubun)
                A1 = A1 & HLeft(oSkcD.skGubun, 1)
                oSkcD.skCode = Trim(recSang(i).skCode)
                A1 = A1 & HLeft(oSkcD.skCode, 6)
                oSkcD.Kwamok = Trim(recSang(i).Kwamok)
                A1 = A1 & HLeft(oSkcD.Kwamok, 2)
                oSkcD.Ymd = Trim(recSang(i).Skymd)
                A1 = A1 & HLeft(oSkcD.Ymd, 8)

                spec2.WriteLine(A1)
            Next

            '----------------------------------------
            '----------------------------------------
            A1 = ""
            ' Only gn rows whose gn_yakgu is not '0' and whose gn_hcode sorts below '16' as text
            ' are sent.
            sSql = " SELECT * FROM gn" & deR.dbGFile & " "
            sSql += vbCrLf & " WHERE gn_week = '" & RecordRow("gi_week") & "' "
            sSql += vbCrLf & " AND gn_saup = '" & RecordRow("gi_saup") & "' "
            sSql += vbCrLf & " AND gn_weibgu = '" & RecordRow("gi_weibgu") & "'  "
            sSql += vbCrLf & " AND gn_chart = '" & RecordRow("gi_chart") & "' "
            sSql += vbCrLf & " AND gn_yuhyung = '" & RecordRow("gi_yuhyung") & "' "
            sSql += vbCrLf & " AND gn_ackgubun = '" & RecordRow("gi_ackgubun") & "' "
            sSql += vbCrLf & " AND gn_inymd = '" & RecordRow("gi_inymd") & "' "
            sSql += vbCrLf & " AND gn_gidup = " & RecordRow("gi_dup") & " "

            sSql += vbCrLf & " AND gn_yakgu <> '0' "
            sSql += vbCrLf & " AND gn_hcode < '16' "

            sSql += vbCrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

            rsSang = My_SELECT(myCon, sSql, deR.dbGDbName)
            If rsSang.Rows.Count > 0 Then
                For Each rsSangRow As DataRow In rsSang.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then spec.Close() : spec2.Close() : spec3.Close() : spec4.Close() : Exit Sub
                    A1 = ""
                    oGdcD.ChungguNO = Trim(deR.dbYm) & Format(Val(varReturn), "0000")
                    A1 = A1 & HLeft(oGdcD.ChungguNO, 10)
                    oGdcD.Ilyun = Format(Val(RecordRow("gi_ilyun")), "00000")
                    A1 = A1 & HLeft(oGdcD.Ilyun, 5)
                    oGdcD.hCode = Trim(rsSangRow("gn_ehcode") & "")
                    A1 = A1 & HLeft(oGdcD.hCode, 2)
                    oGdcD.mCode = Trim(rsSangRow("gn_emcode") & "")
                    A1 = A1 & HLeft(oGdcD.mCode, 2)
                    oGdcD.LineNO = Format(Val(rsSangRow("gn_dup")), "0000") 'gd_dup
                    A1 = A1 & HLeft(oGdcD.LineNO, 4)
                    oGdcD.Yakgu = hYakguSeek(Trim(rsSangRow("gn_yakgu") & ""))
                    A1 = A1 & HLeft(oGdcD.Yakgu, 1)
                    oGdcD.Code = Trim(rsSangRow("gn_ycode") & "") 'gd_code
                    A1 = A1 & HLeft(oGdcD.Code, 9)
                    ' The unit price is formatted with two decimals and the dot removed. For
                    ' example, 1234.5 gives "00001234.50", which becomes "0000123450".
                    oGdcD.Danga = Replace(Format(Val(rsSangRow("gn_danga")), "00000000.00"), ".", "")
                    A1 = A1 & HLeft(oGdcD.Danga, 10)
                    Dim dIlto As Double = rsSangRow("gn_ilto")
                    Dim nHaesu As Integer = rsSangRow("gn_haesu")
                    Dim dToyak As Double = rsSangRow("gn_toyak")
                    ' Ilto uses five integer digits and two decimal digits with no dot, so
                    ' "0000100" stands for 1.00. For Yakgu "3" or "4", gn_haesu is used only if
                    ' toyak times haesu reaches ilto: toyak 1, haesu 3, ilto 2 gives "0000300",
                    ' while toyak 0.5, haesu 2, ilto 3 keeps "0000100".
                    oGdcD.Ilto = "0000100"
                    If Trim(oGdcD.Yakgu) = "3" Or Trim(oGdcD.Yakgu) = "4" Then
                        If dToyak * nHaesu >= dIlto Then
                            oGdcD.Ilto = Replace(Format(Val(rsSangRow("gn_haesu")), "00000.00"), ".", "")
                        End If
                    Else
                        oGdcD.Ilto = Replace(Format(Val(rsSangRow("gn_ilto")), "00000.00"), ".", "")
                    End If

                    oGdcD.Chongto = Format(Val(rsSangRow("gn_chongto")), "000")
                    ' Ilto is appended only after its value is settled, and it is followed by
                    ' Chongto.
                    A1 = A1 & HLeft(oGdcD.Ilto, 7)
                    A1 = A1 & HLeft(oGdcD.Chongto, 3)
                    oGdcD.Kumak = Format(Val(rsSangRow("gn_kumak")), "0000000000")
                    A1 = A1 & HLeft(oGdcD.Kumak, 10)
                    oGdcD.seCode = Trim(rsSangRow("gn_etc3") & "")
                    A1 = A1 & HLeft(oGdcD.seCode, 10)

                    oGdcD.Ymd = Trim(rsSangRow("gn_ymd") & "")
                    A1 = A1 & HLeft(oGdcD.Ymd, 8)

                    spec3.WriteLine(A1)
                Next
            End If

            rsSang = Nothing

            '----------------------------------------
            '----------------------------------------
            sSql = " SELECT * FROM gc" & deR.dbGFile & " "
            sSql += vbCrLf & " WHERE gc_week = '" & RecordRow("gi_week") & "' "
            sSql += vbCrLf & " AND gc_saup = '" & RecordRow("gi_saup") & "' "
            sSql += vbCrLf & " AND gc_weibgu = '" & RecordRow("gi_weibgu") & "' "
            sSql += vbCrLf & " AND gc_chart = '" & RecordRow("gi_chart") & "' "
            sSql += vbCrLf & " AND gc_yuhyung = '" & RecordRow("gi_yuhyung") & "' "
            sSql += vbCrLf & " AND gc_ackgubun = '" & RecordRow("gi_ackgubun") & "' "
            sSql += vbCrLf & " AND gc_inymd = '" & RecordRow("gi_inymd") & "' "
            sSql += vbCrLf & " AND gc_gidup = " & RecordRow("gi_dup") & " "
            ' The gc rows for the same key are sorted so that rows with the same spgubun stay
            ' grouped in the .4 file.
            sSql += vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

            rsSang = My_SELECT(myCon, sSql, deR.dbGDbName)
            If rsSang.Rows.Count > 0 Then
                For Each rsSangRow As DataRow In rsSang.Rows
                    Application.DoEvents()
                    If _frmChungGu.subFormEnd Then spec.Close() : spec2.Close() : spec3.Close() : spec4.Close() : Exit Sub
                    A1 = ""
                    oGunsu.ChungguNO = Trim(deR.dbYm) & Format(Val(varReturn), "0000")
                    A1 = A1 & HLeft(oGunsu.ChungguNO, 10)
                    oGunsu.Ilyun = Format(Val(RecordRow("gi_ilyun")), "00000")
                    A1 = A1 & HLeft(oGunsu.Ilyun, 5)
                    oGunsu.spGubun = Trim(rsSangRow("gc_spgubun") & "")
                    A1 = A1 & HLeft(oGunsu.spGubun, 1)

                    ' LineNO is "0000" unless spGubun is "2", in which case gc_gndup supplies the
                    ' number.
                    oGunsu.LineNO = "0000"
                    If Trim(oGunsu.spGubun) = "2" Then
                        oGunsu.LineNO = Format(Val(rsSangRow("gc_gndup")), "0000") 'gd_dup
                    End If
                    A1 = A1 & HLeft(oGunsu.LineNO, 4)

                    oGunsu.spCode = Trim(rsSangRow("gc_spcode") & "")
                    A1 = A1 & HLeft(oGunsu.spCode, 5)

                    ' Line breaks inside the note are turned into spaces so each gc record stays
                    ' on one line of the file.
                    oGunsu.Chamgo = Replace(Trim(rsSangRow("gc_chamgo") & ""), vbNewLine, " ")

                    A1 = A1 & HLeft(oGunsu.Chamgo, 700)

                    spec4.WriteLine(A1)
                Next
            End If

            Recordset = Nothing

            ' CLng rounds the ratio. For example, 1 of 3 rows gives 33.33, which is shown as
            ' "33%".
            cBar.ProgressText = CLng((nCnt / TotCnt) * 100) & "%"
        Next

        ' The detail writers are closed here, after every claim has been written.
        spd.Close()
        ' Closing the writers flushes the last buffered lines to the detail files.
        spec.Close()
        spec2.Close()
        spec3.Close()
        spec4.Close()

        cBar.Visible = False
        ' This is the only place ediEnding becomes True.
        ediEnding = True

        msg("EDI 준비작업이 완료되었습니다.!!!")
    End Sub

End Class
