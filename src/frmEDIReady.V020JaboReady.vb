' Builds one claim send file. It first reserves a claim number and checks the run, then writes a
' header line from summed totals. For each patient row, in the chosen order, it writes an "A"
' record followed by that patient's "B" (diagnosis), "C", "D" and "E" detail lines. Each line is
' assembled by appending fields in a fixed order through HLeft with a width argument, and every
' line of one patient repeats the same claim number and serial. All queries use table names built
' from deR.dbGFile and the same week, site and weibgu filters. The caller learns of success only
' through ediEnding, which becomes True at the very end.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports cspCalculateStructure
Imports cspCalculateStructure.modEDIStructure
Imports cspModCommon.modCommon
Imports cspModels.modTables
Imports cspModels.modQueryString
Imports Newtonsoft.Json

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Yoyangkiho is written unchanged into the header and into every "A" record. ediEnding is
    ''' ByRef and is the only result reported back to the caller.
    ''' </summary>
    Private Sub V020JaboReady(ByVal Yoyangkiho As String, ByRef ediEnding As Boolean)

        Dim CHA020 As C010V010
        Dim JAB020 As C1101V020
        Dim MYUNG020 As C1102V010
        Dim SIM020 As C1103V010
        Dim YAK020 As C1104V010
        Dim SPECIAL020 As C1105V010

        ' Declared as Object, so under Option Strict Off the concatenations below are late-bound.
        ' It is reset to "" before each record so no field carries over to the next line.
        Dim tmpStr As Object

        Dim i As Integer

        Dim nowcnt As Long
        Dim allcnt As Long

        Dim SQL As String = ""

        Dim iList() As DataRow
        Dim iRss As DataTable
        Dim vRss As DataTable

        ' Holds the current patient's stored diagnosis entries starting at index 1. Slot 0 is kept
        ' empty so the upper bound equals the number of stored entries.
        Dim C086() As SangV086
        Dim jcnt As Integer

        Dim chasuR As clsCalculateStructure.chasuRecord

        Dim ChungNO As String
        Dim GCheck As String
        Dim ChungguPrint As String

        Dim yusimsaSendFile As StreamWriter

        Dim sangGubun As String
        Dim sangCnt As Boolean

        ' Count the stored "2" and "3" diagnosis entries of the current patient; they are capped
        ' at 29 and 10 below.
        Dim j1Cnt As Long
        Dim j2Cnt As Long

        Dim yeCnt As Integer
        Dim tmpCnt As Double
        Dim toyakCnt As Double

        ' Cleared first so that every Exit Sub below, including cancellation, reports failure to
        ' the caller.
        ediEnding = False

        ' Only the status label differs when dbGubun is "K" in either case; the same text is used
        ' otherwise.
        If deR.dbGubun.ToUpper = "K" Then
            lblinfo.Text = "자동차보험 장기요양 EDI 준비작업"
        Else
            lblinfo.Text = "자동차보험 EDI 준비작업"
        End If

        '1. 청구번호
        If IlyunAdd("07", "") = False Then Exit Sub

        ErrLog2("ChungNoSave", False)
        ' The reserved number is zero-padded to four digits for every record's claim number, e.g.
        ' "7" becomes "0007". After a six-character dbYm this gives the 10-character field.
        ChungNO = ChungNoSave("07", "", chasuR)
        ErrLog2("ChungNoSave==" & ChungNO, False)

        '--------------------------------------------------------------
        '2-0. 해당 사업장 접속 및 검색 :  데이타파일 Open
        '--------------------------------------------------------------
        GCheck = GunsuCheck("07", "")
        ' A result whose first character is "N" stops the run. The message shown is the text from
        ' the third character on, so the first two characters act as a status prefix. This exit
        ' happens before the send file is created.
        If Strings.Left(GCheck, 1) = "N" Then
            '2-1. GuanrisaExist==FALSE
            Msg(Mid(GCheck, 3))
            Exit Sub
        Else
        End If


        ' Written before the claim file is opened, so it is produced even when a later step exits
        ' early.
        ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        ' Cancellation exits and the normal end hide the bar again.
        cBar.IsRunning = True
        cBar.Visible = True

        '--------------------------------------------------------------
        'WLIST 66
        '-- 첫 번째 행에  Record Type Field를 제목행: B010V020
        '--------------------------------------------------------------
        ChungguPrint = EDISendDir & Trim(deR.dbYm) & Format(Val(ChungNO), "0000") & "99.car"
        ' The file name is EDISendDir, dbYm, the four-digit number and "99.car". Opening with
        ' append False replaces any existing file of that name, and text is encoded in the
        ' ks_c_5601-1987 code page.
        yusimsaSendFile = New StreamWriter(ChungguPrint, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        '-------------------------------------------------------------
        'WLIST 67
        SQL = "  SELECT   SUM(gt_noontoyak  + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak) AS gttoyak, "

        ' Each total adds the five column groups of a row before summing, so the header amounts
        ' cover all of them together.
        SQL = SQL & vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "

        SQL = SQL & vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt  ) AS gtcnt, "

        SQL = SQL & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong) AS gtchong, "

        SQL = SQL & vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon  ) AS gtbon, "

        SQL = SQL & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung) AS gtchung, "

        SQL = SQL & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum) AS gtkikum, "

        SQL = SQL & vbCrLf & " SUM(gt_sang) AS gtsang, "

        SQL = SQL & vbCrLf & " SUM(gt_chachung) AS gtchachung, "

        SQL = SQL & vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "

        SQL = SQL & vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak "

        SQL = SQL & vbCrLf & " FROM gt" & deR.dbGFile & "  "
        SQL = SQL & vbCrLf & " WHERE gt_week = '" & deR.dbWeek & "' "
        SQL = SQL & vbCrLf & " AND gt_saup = '" & deR.dbSaup & "' "
        SQL = SQL & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        ' gt_sutak is compared as text, so any value sorting between '70' and '71' qualifies, e.g.
        ' '70', '700' or '71'. The patient query at 244 uses the same range, so the header totals
        ' and the detail rows describe the same set.
        SQL = SQL & vbCrLf & " AND gt_sutak >= '70' "
        SQL = SQL & vbCrLf & " AND gt_sutak <= '71' "

        iRss = My_SELECT(myCon, SQL, deR.dbGDbName)
        ' The file was already created at 97, so it is closed here as an empty file before
        ' exiting.
        If iRss.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!")
            iRss = Nothing
            yusimsaSendFile.Close()
            Exit Sub
        Else
        End If

        ' Only the first row of the aggregate result is read for the header totals.
        iList = iRss.Select

        'CHA020: B010V020 : A1V1
        '--------------------------------------------------------------
        tmpStr = ""
        CHA020.Version = "020"
        tmpStr = tmpStr & HLeft(CHA020.Version, 3)

        CHA020.MVersion = "020"
        tmpStr = tmpStr & HLeft(CHA020.MVersion, 3)

        CHA020.saupKiho = ""
        tmpStr = tmpStr & HLeft(CHA020.saupKiho, 2)

        CHA020.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNO), "0000")
        tmpStr = tmpStr & HLeft(CHA020.ChungguNO, 10)

        CHA020.Seosikno = "C010"
        tmpStr = tmpStr & HLeft(CHA020.Seosikno, 4)

        CHA020.Yoyangkiho = Yoyangkiho
        tmpStr = tmpStr & HLeft(CHA020.Yoyangkiho, 8)

        CHA020.SusinSite = "1"
        tmpStr = tmpStr & HLeft(CHA020.SusinSite, 1)

        CHA020.BohumGubun = "8"
        tmpStr = tmpStr & HLeft(CHA020.BohumGubun, 1)

        CHA020.Chunggu = deR.dbChunggu
        ' A claim type of "0" is written as a blank field rather than "0".
        If Trim(CHA020.Chunggu) = "0" Then CHA020.Chunggu = ""
        tmpStr = tmpStr & HLeft(CHA020.Chunggu, 1)

        CHA020.WeekDanwi = deR.dbWeek
        tmpStr = tmpStr & HLeft(CHA020.WeekDanwi, 1)

        CHA020.JinryoGu = "1"
        tmpStr = tmpStr & HLeft(CHA020.JinryoGu, 1)

        CHA020.Jinryobunya = ""
        ' Jinryobunya is "2" only when HanLocalYn is set; otherwise it is left blank.
        If WSREC.HanLocalYn = True Then
            CHA020.Jinryobunya = "2"
        End If
        tmpStr = tmpStr & HLeft(CHA020.Jinryobunya, 1)

        ' Weibgu "1" gives "A" when dbGubun is "K" and "1" otherwise; any other weibgu gives "2".
        If Trim(deR.dbWeibgu) = "1" Then
            If UCase(deR.dbGubun) = "K" Then
                CHA020.HyungTae = "A"
            Else
                CHA020.HyungTae = "1"
            End If
        Else
            CHA020.HyungTae = "2"
        End If
        tmpStr = tmpStr & HLeft(CHA020.HyungTae, 1)

        CHA020.Jinym = deR.dbYm
        tmpStr = tmpStr & HLeft(CHA020.Jinym, 6)

        ' Values pass through Val and are zero-padded: a count of 42 becomes "000042", and the
        ' amounts below are padded to 12 digits.
        CHA020.Gensu = Format(Val(iList(0)("gtcnt")), "000000")
        tmpStr = tmpStr & HLeft(CHA020.Gensu, 6)

        CHA020.Chong = Format(Val(iList(0)("gtChong")), "000000000000")
        tmpStr = tmpStr & HLeft(CHA020.Chong, 12)

        CHA020.Bon = Format(Val(iList(0)("gtBon")), "000000000000")
        tmpStr = tmpStr & HLeft(CHA020.Bon, 12)

        CHA020.Chung = Format(Val(iList(0)("gtChung")), "000000000000")
        tmpStr = tmpStr & HLeft(CHA020.Chung, 12)

        CHA020.Chungymd = deR.dbCymd
        tmpStr = tmpStr & HLeft(CHA020.Chungymd, 8)

        CHA020.Chungname = WKSREC(deR.dbSaup).Daepyo
        tmpStr = tmpStr & HLeft(CHA020.Chungname, 20)

        CHA020.Damdang = WKSREC(deR.dbSaup).ChungName
        tmpStr = tmpStr & HLeft(CHA020.Damdang, 20)

        ' Hyphens are removed and only the first six characters are kept. The remaining seven
        ' positions are filled with zeros to make the 13-character field.
        CHA020.Damdangjumin = HLeft(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6) & "0000000"
        tmpStr = tmpStr & HLeft(CHA020.Damdangjumin, 13)

        CHA020.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
        tmpStr = tmpStr & HLeft(CHA020.Daehang, 5)

        ' When no remark is set, a null character is passed to HLeft at the 1750 width instead of
        ' the remark text.
        If deR.dbChamgo Is Nothing Then
            CHA020.Chamgo = ""
            tmpStr = tmpStr & HLeft(vbNullChar, 1750)
        Else
            CHA020.Chamgo = deR.dbChamgo
            tmpStr = tmpStr & HLeft(CHA020.Chamgo, 1750)
        End If

        iRss = Nothing

        ' The header is always the first line of the file, written before any patient record.
        yusimsaSendFile.WriteLine(tmpStr)
        '---------------------------------------------------------------------

        tmpStr = ""

        ' Decryptsql adds a column aliased gijumin, which is read back at 470 to fill the Jumin
        ' field.
        SQL = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
        SQL = SQL & vbCrLf & " WHERE gi_week = '" & deR.dbWeek & "' "
        SQL = SQL & vbCrLf & " AND gi_saup = '" & deR.dbSaup & "' "
        SQL = SQL & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        SQL = SQL & vbCrLf & " AND gi_sutak >= '70' "
        SQL = SQL & vbCrLf & " AND gi_sutak <= '71' "

        ' Year-months are compared as text. For months from the threshold on, a trimmed week that
        ' sorts at or above "0" orders by chart first, while a blank week orders by gi_jy first.
        ' In the blank-week case, "K" runs from the later threshold sort by gi_chymd instead of
        ' gi_ackgubun. Older months sort by sutak and saupkiho first.
        If Trim(deR.dbYm) >= "200505" Then
            If Trim(deR.dbWeek) >= "0" Then
                SQL = SQL & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
            Else
                If Trim(deR.dbYm) >= "200507" And deR.dbGubun.ToUpper = "K" Then
                    SQL = SQL & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_chymd ASC, gi_dup ASC "
                Else
                    SQL = SQL & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                End If
            End If
        Else
            SQL = SQL & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If

        vRss = My_SELECT(myCon, SQL, deR.dbGDbName)

        ' The file is closed with only the header line written.
        If vRss.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!")
            vRss = Nothing
            yusimsaSendFile.Close()
            Exit Sub
        Else
        End If

        ' allcnt is the number of patient rows and is used only for the progress percentage at
        ' 825.
        allcnt = vRss.Rows.Count()
        nowcnt = 0

        For Each vW As DataRow In vRss.Rows
            ' DoEvents lets the UI process input so subFormEnd can be set. The flag is checked
            ' before each patient, each diagnosis row and each detail line.
            Application.DoEvents()

            ' On cancellation the lines written so far stay in the file, and ediEnding remains
            ' False.
            If _frmChungGu.subFormEnd = True Then
                yusimsaSendFile.Close()
                cBar.Visible = False
                Exit Sub
            End If

            nowcnt += 1

            'JAB020: B1101V020 : A2V1
            '--------------------------------------------------------------
            tmpStr = ""

            '상병자료를 읽어 상병내역 배열을 만든다
            '--------------------------------------------------------------
            SQL = " SELECT * FROM gs" & deR.dbGFile & " "
            ' The diagnosis rows are matched on the patient row's key fields, with gs_gidup
            ' matching gi_dup as an unquoted number.
            SQL = SQL & vbCrLf & " WHERE gs_week = '" & Trim(vW("gi_week") & "") & "' "
            SQL = SQL & vbCrLf & " AND gs_saup = '" & Trim(vW("gi_saup") & "") & "' "
            SQL = SQL & vbCrLf & " AND gs_weibgu = '" & Trim(vW("gi_weibgu") & "") & "' "
            SQL = SQL & vbCrLf & " AND gs_chart = '" & Trim(vW("gi_chart") & "") & "' "
            SQL = SQL & vbCrLf & " AND gs_yuhyung = '" & Trim(vW("gi_yuhyung") & "") & "' "
            SQL = SQL & vbCrLf & " AND gs_ackgubun = '" & Trim(vW("gi_ackgubun") & "") & "' "
            SQL = SQL & vbCrLf & " AND gs_inymd = '" & Trim(vW("gi_inymd") & "") & "' "
            SQL = SQL & vbCrLf & " AND gs_gidup = " & vW("gi_dup") & " "
            ' Ordering by gs_skgubun decides which row comes first and therefore which one becomes
            ' the primary entry at 330.
            SQL = SQL & vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "

            iRss = My_SELECT(myCon, SQL, deR.dbGDbName)

            ' A patient with no diagnosis rows stops the whole run. Because of this check, at
            ' least one entry is stored, so C086(1) exists when it is read at 479.
            If iRss.Rows.Count = 0 Then
                Msg(Trim(vW("gi_suname") & "") & "(" & Trim(vW("gi_chart") & "") & ") 님의 상병자료가 없습니다. 다시 검색 하세요..!!")
                yusimsaSendFile.Close()
                Exit Sub
            End If

            ' Erase followed by ReDim to index 0 gives each patient an empty list, with slot 0
            ' unused.
            Erase C086
            ReDim Preserve C086(0)
            jcnt = 0
            j1Cnt = 0
            j2Cnt = 0

            For Each sW As DataRow In iRss.Rows

                Application.DoEvents()

                If _frmChungGu.subFormEnd = True Then
                    yusimsaSendFile.Close()
                    cBar.Visible = False
                    Exit Sub
                End If

                sangCnt = False
                sangGubun = Trim(sW("gs_skgubun") & "")
                ' Any class other than "3" is reassigned. The first stored entry becomes "1" and
                ' later ones become "2", so only one "1" entry can exist. If the first row is a
                ' "3", no "1" entry is produced.
                If Trim(sangGubun) <> "3" Then
                    If jcnt = 0 Then
                        sangGubun = "1"
                    Else
                        sangGubun = "2"
                    End If
                End If

                Select Case Trim(sangGubun)
                    Case "1"
                        sangCnt = True
                    Case "2"
                        sangCnt = True
                        j1Cnt += 1
                    Case "3"
                        sangCnt = True
                        j2Cnt += 1
                    Case Else
                        Msg(Trim(vW("gi_suname") & "") & "(" & Trim(vW("gi_chart") & "") & ") 님의 자료중 상병분류구분이 없습니다. 다시 검색하세요.!!")
                        yusimsaSendFile.Close()
                        Exit Sub
                End Select

                ' More than 29 "2" entries or more than 10 "3" entries are skipped rather than
                ' stored, while the counter stays at the cap.
                If j1Cnt > 29 Then
                    j1Cnt = 29
                    sangCnt = False
                End If

                If j2Cnt > 10 Then
                    j2Cnt = 10
                    sangCnt = False
                End If

                If sangCnt = True Then
                    jcnt += 1
                    ' jcnt is incremented before the check, so the array never grows past index
                    ' 40. With one "1", 29 "2" and 10 "3" entries, at most 40 are stored.
                    If jcnt > 40 Then Exit For

                    ReDim Preserve C086(jcnt)
                    C086(jcnt).skGubun = sangGubun
                    ' Dots are removed before the cut to six characters, so "A12.3" becomes
                    ' "A123".
                    C086(jcnt).skCode = HLeft(Replace(Trim(sW("gs_skcode") & ""), ".", ""), 6)
                    C086(jcnt).Specialcode = Trim(sW("gs_specialcode") & "")
                    C086(jcnt).Sanghae = Trim(sW("gs_sanghae") & "")
                    C086(jcnt).Susul = Trim(sW("gs_susul") & "")
                    C086(jcnt).Kwamok = Trim(sW("gs_kwamok") & "")
                    C086(jcnt).Skymd = Trim(sW("gs_ymd") & "")
                    C086(jcnt).Fill = HLeft("", 1)
                    ' Two route columns are joined into the 2-character Gyungro field. Only the
                    ' first entry's value is used, at 480.
                    C086(jcnt).Gyungro = Trim(sW("gs_chakgyungro") & "") & Trim(sW("gs_ibgyungro") & "")
                    C086(jcnt).Result = Trim(sW("gs_result") & "")
                End If

            Next
            iRss = Nothing

            '모두 그대로 에디화일로 전송
            '------------------------------------------------------------

            JAB020.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNO), "0000")
            tmpStr = tmpStr & HLeft(JAB020.ChungguNO, 10)

            ' The serial is zero-padded to five digits. The same value is repeated on every B to E
            ' line of this patient, tying them to this A record.
            JAB020.Ilyun = Format(Val(vW("gi_ilyun")), "00000")
            tmpStr = tmpStr & HLeft(JAB020.Ilyun, 5)

            JAB020.Naeyokgu = "A"
            tmpStr = tmpStr & HLeft(JAB020.Naeyokgu, 1)

            ' The form number follows the same weibgu and "K" split as HyungTae in the header.
            If Trim(deR.dbWeibgu) = "1" Then
                If deR.dbGubun.ToUpper = "K" Then
                    JAB020.Seosikno = "C120"
                Else
                    JAB020.Seosikno = "C020"
                End If
            Else
                JAB020.Seosikno = "C021"
            End If
            tmpStr = tmpStr & HLeft(JAB020.Seosikno, 4)

            JAB020.Yoyangkiho = Yoyangkiho
            tmpStr = tmpStr & HLeft(JAB020.Yoyangkiho, 8)

            ' For "K" runs, the source value is mapped to "1" when it is "0" and to "2" for
            ' anything else, including blank. Other runs write it unchanged.
            JAB020.Jy = Trim(vW("gi_yulaek") & "")
            If deR.dbGubun.ToUpper = "K" Then
                If Trim(JAB020.Jy) = "0" Then
                    JAB020.Jy = "1"
                Else
                    JAB020.Jy = "2"
                End If
            End If
            tmpStr = tmpStr & HLeft(JAB020.Jy, 1)

            ' This is a text comparison, so any run-level claim type sorting above "0" takes this
            ' branch and writes the run's type on every patient.
            If Trim(deR.dbChunggu) > "0" Then
                JAB020.Chunggu = deR.dbChunggu
                tmpStr = tmpStr & HLeft(JAB020.Chunggu, 1)

                ' gi_etc3 is used when it is not blank; otherwise the value falls back to
                ' gi_jupsuno.
                JAB020.Jupsuno = If(Trim(vW("gi_etc3") & "") <> "", Trim(vW("gi_etc3") & ""), Trim(vW("gi_jupsuno") & ""))
                tmpStr = tmpStr & HLeft(JAB020.Jupsuno, 7)

                JAB020.Myungilyun = Format(Val(vW("gi_beforeilyun")), "00000") '명세서 일련번호
                tmpStr = tmpStr & HLeft(JAB020.Myungilyun, 5) '''명세서 일련번호

                JAB020.Sayu = ""
                ' A reason is written only when the run-level claim type is exactly "1"; otherwise
                ' the field is blank.
                If Trim(deR.dbChunggu) = "1" Then JAB020.Sayu = Trim(vW("gi_sayu") & "")
                tmpStr = tmpStr & HLeft(JAB020.Sayu, 2)
            Else
                JAB020.Chunggu = Trim(vW("gi_chunggu") & "")
                ' The combined test keeps the row's claim type only when it is "3"; "0", blank and
                ' every other value become blank.
                If Trim(JAB020.Chunggu) = "0" OrElse Trim(JAB020.Chunggu) <> "3" Then JAB020.Chunggu = ""
                tmpStr = tmpStr & HLeft(JAB020.Chunggu, 1)

                JAB020.Jupsuno = Trim(vW("gi_etc3") & "")
                ' Placeholder values of all zeros are written as blanks: "0000000" here and
                ' "00000" for the serial at 441.
                If Trim(JAB020.Jupsuno) = "0000000" Then JAB020.Jupsuno = ""
                tmpStr = tmpStr & HLeft(JAB020.Jupsuno, 7)

                JAB020.Myungilyun = Format(Val(vW("gi_beforeilyun")), "00000") '명세서 일련번호

                If Trim(JAB020.Myungilyun) = "00000" Then JAB020.Myungilyun = ""

                tmpStr = tmpStr & HLeft(JAB020.Myungilyun, 5) '''명세서 일련번호

                JAB020.Sayu = ""
                tmpStr = tmpStr & HLeft(JAB020.Sayu, 2)
            End If

            JAB020.FirstIbymd = ""

            ' A first admission date is written only for weibgu "1". It takes gi_etc4 and falls
            ' back to gi_ibymd when gi_etc4 is blank.
            If Trim(deR.dbWeibgu) = "1" Then
                JAB020.FirstIbymd = Trim(vW("gi_etc4") & "")
                If Trim(JAB020.FirstIbymd) = "" Then
                    JAB020.FirstIbymd = Trim(vW("gi_ibymd") & "")
                Else
                End If
            Else
            End If
            tmpStr = tmpStr & HLeft(JAB020.FirstIbymd, 8)

            JAB020.acceptNO = GetStr(HLeft(Trim(vW("gi_acceptno") & ""), 30), 0)
            tmpStr = tmpStr & HLeft(JAB020.acceptNO, 30)

            JAB020.vouchNO = GetStr(HLeft(Trim(vW("gi_vouchno") & ""), 17), 0)
            tmpStr = tmpStr & HLeft(JAB020.vouchNO, 17)

            JAB020.Suname = Trim(vW("gi_suname") & "")
            tmpStr = tmpStr & HLeft(JAB020.Suname, 20)

            ' The decrypted gijumin column is passed with gi_enctype to DecryptValue before it is
            ' written to the 13-character field.
            JAB020.Jumin = DecryptValue(Trim(vW("gijumin") & ""), Trim(vW("gi_enctype") & ""))
            tmpStr = tmpStr & HLeft(JAB020.Jumin, 13)

            JAB020.Kigan = Format(Val(vW("gi_kigan")), "000")
            tmpStr = tmpStr & HLeft(JAB020.Kigan, 3)

            JAB020.Ilsu = Format(Val(vW("gi_ilsu")), "000")
            tmpStr = tmpStr & HLeft(JAB020.Ilsu, 3)

            ' Route and result come from C086(1), the first stored diagnosis entry in gs_skgubun
            ' order.
            JAB020.Gyungro = C086(1).Gyungro
            tmpStr = tmpStr & HLeft(JAB020.Gyungro, 2)

            JAB020.Result = C086(1).Result
            tmpStr = tmpStr & HLeft(JAB020.Result, 1)

            JAB020.drugMargin = Format(Val(vW("gi_drugmargin")), "0000000000")
            tmpStr = tmpStr & HLeft(JAB020.drugMargin, 10)

            ' Patient amounts are zero-padded to 10 digits, narrower than the 12-digit totals in
            ' the header.
            JAB020.Chong = Format(Val(vW("gi_chong")), "0000000000") '총금액
            tmpStr = tmpStr & HLeft(JAB020.Chong, 10)

            JAB020.Bon = Format(Val(vW("gi_bon")), "0000000000") '본인부담금액
            tmpStr = tmpStr & HLeft(JAB020.Bon, 10)

            JAB020.Chung = Format(Val(vW("gi_chung")), "0000000000") '청구금액
            tmpStr = tmpStr & HLeft(JAB020.Chung, 10)

            JAB020.jaboKiho = Trim(vW("gi_saupkiho") & "")
            tmpStr = tmpStr & HLeft(JAB020.jaboKiho, 2)

            yusimsaSendFile.WriteLine(tmpStr)

            tmpStr = ""


            '--------------------------------------------------------------
            'WLIST 72
            '상병내역을 기록
            '--------------------------------------------------------------
            jcnt = UBound(C086)
            ' One "B" line is written per stored entry, in stored order. Rows skipped by the caps
            ' produce no line.
            For i = 1 To jcnt
                If _frmChungGu.subFormEnd = True Then
                    yusimsaSendFile.Close()
                    cBar.Visible = False
                    Exit Sub
                End If

                tmpStr = ""

                'B1102V010 : SANGBYUNG : A2V2
                '-------------------------------------------------------------------------
                MYUNG020.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNO), "0000")
                tmpStr = tmpStr & HLeft(MYUNG020.ChungguNO, 10)

                MYUNG020.Ilyun = Format(Val(vW("gi_ilyun")), "00000")
                tmpStr = tmpStr & HLeft(MYUNG020.Ilyun, 5)

                MYUNG020.Naeyokgu = "B"
                tmpStr = tmpStr & HLeft(MYUNG020.Naeyokgu, 1)

                MYUNG020.skGubun = Trim(C086(i).skGubun)
                tmpStr = tmpStr & HLeft(MYUNG020.skGubun, 1)

                MYUNG020.skCode = Trim(C086(i).skCode)
                tmpStr = tmpStr & HLeft(MYUNG020.skCode, 6)

                MYUNG020.Kwamok = Trim(C086(i).Kwamok)
                tmpStr = tmpStr & HLeft(MYUNG020.Kwamok, 2)

                ' The sub-department field is always "00", and the four 8-character fields after
                ' the date are always written blank.
                MYUNG020.sebuKwamok = "00"
                tmpStr = tmpStr & HLeft(MYUNG020.sebuKwamok, 2)

                MYUNG020.Ymd = Trim(C086(i).Skymd)
                tmpStr = tmpStr & HLeft(MYUNG020.Ymd, 8)

                MYUNG020.DRT = ""

                tmpStr = tmpStr & HLeft(MYUNG020.DRT, 8)

                MYUNG020.DLT = ""

                tmpStr = tmpStr & HLeft(MYUNG020.DLT, 8)

                MYUNG020.DRB = ""
                tmpStr = tmpStr & HLeft(MYUNG020.DRB, 8)

                MYUNG020.DLB = ""
                tmpStr = tmpStr & HLeft(MYUNG020.DLB, 8)

                yusimsaSendFile.WriteLine(tmpStr)

            Next

            tmpStr = ""

            '--------------------------------------------------------------
            'WLIST 83
            '약품내역을 기록
            '--------------------------------------------------------------
            SQL = " SELECT * FROM gn" & deR.dbGFile & " "
            SQL = SQL & vbCrLf & " WHERE gn_week = '" & vW("gi_week") & "' "
            SQL = SQL & vbCrLf & " AND gn_saup = '" & vW("gi_saup") & "' "
            SQL = SQL & vbCrLf & " AND gn_weibgu = '" & vW("gi_weibgu") & "'  "
            SQL = SQL & vbCrLf & " AND gn_chart = '" & vW("gi_chart") & "' "
            SQL = SQL & vbCrLf & " AND gn_yuhyung = '" & vW("gi_yuhyung") & "' "
            SQL = SQL & vbCrLf & " AND gn_ackgubun = '" & vW("gi_ackgubun") & "' "
            SQL = SQL & vbCrLf & " AND gn_inymd = '" & vW("gi_inymd") & "' "
            SQL = SQL & vbCrLf & " AND gn_gidup = " & vW("gi_dup") & " "
            ' Both filters compare text: rows with gn_yakgu equal to '0' are excluded, as are
            ' codes sorting at or above '16'.
            SQL = SQL & vbCrLf & " AND gn_yakgu <> '0' "
            SQL = SQL & vbCrLf & " AND gn_hcode < '16' "

            SQL = SQL & vbCrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

            iRss = My_SELECT(myCon, SQL, deR.dbGDbName)

            ' A patient without matching rows simply gets no "C" lines; this is not treated as an
            ' error.
            If iRss.Rows.Count > 0 Then

                For Each iW As DataRow In iRss.Rows

                    Application.DoEvents()

                    If _frmChungGu.subFormEnd = True Then
                        yusimsaSendFile.Close()
                        cBar.Visible = False
                        Exit Sub
                    End If


                    tmpStr = ""

                    SIM020.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNO), "0000")
                    tmpStr = tmpStr & HLeft(SIM020.ChungguNO, 10)

                    SIM020.Ilyun = Format(Val(vW("gi_ilyun")), "00000")
                    tmpStr = tmpStr & HLeft(SIM020.Ilyun, 5)

                    SIM020.Naeyokgu = "C"
                    tmpStr = tmpStr & HLeft(SIM020.Naeyokgu, 1)

                    SIM020.hCode = Trim(iW("gn_ehcode") & "")
                    tmpStr = tmpStr & HLeft(SIM020.hCode, 2)

                    SIM020.mCode = Trim(iW("gn_emcode") & "")
                    tmpStr = tmpStr & HLeft(SIM020.mCode, 2)

                    SIM020.LineNO = Format(Val(iW("gn_dup")), "0000")
                    tmpStr = tmpStr & HLeft(SIM020.LineNO, 4)

                    SIM020.Yakgu = Trim(iW("gn_yakgu") & "")
                    tmpStr = tmpStr & HLeft(SIM020.Yakgu, 1)

                    SIM020.Code = Trim(iW("gn_ycode") & "")
                    tmpStr = tmpStr & HLeft(SIM020.Code, 9)

                    ' The decimal point is dropped after formatting with two decimals: 1234.5
                    ' becomes "00001234.50" and then "0000123450", filling 10 characters.
                    SIM020.Danga = Replace(Format(Val(iW("gn_danga")), "00000000.00"), ".", "")
                    tmpStr = tmpStr & HLeft(SIM020.Danga, 10)

                    ' These raw values serve only for the comparison at 635. The written fields
                    ' are formatted from Val of the same columns.
                    tmpCnt = iW("gn_ilto")
                    yeCnt = iW("gn_haesu")
                    toyakCnt = iW("gn_toyak")

                    ' The defaults correspond to 1.00 and 1.0000 once the implied decimals are
                    ' restored. They remain when the Yakgu 3 or 4 branch keeps them.
                    SIM020.Ilto = "0000100"
                    SIM020.hToyak = "000010000"

                    ' For Yakgu 3 or 4, when toyak times haesu is less than ilto, only hToyak
                    ' changes. For example, ilto 6, haesu 2 and toyak 2 give "000060000", while
                    ' Ilto stays "0000100". If ilto were 4, Ilto becomes "0000200" and hToyak
                    ' "000020000".
                    If Trim(SIM020.Yakgu) = "3" Or Trim(SIM020.Yakgu) = "4" Then
                        If toyakCnt * yeCnt < tmpCnt Then
                            SIM020.hToyak = Replace(Format(Val(iW("gn_ilto")), "00000.0000"), ".", "")
                        Else
                            SIM020.Ilto = Replace(Format(Val(iW("gn_haesu")), "00000.00"), ".", "")
                            SIM020.hToyak = Replace(Format(Val(iW("gn_toyak")), "00000.0000"), ".", "")
                        End If
                    Else
                        SIM020.Ilto = Replace(Format(Val(iW("gn_ilto")), "00000.00"), ".", "")
                    End If
                    ' The total count is padded to three digits; the three fields are then written
                    ' in the order Ilto, Chongto, hToyak.
                    SIM020.Chongto = Format(Val(iW("gn_chongto")), "000")

                    tmpStr = tmpStr & HLeft(SIM020.Ilto, 7)

                    tmpStr = tmpStr & HLeft(SIM020.Chongto, 3)

                    tmpStr = tmpStr & HLeft(SIM020.hToyak, 9)

                    SIM020.Kumak = Format(Val(iW("gn_kumak")), "0000000000")
                    tmpStr = tmpStr & HLeft(SIM020.Kumak, 10)

                    ' Both the unit price and margin fields of "C" lines are fixed at ten zeros.
                    SIM020.mDanga = "0000000000"
                    tmpStr = tmpStr & HLeft(SIM020.mDanga, 10)

                    SIM020.drugMargin = "0000000000"
                    tmpStr = tmpStr & HLeft(SIM020.drugMargin, 10)

                    SIM020.Ymd = Trim(iW("gn_ymd") & "")
                    tmpStr = tmpStr & HLeft(SIM020.Ymd, 8)

                    SIM020.DRT = ""

                    tmpStr = tmpStr & HLeft(SIM020.DRT, 8)

                    SIM020.DLT = ""

                    tmpStr = tmpStr & HLeft(SIM020.DLT, 8)

                    SIM020.DRB = ""
                    tmpStr = tmpStr & HLeft(SIM020.DRB, 8)

                    SIM020.DLB = ""
                    tmpStr = tmpStr & HLeft(SIM020.DLB, 8)

                    yusimsaSendFile.WriteLine(tmpStr)

                Next
            End If
            iRss = Nothing

            '--------------------------------------------------------------
            'WLIST 92
            '행위내역을 기록
            '--------------------------------------------------------------
            SQL = " SELECT * FROM ge" & deR.dbGFile & " "
            SQL = SQL & vbCrLf & " WHERE ge_week = '" & vW("gi_week") & "' "
            SQL = SQL & vbCrLf & " AND ge_saup = '" & vW("gi_saup") & "' "
            SQL = SQL & vbCrLf & " AND ge_weibgu = '" & vW("gi_weibgu") & "' "
            SQL = SQL & vbCrLf & " AND ge_chart = '" & vW("gi_chart") & "' "
            SQL = SQL & vbCrLf & " AND ge_yuhyung = '" & vW("gi_yuhyung") & "' "
            SQL = SQL & vbCrLf & " AND ge_ackgubun = '" & vW("gi_ackgubun") & "' "
            SQL = SQL & vbCrLf & " AND ge_inymd = '" & vW("gi_inymd") & "' "
            SQL = SQL & vbCrLf & " AND ge_gidup = " & vW("gi_dup") & " "

            ' "D" lines follow date, then gyobu, then line order for the patient.
            SQL = SQL & vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "

            iRss = My_SELECT(myCon, SQL, deR.dbGDbName)

            If iRss.Rows.Count > 0 Then

                For Each iW As DataRow In iRss.Rows

                    Application.DoEvents()

                    If _frmChungGu.subFormEnd = True Then
                        yusimsaSendFile.Close()
                        cBar.Visible = False
                        Exit Sub
                    End If

                    tmpStr = ""

                    YAK020.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNO), "0000")
                    tmpStr = tmpStr & HLeft(YAK020.ChungguNO, 10)

                    YAK020.Ilyun = Format(Val(vW("gi_ilyun")), "00000")
                    tmpStr = tmpStr & HLeft(YAK020.Ilyun, 5)

                    YAK020.Naeyokgu = "D"
                    tmpStr = tmpStr & HLeft(YAK020.Naeyokgu, 1)

                    ' The date is joined with gyobu zero-padded to five digits, filling the
                    ' 13-character field when ge_ymd has eight characters.
                    YAK020.Gyobu = Trim(iW("ge_ymd") & "") & Format(Val(iW("ge_gyobu")) & "", "00000")
                    tmpStr = tmpStr & HLeft(YAK020.Gyobu, 13)

                    YAK020.Ilsu = Format(Val(iW("ge_ilsu")), "000")
                    tmpStr = tmpStr & HLeft(YAK020.Ilsu, 3)

                    YAK020.LineNO = Format(Val(iW("ge_dup")), "0000")
                    tmpStr = tmpStr & HLeft(YAK020.LineNO, 4)

                    YAK020.Yakgu = Trim(iW("ge_yakgu") & "")
                    tmpStr = tmpStr & HLeft(YAK020.Yakgu, 1)

                    YAK020.Code = Trim(iW("ge_ycode") & "")
                    tmpStr = tmpStr & HLeft(YAK020.Code, 9)

                    ' The daily amount keeps four implied decimals, e.g. 1.5 becomes "000015000".
                    YAK020.hToyak = Replace(Format(Val(iW("ge_ilto")), "00000.0000"), ".", "")
                    tmpStr = tmpStr & HLeft(YAK020.hToyak, 9)

                    YAK020.Haesu = Format(Val(iW("ge_haesu")), "00")
                    tmpStr = tmpStr & HLeft(YAK020.Haesu, 2)

                    YAK020.Chongto = Format(Val(iW("ge_chongto")), "000")
                    tmpStr = tmpStr & HLeft(YAK020.Chongto, 3)

                    yusimsaSendFile.WriteLine(tmpStr)

                Next
            End If
            iRss = Nothing

            '--------------------------------------------------------------
            'WLIST 99
            '--------------------------------------------------------------
            SQL = " SELECT * FROM gc" & deR.dbGFile & " "
            SQL = SQL & vbCrLf & " WHERE gc_week = '" & vW("gi_week") & "' "
            SQL = SQL & vbCrLf & " AND gc_saup = '" & vW("gi_saup") & "' "
            SQL = SQL & vbCrLf & " AND gc_weibgu = '" & vW("gi_weibgu") & "' "
            SQL = SQL & vbCrLf & " AND gc_chart = '" & vW("gi_chart") & "' "
            SQL = SQL & vbCrLf & " AND gc_yuhyung = '" & vW("gi_yuhyung") & "' "
            SQL = SQL & vbCrLf & " AND gc_ackgubun = '" & vW("gi_ackgubun") & "' "
            SQL = SQL & vbCrLf & " AND gc_inymd = '" & vW("gi_inymd") & "' "
            SQL = SQL & vbCrLf & " AND gc_gidup = " & vW("gi_dup") & " "

            ' Ordering by spgubun first groups the "E" lines by kind.
            SQL = SQL & vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

            iRss = My_SELECT(myCon, SQL, deR.dbGDbName)

            If iRss.Rows.Count > 0 Then

                For Each iW As DataRow In iRss.Rows

                    Application.DoEvents()

                    If _frmChungGu.subFormEnd = True Then
                        yusimsaSendFile.Close()
                        cBar.Visible = False
                        Exit Sub
                    End If


                    tmpStr = ""

                    SPECIAL020.ChungguNO = Trim(deR.dbYm) & Format(Val(ChungNO), "0000")
                    tmpStr = tmpStr & HLeft(SPECIAL020.ChungguNO, 10)

                    SPECIAL020.Ilyun = Format(Val(vW("gi_ilyun")), "00000")
                    tmpStr = tmpStr & HLeft(SPECIAL020.Ilyun, 5)

                    SPECIAL020.Naeyokgu = "E"
                    tmpStr = tmpStr & HLeft(SPECIAL020.Naeyokgu, 1)

                    SPECIAL020.spGubun = Trim(iW("gc_spgubun") & "")
                    tmpStr = tmpStr & HLeft(SPECIAL020.spGubun, 1)

                    SPECIAL020.Gyobu = ""
                    ' The gyobu reference is filled only for kinds "3" and "4"; other kinds write
                    ' it blank.
                    If Trim(SPECIAL020.spGubun) = "3" Or Trim(SPECIAL020.spGubun) = "4" Then
                        SPECIAL020.Gyobu = Trim(iW("gc_etc1") & "")
                    End If

                    tmpStr = tmpStr & HLeft(SPECIAL020.Gyobu, 13)

                    SPECIAL020.LineNO = "0000"
                    ' The line number comes from gc_gndup only for kinds "2" and "3"; other kinds
                    ' write "0000".
                    If Trim(SPECIAL020.spGubun) = "2" Or Trim(SPECIAL020.spGubun) = "3" Then
                        SPECIAL020.LineNO = Format(Val(iW("gc_gndup")), "0000")
                    End If

                    tmpStr = tmpStr & HLeft(SPECIAL020.LineNO, 4)

                    SPECIAL020.spCode = Trim(iW("gc_spcode") & "")
                    tmpStr = tmpStr & HLeft(SPECIAL020.spCode, 5)

                    ' CRLF pairs become spaces so the 700-character remark stays on the single
                    ' line written by WriteLine.
                    SPECIAL020.Chamgo = Replace(Trim(iW("gc_chamgo") & ""), vbCrLf, " ")
                    tmpStr = tmpStr & HLeft(SPECIAL020.Chamgo, 700)

                    yusimsaSendFile.WriteLine(tmpStr)

                Next
            End If
            iRss = Nothing

            ' CLng rounds half to even: 1 of 8 gives 12.5 and shows "12%", while 3 of 8 gives 37.5
            ' and shows "38%".
            cBar.ProgressText = CStr(CLng(nowcnt / allcnt * 100)) & "%"

        Next

        ' The file is closed only after every patient has been written. ediEnding is then set
        ' True, which is the one path that reports success.
        yusimsaSendFile.Close()

        cBar.Visible = False
        ediEnding = True

        Msg("EDI 준비작업이 완료되었습니다.!!!")

    End Sub

End Class
