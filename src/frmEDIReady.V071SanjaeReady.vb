' Builds the seven fixed-layout text files of one EDI claim batch and, when the API link setting
' is on, copies their text into the chasu record. V071SanjaeReady first gets a claim number. It
' then writes the header record (M010.1) from summed gt totals and the care-days detail (M010.2)
' from careilsu. Next it walks the gi rows and, for each one, writes one M020.1 line plus M020.2
' to M020.5 lines from the matching gs, gn, ge and gc rows. Each record is a string built field by
' field through HLeft in a fixed order, and child lines are tied to their gi row by the claim
' number and the formatted gi_ilyun. The deR settings, the WSREC/WKSREC setup values, EDISendDir
' and the cancel flag on _frmChungGu are read throughout, and the quoted text values in each WHERE
' clause pass through EscapeSqlText.
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports cspModCommon.modCommon

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ediEnding becomes True only when the whole run finishes. Every early exit leaves it False:
    ''' IlyunAdd failing, an unknown dbGubun, no gt or gi data, a gi row without gs rows, or
    ''' cancellation. chasuR is passed by reference to ChungNoSave and, with the API link enabled,
    ''' receives the seven file names and contents. Yoyangkiho is copied into the M0101 header and
    ''' into every M0201 line.
    ''' </summary>
    Private Sub V071SanjaeReady(ByVal Yoyangkiho As String, ByRef ediEnding As Boolean,
                                ByRef chasuR As cspCalculateStructure.clsCalculateStructure.chasuRecord)
        Dim sSql As String
        Dim sSql2 As String
        Dim gs_rs As DataTable
        Dim SanR As DataTable
        ' gtR holds the single aggregate row from the gt summary query.
        Dim gtR() As DataRow

        ' sWork holds the record being assembled; it is reset to "" before each record and written
        ' as one line.
        Dim sWork As Object
        Dim sChungNo As String

        ' lCc is the shared loop counter for slot and diagnosis loops; lNo counts careilsu rows.
        Dim lCc As Long
        Dim lNo As Long

        ' These structures stage each field before it is appended to sWork; only sWork reaches the
        ' files, and each structure is reused for every line of its file.
        Dim M0101_braneTec As M0101V070

        Dim M0102_braneTec As M0102V070

        Dim M0201_braneTec As M0201V071

        Dim M0202_braneTec As M0202V070

        Dim M0203_braneTec As M0203V070

        Dim M0204_braneTec As M0204V070

        Dim M0205_braneTec As M0205V070

        ' Cleared first so that any exit before the end of the run reports failure to the caller.
        ediEnding = False

        '청구번호 채번작업
        If IlyunAdd("08", "") = True Then
            ' Everything below runs only when IlyunAdd("08", "") returns True; otherwise the
            ' method ends with ediEnding False and no message.
            cBar.IsRunning = True
            cBar.Visible = True

            '청구번호 추가 및 조회
            ErrLog2("ChungNoSave", False)
            ' ChungNoSave returns the new sequence as a string, which is turned into the claim
            ' number below.
            Dim sNo As String = ChungNoSave("08", "", chasuR)
            ErrLog2("ChungNoSave==" & sNo, False)
            lblinfo.Text = "산재 EDI 준비작업(" & WSREC.Setup77 & ")"

            '산재 EDI
            Dim s_Version As String

            With deR
                ' The claim number is the trimmed dbYm followed by the sequence. For "S", sNo "12"
                ' gives dbYm & "0012"; for "F" it gives dbYm & "A012". Any other dbGubun exits
                ' before any file is opened.
                Select Case .dbGubun.ToUpper
                    Case "S"
                        sChungNo = Trim$(.dbYm) & Format(Val(sNo), "0000")
                    Case "F"
                        sChungNo = Trim$(.dbYm) & "A" & Format(Val(sNo), "000")
                    Case Else
                        Exit Sub
                End Select

                ' Setup77 selects the record layout, and blank falls back to "072". It is compared
                ' later as a string, so "072" and higher select the wider Danga and Ilto fields,
                ' while "071" does not.
                s_Version = Trim(WSREC.Setup77)
                If Trim(s_Version) = "" Then s_Version = "072"

                ' ENCFileMaking receives the site, department and title from deR and the
                ' medlog.enc path in the same send folder.
                ENCFileMaking(EDISendDir & "medlog.enc", .dbSiteID, .dbBuseoID, .dbTitle)

                ' All seven work files live in EDISendDir and are opened with append set to False,
                ' so each run overwrites the previous contents.
                Dim M0101TempFile As String = EDISendDir & "M010.1"
                Dim M0102TempFile As String = EDISendDir & "M010.2"
                Dim M0201TempFile As String = EDISendDir & "M020.1"
                Dim M0202TempFile As String = EDISendDir & "M020.2"
                Dim M0203TempFile As String = EDISendDir & "M020.3"
                Dim M0204TempFile As String = EDISendDir & "M020.4"
                Dim M0205TempFile As String = EDISendDir & "M020.5"

                ' samR slots 1 to 7 take the file names in the same order the files are read back
                ' into Content at the end.
                If BaseListData.산재API연동.사용 = True Then
                    chasuR.samR(1).Name = "M010.1"
                    chasuR.samR(2).Name = "M010.2"
                    chasuR.samR(3).Name = "M020.1"
                    chasuR.samR(4).Name = "M020.2"
                    chasuR.samR(5).Name = "M020.3"
                    chasuR.samR(6).Name = "M020.4"
                    chasuR.samR(7).Name = "M020.5"
                End If

                ' Every output file is written in the ks_c_5601-1987 Korean code page.
                Dim stw As StreamWriter = New StreamWriter(M0101TempFile, False, Encoding.GetEncoding("ks_c_5601-1987"))

                ' Each total adds the four column groups (noon, yul, aek, old) over all gt rows of
                ' this saup and weibgu, giving one aggregate row.
                sSql = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak) AS gttoyak, "
                sSql &= vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu) AS gtilsu, "
                sSql &= vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt) AS gtcnt, "
                sSql &= vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong) AS gtchong, "
                sSql &= vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon) AS gtbon, "
                sSql &= vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung) AS gtchung, "
                sSql &= vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum) AS gtkikum, "
                sSql &= vbCrLf & " SUM(gt_sang) AS gtsang, "
                sSql &= vbCrLf & " SUM(gt_chachung) AS gtchachung "
                sSql &= vbCrLf & " FROM gt" & .dbGFile & "  "
                sSql &= vbCrLf & " WHERE gt_saup = '" & EscapeSqlText(.dbSaup) & "' "
                sSql &= vbCrLf & " AND gt_weibgu = '" & EscapeSqlText(.dbWeibgu) & "' "
                gs_rs = My_SELECT(myCon, sSql, .dbGDbName)

                '자료 Check
                If gs_rs.Rows.Count = 0 OrElse IsDBNull(gs_rs.Rows(0)("gtcnt")) Then
                    ' SUM over no matching rows still returns one row of NULLs, so the gtcnt NULL
                    ' test is what detects an empty gt table; the open M010.1 writer is closed
                    ' before leaving.
                    Msg("조건에 맞는 검색자료가 없습니다.!!")
                    gs_rs = Nothing
                    stw.Close()
                    Exit Sub
                End If
                gtR = gs_rs.Select
                sWork = ""

                ' Six slots (1 to 6) are created, each with its own index as HyungTae and zero
                ' values built by RSet with counts 6 and 12. Slot 0 exists after ReDim but is
                ' never appended.
                For lCc = 1 To 6 'V070 본리 Ver
                    ReDim Preserve M0101_braneTec.M0101SF(lCc)
                    M0101_braneTec.M0101SF(lCc).HyungTae = lCc
                    M0101_braneTec.M0101SF(lCc).Gensu = RSet("0", 6)
                    M0101_braneTec.M0101SF(lCc).Chung = RSet("0", 12)
                Next

                ' The header starts with Version and MVersion, both from s_Version, followed by
                ' the claim number, form number, Yoyangkiho and the fixed SusinSite "2".
                M0101_braneTec.Version = s_Version
                sWork = HLeft(M0101_braneTec.Version, 3)

                M0101_braneTec.MVersion = s_Version
                sWork &= HLeft(M0101_braneTec.MVersion, 3)

                M0101_braneTec.ChungguNO = Trim(sChungNo)
                sWork &= HLeft(M0101_braneTec.ChungguNO, 10)

                ' "S" maps to form M110 with sjGubun "1", "F" to M120 with sjGubun "2"; no other
                ' value gets this far.
                Select Case .dbGubun.ToUpper
                    Case "S"
                        M0101_braneTec.Seosikno = "M110"
                    Case "F"
                        M0101_braneTec.Seosikno = "M120"
                End Select
                ' Mid$ keeps the first four characters of the form number.
                sWork &= Mid$(M0101_braneTec.Seosikno, 1, 4)

                M0101_braneTec.Yoyangkiho = Yoyangkiho
                sWork &= HLeft(M0101_braneTec.Yoyangkiho, 7)

                M0101_braneTec.SusinSite = "2"

                sWork &= HLeft(M0101_braneTec.SusinSite, 1)

                Select Case .dbGubun.ToUpper
                    Case "S"
                        M0101_braneTec.sjGubun = "1"
                    Case "F"
                        M0101_braneTec.sjGubun = "2"
                End Select
                sWork &= HLeft(M0101_braneTec.sjGubun, 1)

                M0101_braneTec.Chunggu = .dbChunggu
                sWork &= HLeft(M0101_braneTec.Chunggu, 1)

                M0101_braneTec.Jinym = Trim(.dbYm)
                sWork &= HLeft(M0101_braneTec.Jinym, 6)

                M0101_braneTec.Chungymd = Trim(.dbCymd)
                sWork &= HLeft(M0101_braneTec.Chungymd, 8)

                ' Only one slot gets the real totals: slot 1 when dbWeibgu is "1", otherwise slot
                ' 2. The others keep their zero defaults. "gtChung" finds the alias gtchung
                ' because DataTable column lookup ignores case by default.
                If Trim(.dbWeibgu) = "1" Then  '병원
                    M0101_braneTec.M0101SF(1).HyungTae = "1"
                    M0101_braneTec.M0101SF(1).Gensu = RSet(gtR(0)("gtcnt"), 6)
                    M0101_braneTec.M0101SF(1).Chung = RSet(gtR(0)("gtChung"), 12)
                Else
                    M0101_braneTec.M0101SF(2).HyungTae = "2"
                    M0101_braneTec.M0101SF(2).Gensu = RSet(gtR(0)("gtcnt"), 6)
                    M0101_braneTec.M0101SF(2).Chung = RSet(gtR(0)("gtChung"), 12)
                End If

                ' All six slots are appended in index order, each as HyungTae, Gensu and Chung
                ' with counts 1, 6 and 12.
                For lCc = 1 To 6 'V070 본리 Ver
                    sWork &= HLeft(M0101_braneTec.M0101SF(lCc).HyungTae, 1)
                    sWork &= HLeft(M0101_braneTec.M0101SF(lCc).Gensu, 6)
                    sWork &= HLeft(M0101_braneTec.M0101SF(lCc).Chung, 12)
                Next

                ' The overall count and amount repeat the same gtcnt and gtChung totals after the
                ' slot block.
                M0101_braneTec.Gensu = gtR(0)("gtcnt")
                sWork &= HLeft(M0101_braneTec.Gensu, 6)

                M0101_braneTec.Chung = gtR(0)("gtChung")
                sWork &= HLeft(M0101_braneTec.Chung, 12)

                ' Both names come from the WKSREC entry keyed by the current saup.
                M0101_braneTec.Chungname = WKSREC(.dbSaup).Daepyo
                sWork &= HLeft(M0101_braneTec.Chungname, 20)

                M0101_braneTec.Damdang = WKSREC(.dbSaup).ChungName
                sWork &= HLeft(M0101_braneTec.Damdang, 20)

                ' When dbChamgo is Nothing, vbNullChar goes to HLeft with the count 1750 in place
                ' of the note text.
                If .dbChamgo Is Nothing Then
                    M0101_braneTec.Chamgo = ""
                    sWork &= HLeft(vbNullChar, 1750)
                Else
                    M0101_braneTec.Chamgo = .dbChamgo
                    sWork &= HLeft(M0101_braneTec.Chamgo, 1750)
                End If

                gs_rs = Nothing

                ' M010.1 therefore always holds exactly one line.
                stw.WriteLine(sWork)

                stw.Close()

                '요양실전산출내역
                stw = New StreamWriter(M0102TempFile, False, Encoding.GetEncoding("ks_c_5601-1987"))
                ' At most nine careilsu rows for this saup and month key are read, one for each
                ' output slot.
                sSql = " SELECT * FROM careilsu  "
                sSql &= vbCrLf & " WHERE ci_saup = '" & EscapeSqlText(.dbSaup) & "' "
                sSql &= vbCrLf & " AND ci_key = '" & EscapeSqlText(.dbYm) & "' "
                sSql &= vbCrLf & " LIMIT 9 "
                gs_rs = My_SELECT(myCon, sSql)

                If gs_rs.Rows.Count > 0 Then
                    ' Yields to the UI so a cancel can register. On cancel, control jumps to
                    ' Push_EDIEnd, skipping all remaining files and leaving ediEnding False.
                    Application.DoEvents()
                    If (_frmChungGu.subFormEnd = True) Then stw.Close() : GoTo Push_EDIEnd

                    sWork = ""
                    ' Initialize resets the structure so no values carry over into this record.
                    M0102_braneTec.Initialize()

                    M0102_braneTec.ChungguNO = Trim(sChungNo)
                    sWork &= HLeft(M0102_braneTec.ChungguNO, 10)

                    ' Slots 0 to 9 exist and are all initialized, but rows fill from slot 1, and
                    ' slot 0 is never appended.
                    ReDim Preserve M0102_braneTec.M0102SF(9)

                    For lCc = 0 To 9
                        M0102_braneTec.M0102SF(lCc).Initialize()
                    Next

                    lNo = 0

                    '요양실전산출내역
                    For Each dRow As DataRow In gs_rs.Rows
                        ' Counting from 1 puts the nth row in slot n; the guard repeats the LIMIT
                        ' 9 bound.
                        lNo += 1
                        If lNo > 9 Then Exit For
                        ' gTerm joins the start and end dates. gBeds and gPersons become four
                        ' digits, so "12" becomes "0012" and blank becomes "0000".
                        M0102_braneTec.M0102SF(lNo).gTerm = Trim(dRow("ci_symd") & "") & Trim(dRow("ci_eymd") & "")
                        M0102_braneTec.M0102SF(lNo).gGrade = Trim(dRow("ci_field1") & "")
                        M0102_braneTec.M0102SF(lNo).gRate = Trim(dRow("ci_field4") & "")
                        M0102_braneTec.M0102SF(lNo).gBeds = Format(Val(Trim(dRow("ci_field2") & "")), "0000")
                        M0102_braneTec.M0102SF(lNo).gPersons = Format(Val(Trim(dRow("ci_field3") & "")), "0000")
                    Next

                    ' All nine slots are appended every time, so unused slots go out with their
                    ' initialized values. When careilsu has no rows, nothing is written and M010.2
                    ' stays empty.
                    For lCc = 1 To 9
                        sWork &= HLeft(M0102_braneTec.M0102SF(lCc).gTerm, 16)
                        sWork &= HLeft(M0102_braneTec.M0102SF(lCc).gGrade, 1)
                        sWork &= HLeft(M0102_braneTec.M0102SF(lCc).gRate, 1)
                        sWork &= HLeft(M0102_braneTec.M0102SF(lCc).gBeds, 4)
                        sWork &= HLeft(M0102_braneTec.M0102SF(lCc).gPersons, 4)
                    Next
                    stw.WriteLine(sWork)
                End If

                gs_rs = Nothing
                stw.Close()

                sWork = ""
                ' Decryptsql adds the gi_jumin column as gijumin, which is read later when
                ' building Jumin.
                sSql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & .dbGFile & " "
                sSql &= vbCrLf & " WHERE gi_saup = '" & EscapeSqlText(.dbSaup) & "' "
                sSql &= vbCrLf & " AND gi_weibgu = '" & EscapeSqlText(.dbWeibgu) & "' "
                ' dbYm is compared as a six-character string. Values at or after the cut-off sort
                ' from gi_jy onward, while earlier ones sort first by gi_sutak and gi_saupkiho.
                ' This ordering fixes the line order of every M020 file.
                If Trim(.dbYm) >= "200505" Then
                    sSql &= vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                Else
                    sSql &= vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                End If

                gs_rs = My_SELECT(myCon, sSql, .dbGDbName)
                ' giCount is the denominator of the progress percentage.
                Dim giCount As Long = gs_rs.Rows.Count

                '자료 Check
                If gs_rs.Rows.Count = 0 Then
                    ' No gi rows means the M020 files are never created.
                    Msg("조건에 맞는 검색자료가 없습니다.!!")
                    gs_rs = Nothing
                    Exit Sub
                End If

                ' The five detail writers stay open for the whole gi loop, and each exit path
                ' inside the loop closes them first.
                Dim stwM0201 As StreamWriter = New StreamWriter(M0201TempFile, False, Encoding.GetEncoding("ks_c_5601-1987"))
                Dim stwM0202 As StreamWriter = New StreamWriter(M0202TempFile, False, Encoding.GetEncoding("ks_c_5601-1987"))
                Dim stwM0203 As StreamWriter = New StreamWriter(M0203TempFile, False, Encoding.GetEncoding("ks_c_5601-1987"))
                Dim stwM0204 As StreamWriter = New StreamWriter(M0204TempFile, False, Encoding.GetEncoding("ks_c_5601-1987"))
                Dim stwM0205 As StreamWriter = New StreamWriter(M0205TempFile, False, Encoding.GetEncoding("ks_c_5601-1987"))

                ' Holds gi_etc20 of the current gi row, used only to choose JinryoGu.
                Dim s_SksCode As String = ""              '상병코드 저장변수
                ' Counts the gi rows processed so far, for the progress text.
                Dim gi_cnt As Int64 = 0                 '건수 변수
                For Each dRow As DataRow In gs_rs.Rows
                    Application.DoEvents()

                    ' The cancel flag is checked once per gi row and again inside each detail
                    ' loop, so a cancel takes effect between individual lines.
                    If _frmChungGu.subFormEnd = True Then CloseWriters(stwM0201, stwM0202, stwM0203, stwM0204, stwM0205) : Exit Sub
                    gi_cnt += 1

                    '산재상병코드 배열로
                    sSql2 = " SELECT * , (SELECT sk_kormyung FROM " & WSREC.DBDir & ".sk "
                    ' The subquery takes the sk name for the code from entries with sk_ymd on or
                    ' before gs_ymd, and LIMIT 1 after the ascending sort keeps the earliest of
                    ' those.
                    sSql2 &= vbCrLf & " WHERE sk_code = gs_skcode AND sk_ymd <= gs_ymd ORDER BY sk_ymd LIMIT 1) as skmyung "
                    sSql2 &= vbCrLf & " FROM gs" & .dbGFile & " "
                    sSql2 &= vbCrLf & " WHERE gs_saup = '" & EscapeSqlText(Trim(dRow("gi_saup") & "")) & "' "
                    sSql2 &= vbCrLf & " AND gs_weibgu = '" & EscapeSqlText(Trim(dRow("gi_weibgu") & "")) & "' "
                    sSql2 &= vbCrLf & " AND gs_chart = '" & EscapeSqlText(Trim(dRow("gi_chart") & "")) & "' "
                    sSql2 &= vbCrLf & " AND gs_yuhyung = '" & EscapeSqlText(Trim(dRow("gi_yuhyung") & "")) & "' "
                    sSql2 &= vbCrLf & " AND gs_ackgubun = '" & EscapeSqlText(Trim(dRow("gi_ackgubun") & "")) & "' "
                    ' gs rows match the gi row on saup, weibgu, chart, yuhyung, ackgubun and
                    ' gi_dup, and the same key selects the gn, ge and gc rows below.
                    sSql2 &= vbCrLf & " AND gs_gidup = " & dRow("gi_dup") & " "
                    sSql2 &= vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "
                    ' Sorting by gs_skgubun then gs_dup decides which row comes first and becomes
                    ' the main entry.
                    SanR = My_SELECT(myCon, sSql2, .dbGDbName)

                    '상병자료 Check
                    If SanR.Rows.Count = 0 Then
                        ' Every gi row needs at least one gs row. A missing one stops the whole
                        ' run with the five writers closed and ediEnding False.
                        Msg("상병자료가 없습니다. 다시 검색 하세요..!!")
                        stwM0201.Close()
                        stwM0202.Close()
                        stwM0203.Close()
                        stwM0204.Close()
                        stwM0205.Close()
                        gs_rs = Nothing
                        SanR = Nothing
                        Exit Sub
                    End If

                    ' Both arrays keep an unused slot 0 and grow from index 1. Join later includes
                    ' kwamokChk(0), which is Nothing and adds no text.
                    Dim kwamokChk(0) As String
                    Dim sangbyungList(0) As Sangbyung
                    ' lCount is the 1-based position of the gs row, which also decides skGubun.
                    Dim lCount As Integer = 0
                    For Each sanrow As DataRow In SanR.Rows
                        Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then CloseWriters(stwM0201, stwM0202, stwM0203, stwM0204, stwM0205) : Exit Sub
                        lCount += 1

                        ' At most 30 gs rows per gi row are kept; the rest are ignored.
                        If lCount > 30 Then Exit For
                        ReDim Preserve sangbyungList(lCount)
                        With sangbyungList(lCount)
                            ' Dots are removed before the count of 6 is applied, so "S12.34"
                            ' becomes "S1234".
                            .skCode = HLeft(Replace(Trim(sanrow("gs_skcode") & ""), ".", ""), 6)
                            .Specialcode = Trim(sanrow("gs_specialcode") & "")
                            .Sanghae = Trim(sanrow("gs_sanghae") & "")
                            ' The first sorted row is marked "1" and every later one "2",
                            ' regardless of its stored gs_skgubun.
                            If lCount = 1 Then  '주상병
                                .skGubun = "1"
                            Else
                                .skGubun = "2"
                            End If
                            .Susul = Trim(sanrow("gs_susul") & "")
                            .Kwamok = Trim(sanrow("gs_kwamok") & "")
                            .Skymd = Trim(sanrow("gs_ymd") & "")
                            .Gyungro = Trim(sanrow("gs_chakgyungro") & "") & Trim(sanrow("gs_ibgyungro") & "")
                            ' sanjaeResultSeek converts gs_result. Only the first entry's Result
                            ' is used, as Kyulkwa in M0201.
                            .Result = sanjaeResultSeek(Trim(sanrow("gs_result") & ""))
                            ' gs_etc3 takes precedence. When it is blank, the sk name from the
                            ' subquery is used after HLeft with 70 and GetStr.
                            .skMyung = Trim(sanrow("gs_etc3") & "")
                            If Trim(.skMyung) = "" Then
                                .skMyung = GetStr(HLeft(Trim(sanrow("skmyung") & ""), 70), 0)
                            End If

                            ' The linear search keeps kwamokChk free of duplicates in first-seen
                            ' order. For example, kwamok "01", "02", "01" gives "01" and "02",
                            ' joined later as "0102".
                            Dim bChk As Boolean = False
                            Dim iCount As Long = UBound(kwamokChk)
                            For lLCc As Long = 1 To iCount
                                If Trim(kwamokChk(lLCc)) = Trim(.Kwamok) Then
                                    bChk = True
                                    Exit For
                                End If
                            Next

                            If bChk = False Then
                                iCount = UBound(kwamokChk) + 1
                                ReDim Preserve kwamokChk(iCount)
                                kwamokChk(iCount) = .Kwamok
                            End If
                        End With
                    Next
                    SanR = Nothing
                    s_SksCode = Trim(dRow("gi_etc20") & "")

                    'M0201 테이블 생성
                    sWork = ""
                    ' Every M0201 to M0205 line starts with the claim number and gi_ilyun as five
                    ' digits (7 becomes "00007"), which links detail lines to their M0201 line.
                    M0201_braneTec.ChungguNO = Trim(sChungNo)
                    sWork &= HLeft(M0201_braneTec.ChungguNO, 10)

                    M0201_braneTec.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                    sWork &= HLeft(M0201_braneTec.Ilyun, 5)

                    ' Same pattern as the header: "S" gives M311 and "F" gives M321.
                    Select Case .dbGubun.ToUpper
                        Case "S"
                            M0201_braneTec.Seosikno = "M311"
                        Case "F"
                            M0201_braneTec.Seosikno = "M321"
                    End Select
                    sWork &= HLeft(M0201_braneTec.Seosikno, 4)

                    M0201_braneTec.Yoyangkiho = Yoyangkiho
                    sWork &= HLeft(M0201_braneTec.Yoyangkiho, 7)

                    Select Case .dbGubun.ToUpper
                        Case "S"
                            M0201_braneTec.sjGubun = "1"
                        Case "F"
                            M0201_braneTec.sjGubun = "2"
                    End Select
                    sWork &= HLeft(M0201_braneTec.sjGubun, 1)

                    M0201_braneTec.Chunggu = .dbChunggu
                    ' For chunggu "1" or "2", Jupsuno prefers gi_etc3 over gi_jupsuno and
                    ' Myungilyun comes from gi_beforeilyun, while Sayu is filled only for "1". Any
                    ' other chunggu blanks all four fields, including Chunggu itself.
                    Select Case Trim(.dbChunggu)
                        Case "1", "2"
                            If Trim(dRow("gi_etc3") & "") <> "" Then
                                M0201_braneTec.Jupsuno = Trim(dRow("gi_etc3") & "")
                            Else
                                M0201_braneTec.Jupsuno = Trim(dRow("gi_jupsuno") & "")
                            End If
                            M0201_braneTec.Myungilyun = Format(Val(dRow("gi_beforeilyun")), "00000")


                            M0201_braneTec.Sayu = ""
                            If Trim(.dbChunggu) = "1" Then M0201_braneTec.Sayu = Trim(dRow("gi_sayu") & "")
                        Case Else
                            M0201_braneTec.Chunggu = ""
                            M0201_braneTec.Jupsuno = ""
                            M0201_braneTec.Myungilyun = ""
                            M0201_braneTec.Sayu = ""
                    End Select

                    sWork &= HLeft(M0201_braneTec.Chunggu, 1)

                    sWork &= HLeft(M0201_braneTec.Jupsuno, 15)

                    sWork &= HLeft(M0201_braneTec.Myungilyun, 5)
                    sWork &= HLeft(M0201_braneTec.Sayu, 4)

                    M0201_braneTec.Suname = Trim(dRow("gi_suname") & "")
                    sWork &= HLeft(M0201_braneTec.Suname, 60)

                    ' The gijumin value goes through DecryptValue with gi_enctype, then hyphens
                    ' are removed before the count of 13.
                    M0201_braneTec.Jumin = Replace(DecryptValue(Trim(dRow("gijumin") & ""), Trim(dRow("gi_enctype") & "")), "-", "")
                    sWork &= HLeft(M0201_braneTec.Jumin, 13)

                    M0201_braneTec.Sagoymd = Trim(dRow("gi_gongjeno") & "")
                    sWork &= HLeft(M0201_braneTec.Sagoymd, 8)

                    '===2022.10.22. 신청병원명 변경
                    M0201_braneTec.Upchemyung = Trim(dRow("gi_simsachasu") & "")
                    ' Upchemyung is taken from gi_simsachasu as stored.
                    sWork &= HLeft(M0201_braneTec.Upchemyung, 35)


                    ' The distinct kwamok values gathered above, concatenated with no separator.
                    M0201_braneTec.Kwamok = Join(kwamokChk, "")
                    sWork &= HLeft(M0201_braneTec.Kwamok, 20)

                    M0201_braneTec.Gaesiil = Trim(dRow("gi_ibymd") & "")
                    sWork &= HLeft(M0201_braneTec.Gaesiil, 8)

                    M0201_braneTec.JinryoGigan = Trim(dRow("gi_chymd") & "") & Trim(dRow("gi_teymd") & "")
                    sWork &= HLeft(M0201_braneTec.JinryoGigan, 16)

                    M0201_braneTec.Ilsu = Format(Val(dRow("gi_ilsu")), "000")
                    sWork &= HLeft(M0201_braneTec.Ilsu, 3)

                    M0201_braneTec.ToyakIlsu = Format(Val(dRow("gi_kigan")), "000")
                    sWork &= HLeft(M0201_braneTec.ToyakIlsu, 3)

                    M0201_braneTec.Naewonil = Trim(dRow("gi_naewonil") & "")
                    ' Every "9" in gi_naewonil is replaced by "1" before the count of 31, so
                    ' "0190" becomes "0110".
                    M0201_braneTec.Naewonil = Replace(M0201_braneTec.Naewonil, "9", "1")
                    sWork &= HLeft(M0201_braneTec.Naewonil, 31)

                    ' The ICU fields are always an empty period and "0" days.
                    M0201_braneTec.ICUGigan = ""
                    sWork &= HLeft(M0201_braneTec.ICUGigan, 16)

                    M0201_braneTec.ICUIlsu = "0"
                    sWork &= HLeft(M0201_braneTec.ICUIlsu, 3)

                    Dim sWork_ET2 As String

                    ' JinryoGu comes from the upper-cased gi_etc2, so "a" behaves like "A".
                    ' dbWeibgu "1" uses the first table and any other value the second; both
                    ' tables map "9" to "24".
                    If Trim(.dbWeibgu) = "1" Then
                        sWork_ET2 = UCase(Trim(dRow("gi_etc2") & ""))
                        Select Case sWork_ET2
                            Case "1"
                                M0201_braneTec.JinryoGu = "06" '입원
                            Case "2"
                                M0201_braneTec.JinryoGu = "12" '입원(내정) 장기입원
                            Case "3"
                                M0201_braneTec.JinryoGu = "10" '입원(내정) 장기입원
                            Case "4"
                                M0201_braneTec.JinryoGu = "08" '입원
                            Case "5"
                                M0201_braneTec.JinryoGu = "14" '입원(내정) 장기입원
                            Case "6"
                                M0201_braneTec.JinryoGu = "16" '입원(내정) 장기입원
                            Case "7"
                                M0201_braneTec.JinryoGu = "18" '입원(내정) 장기입원
                            Case "8"
                                M0201_braneTec.JinryoGu = "21" '입원(내정) 장기입원
                            Case "9"
                                M0201_braneTec.JinryoGu = "24" '입원(내정) 장기입원
                            Case "A"
                                M0201_braneTec.JinryoGu = "25" '입원(내정) 장기입원
                            ' When gi_etc2 matches none of the listed values, gi_etc20 "103001"
                            ' gives "03" and "104001" gives "23". Otherwise "03" is used only when
                            ' kSetup10 is "M", kSetup4 is "Y" and gi_yulaek is "0", with "01" in
                            ' every other case. Each setup value is tested for Nothing before
                            ' ToUpper.
                            Case Else
                                '2011.06.01 : ======== 입원일단위단계수가 추가에 따른 문구 추가
                                If Trim(s_SksCode) = "103001" Then
                                    M0201_braneTec.JinryoGu = "03"   '입원.
                                ElseIf Trim(s_SksCode) = "104001" Then
                                    M0201_braneTec.JinryoGu = "23"   '입원.
                                ElseIf (WKSREC(.dbSaup).kSetup10 IsNot Nothing AndAlso WKSREC(.dbSaup).kSetup10.ToUpper = "M") And
                                       (WKSREC(.dbSaup).kSetup4 IsNot Nothing AndAlso WKSREC(.dbSaup).kSetup4.ToUpper = "Y") And
                                       Trim(dRow("gi_yulaek") & "") = "0" Then
                                    M0201_braneTec.JinryoGu = "03"   '입원
                                Else
                                    M0201_braneTec.JinryoGu = "01"   '입원(내정)
                                End If
                        End Select
                    Else
                        sWork_ET2 = UCase(Trim(dRow("gi_etc2") & ""))
                        Select Case sWork_ET2
                            Case "1"
                                M0201_braneTec.JinryoGu = "07" '통원
                            Case "2"
                                M0201_braneTec.JinryoGu = "13" '통원(내정) 장기입원
                            Case "3"
                                M0201_braneTec.JinryoGu = "11" '통원(내정) 장기입원
                            Case "4"
                                M0201_braneTec.JinryoGu = "09" '통원(내정) 장기입원
                            Case "5"
                                M0201_braneTec.JinryoGu = "15" '통원(내정) 장기입원
                            Case "6"
                                M0201_braneTec.JinryoGu = "17" '통원(내정) 장기입원
                            Case "7"
                                M0201_braneTec.JinryoGu = "19" '통원(내정) 장기입원
                            Case "8"
                                M0201_braneTec.JinryoGu = "22" '입원(내정) 장기입원
                            Case "9"
                                M0201_braneTec.JinryoGu = "24" '입원(내정) 장기입원
                            Case "A"
                                M0201_braneTec.JinryoGu = "26" '입원(내정) 장기입원
                            Case Else
                                ' Any unlisted gi_etc2 value in the second table gives "02".
                                M0201_braneTec.JinryoGu = "02"  '통원(내정)
                        End Select
                    End If

                    sWork &= HLeft(M0201_braneTec.JinryoGu, 2)

                    ' sangbyungList(1) always exists here, because a gi row without gs rows has
                    ' already exited.
                    M0201_braneTec.Kyulkwa = sangbyungList(1).Result

                    sWork &= HLeft(M0201_braneTec.Kyulkwa, 1)

                    M0201_braneTec.gRange = Trim(dRow("gi_etc13") & "")
                    sWork &= HLeft(M0201_braneTec.gRange, 2)

                    ' Hap1, Hap2, Chung and gasanYul are taken from the row as stored, without
                    ' Format.
                    M0201_braneTec.Hap1 = dRow("gi_1hap")
                    sWork &= HLeft(M0201_braneTec.Hap1, 10)

                    M0201_braneTec.Hap2 = dRow("gi_2hap")
                    sWork &= HLeft(M0201_braneTec.Hap2, 10)

                    M0201_braneTec.Chung = dRow("gi_chung")
                    sWork &= HLeft(M0201_braneTec.Chung, 10)

                    M0201_braneTec.gasanYul = dRow("gi_gasanyul")

                    sWork &= HLeft(M0201_braneTec.gasanYul, 3)
                    ' Exactly one M0201 line is written per gi row.
                    stwM0201.WriteLine(sWork)

                    '상병별 사항
                    For lCc = 1 To UBound(sangbyungList)
                        ' One M0202 line per kept entry, at most 30, in sorted gs order with the
                        ' skGubun assigned above.
                        sWork = ""
                        M0202_braneTec.ChungguNO = Trim(sChungNo)
                        sWork &= HLeft(M0202_braneTec.ChungguNO, 10)

                        M0202_braneTec.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                        sWork &= HLeft(M0202_braneTec.Ilyun, 5)

                        M0202_braneTec.skGubun = sangbyungList(lCc).skGubun
                        sWork &= HLeft(M0202_braneTec.skGubun, 1)

                        M0202_braneTec.skCode = Trim(sangbyungList(lCc).skCode)
                        sWork &= HLeft(M0202_braneTec.skCode, 6)

                        stwM0202.WriteLine(sWork)
                    Next

                    'm0203(처방요양)
                    sSql = " SELECT * FROM gn" & .dbGFile & " "
                    sSql &= vbCrLf & " WHERE gn_saup = '" & EscapeSqlText(dRow("gi_saup")) & "' "
                    sSql &= vbCrLf & " AND gn_weibgu = '" & EscapeSqlText(dRow("gi_weibgu")) & "'  "
                    sSql &= vbCrLf & " AND gn_chart = '" & EscapeSqlText(dRow("gi_chart")) & "' "
                    sSql &= vbCrLf & " AND gn_yuhyung = '" & EscapeSqlText(dRow("gi_yuhyung")) & "' "
                    sSql &= vbCrLf & " AND gn_ackgubun = '" & EscapeSqlText(dRow("gi_ackgubun")) & "' "
                    sSql &= vbCrLf & " AND gn_gidup = " & dRow("gi_dup") & " "
                    ' gn rows with gn_yakgu "0" are left out of M0203.
                    sSql &= vbCrLf & " AND gn_yakgu <> '0' "

                    sSql &= vbCrLf & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "
                    SanR = My_SELECT(myCon, sSql, .dbGDbName)

                    If SanR.Rows.Count > 0 Then
                        For Each sanrow As DataRow In SanR.Rows
                            Application.DoEvents()
                            If _frmChungGu.subFormEnd = True Then CloseWriters(stwM0201, stwM0202, stwM0203, stwM0204, stwM0205) : Exit Sub
                            sWork = ""
                            M0203_braneTec.ChungguNO = Trim(sChungNo)
                            sWork &= HLeft(M0203_braneTec.ChungguNO, 10)

                            M0203_braneTec.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                            sWork &= HLeft(M0203_braneTec.Ilyun, 5)

                            ' The output carries gn_ehcode and gn_emcode, while the query sorts by
                            ' gn_hcode and gn_mcode.
                            M0203_braneTec.hCode = Trim(sanrow("gn_ehcode") & "")
                            M0203_braneTec.mCode = Trim(sanrow("gn_emcode") & "")

                            sWork &= HLeft(M0203_braneTec.hCode, 2)
                            sWork &= HLeft(M0203_braneTec.mCode, 2)

                            ' gn_dup becomes a four-digit line number, so 3 becomes "0003".
                            M0203_braneTec.LineNO = Format(Val(sanrow("gn_dup")), "0000")
                            sWork &= HLeft(M0203_braneTec.LineNO, 4)

                            M0203_braneTec.Yakgu = Trim(sanrow("gn_yakgu") & "")
                            sWork &= HLeft(M0203_braneTec.Yakgu, 1)
                            M0203_braneTec.yCode = Trim(sanrow("gn_ycode") & "")

                            sWork &= HLeft(M0203_braneTec.yCode, 9)

                            ' The name is cut by HLeft with 70 and passed through GetStr before
                            ' being appended with the same count.
                            M0203_braneTec.Myung = GetStr(HLeft(Trim(sanrow("gn_myung") & ""), 70), 0)
                            sWork &= HLeft(M0203_braneTec.Myung, 70)

                            M0203_braneTec.Gigan = Trim(sanrow("gn_symd") & "") & Trim(sanrow("gn_eymd") & "")
                            sWork &= HLeft(M0203_braneTec.Gigan, 16)

                            '2009.01.07 수정 - 빈칸추가
                            M0203_braneTec.Gasan = Trim(sanrow("gn_gasangu") & "")
                            sWork &= HLeft(M0203_braneTec.Gasan, 1)

                            ' The decimal point is dropped, so the version fixes the implied
                            ' decimals. For "072" and above, danga 1234.5 becomes "000000123450"
                            ' (12) and ilto 1.5 becomes "000015000" (9). For older versions they
                            ' become "0000123450" (10) and "0000150" (7).
                            If Trim(s_Version) >= "072" Then
                                M0203_braneTec.Danga = Replace(Format(Val(sanrow("gn_danga")), "0000000000.00"), ".", "")
                                sWork &= HLeft(M0203_braneTec.Danga, 12)

                                M0203_braneTec.Ilto = Replace(Format(Val(sanrow("gn_ilto")), "00000.0000"), ".", "")
                                sWork &= HLeft(M0203_braneTec.Ilto, 9)
                            Else

                                M0203_braneTec.Danga = Replace(Format(Val(sanrow("gn_danga")), "00000000.00"), ".", "")
                                sWork &= HLeft(M0203_braneTec.Danga, 10)

                                M0203_braneTec.Ilto = Replace(Format(Val(sanrow("gn_ilto")), "00000.00"), ".", "")
                                sWork &= HLeft(M0203_braneTec.Ilto, 7)
                            End If

                            M0203_braneTec.Chongto = Replace(Format(Val(sanrow("gn_chongto")), "000"), ".", "")
                            sWork &= HLeft(M0203_braneTec.Chongto, 3)

                            M0203_braneTec.Kumak = Replace(Format(sanrow("gn_kumak"), "0000000000"), ".", "")
                            sWork &= HLeft(M0203_braneTec.Kumak, 10)

                            ' The four D fields are always sent blank with a count of 8 each.
                            M0203_braneTec.DRT = ""
                            sWork &= HLeft(M0203_braneTec.DRT, 8)

                            M0203_braneTec.DLT = ""
                            sWork &= HLeft(M0203_braneTec.DLT, 8)

                            M0203_braneTec.DRB = ""
                            sWork &= HLeft(M0203_braneTec.DRB, 8)

                            M0203_braneTec.DLB = ""
                            sWork &= HLeft(M0203_braneTec.DLB, 8)

                            stwM0203.WriteLine(sWork)
                        Next sanrow
                    End If

                    SanR = Nothing
                    'm0204(조제료)...
                    sSql = " SELECT * FROM ge" & .dbGFile & " "
                    sSql &= vbCrLf & " WHERE ge_saup = '" & EscapeSqlText(dRow("gi_saup")) & "' "
                    sSql &= vbCrLf & " AND ge_weibgu = '" & EscapeSqlText(dRow("gi_weibgu")) & "' "
                    sSql &= vbCrLf & " AND ge_chart = '" & EscapeSqlText(dRow("gi_chart")) & "' "
                    sSql &= vbCrLf & " AND ge_yuhyung = '" & EscapeSqlText(dRow("gi_yuhyung")) & "' "
                    sSql &= vbCrLf & " AND ge_ackgubun = '" & EscapeSqlText(dRow("gi_ackgubun")) & "' "
                    ' Same gi key as the gs and gn queries, so only this gi row's ge rows are
                    ' listed.
                    sSql &= vbCrLf & " AND ge_gidup = " & dRow("gi_dup") & " "

                    sSql &= vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "
                    SanR = My_SELECT(myCon, sSql, .dbGDbName)

                    If SanR.Rows.Count > 0 Then
                        For Each sanrow As DataRow In SanR.Rows
                            Application.DoEvents()
                            If _frmChungGu.subFormEnd = True Then CloseWriters(stwM0201, stwM0202, stwM0203, stwM0204, stwM0205) : Exit Sub

                            sWork = ""
                            M0204_braneTec.ChungguNO = Trim(sChungNo)
                            sWork &= HLeft(M0204_braneTec.ChungguNO, 10)

                            M0204_braneTec.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                            sWork &= HLeft(M0204_braneTec.Ilyun, 5)

                            ' Gyobu joins ge_ymd with ge_gyobu as five digits, so ge_gyobu 7 gives
                            ' ge_ymd & "00007", sent with a count of 13.
                            M0204_braneTec.Gyobu = Trim(sanrow("ge_ymd") & "") & Format(Val(sanrow("ge_gyobu") & ""), "00000")
                            sWork &= HLeft(M0204_braneTec.Gyobu, 13)


                            M0204_braneTec.Ilsu = Format(Val(sanrow("ge_ilsu")), "000")
                            sWork &= HLeft(M0204_braneTec.Ilsu, 3)

                            M0204_braneTec.LineNO = Format(Val(sanrow("ge_dup")), "0000")
                            sWork &= HLeft(M0204_braneTec.LineNO, 4)

                            M0204_braneTec.Yakgu = Trim(sanrow("ge_yakgu") & "")
                            sWork &= HLeft(M0204_braneTec.Yakgu, 1)

                            M0204_braneTec.yCode = Trim(sanrow("ge_ycode") & "")
                            sWork &= HLeft(M0204_braneTec.yCode, 9)

                            M0204_braneTec.Myung = GetStr(HLeft(Trim(sanrow("ge_ysmyung") & ""), 70), 0)
                            sWork &= HLeft(M0204_braneTec.Myung, 70)

                            ' Same version rule as M0203: ge_ilto 1.5 becomes "000015000" for
                            ' "072" and above, and "0000150" otherwise.
                            If Trim(s_Version) >= "072" Then
                                M0204_braneTec.hToyak = Replace(Format(Val(sanrow("ge_ilto")), "00000.0000"), ".", "")
                                sWork &= HLeft(M0204_braneTec.hToyak, 9)
                            Else
                                M0204_braneTec.hToyak = Replace(Format(Val(sanrow("ge_ilto")), "00000.00"), ".", "")
                                sWork &= HLeft(M0204_braneTec.hToyak, 7)
                            End If

                            ' Haesu is two digits and Chongto three, so 5 becomes "05" and "005".
                            M0204_braneTec.Haesu = Format(Val(sanrow("ge_haesu")), "00")
                            sWork &= HLeft(M0204_braneTec.Haesu, 2)

                            M0204_braneTec.Chongto = Format(Val(sanrow("ge_chongto")), "000")
                            sWork &= HLeft(M0204_braneTec.Chongto, 3)

                            stwM0204.WriteLine(sWork)
                        Next sanrow
                    End If

                    SanR = Nothing
                    'm0205(투약행위)...
                    sSql = " SELECT * FROM gc" & .dbGFile & " "
                    sSql &= vbCrLf & " WHERE gc_saup = '" & EscapeSqlText(dRow("gi_saup")) & "' "
                    sSql &= vbCrLf & " AND gc_weibgu = '" & EscapeSqlText(dRow("gi_weibgu")) & "' "
                    sSql &= vbCrLf & " AND gc_chart = '" & EscapeSqlText(dRow("gi_chart")) & "' "
                    sSql &= vbCrLf & " AND gc_yuhyung = '" & EscapeSqlText(dRow("gi_yuhyung")) & "' "
                    sSql &= vbCrLf & " AND gc_ackgubun = '" & EscapeSqlText(dRow("gi_ackgubun")) & "' "
                    sSql &= vbCrLf & " AND gc_gidup = " & dRow("gi_dup") & " "

                    ' This sort order fixes the line order within M020.5 for each gi row.
                    sSql &= vbCrLf & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "
                    SanR = My_SELECT(myCon, sSql, .dbGDbName)

                    If SanR.Rows.Count > 0 Then
                        For Each sanrow As DataRow In SanR.Rows
                            Application.DoEvents()
                            If _frmChungGu.subFormEnd = True Then CloseWriters(stwM0201, stwM0202, stwM0203, stwM0204, stwM0205) : Exit Sub

                            sWork = ""
                            M0205_braneTec.ChungguNO = Trim(sChungNo)
                            sWork &= HLeft(M0205_braneTec.ChungguNO, 10)

                            M0205_braneTec.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                            sWork &= HLeft(M0205_braneTec.Ilyun, 5)

                            M0205_braneTec.spGubun = Trim(sanrow("gc_spgubun") & "")
                            sWork &= HLeft(M0205_braneTec.spGubun, 1)

                            ' Gyobu comes from gc_etc1 only when spGubun is "3" or "4"; otherwise
                            ' it is blank.
                            M0205_braneTec.Gyobu = ""
                            If Trim(M0205_braneTec.spGubun) = "3" Or Trim(M0205_braneTec.spGubun) = "4" Then
                                M0205_braneTec.Gyobu = Trim(sanrow("gc_etc1") & "")
                            End If
                            sWork &= HLeft(M0205_braneTec.Gyobu, 13)

                            ' LineNO uses gc_gndup only for spGubun "2" or "3", and every other
                            ' kind sends "0000", so "3" is the one kind that carries both Gyobu
                            ' and LineNO.
                            M0205_braneTec.LineNO = "0000"
                            If Trim(M0205_braneTec.spGubun) = "2" Or Trim(M0205_braneTec.spGubun) = "3" Then
                                M0205_braneTec.LineNO = Format(Val(sanrow("gc_gndup")), "0000")
                            End If
                            sWork &= HLeft(M0205_braneTec.LineNO, 4)

                            M0205_braneTec.spCode = Trim(sanrow("gc_spcode") & "")
                            sWork &= HLeft(M0205_braneTec.spCode, 5)

                            ' Line breaks in gc_chamgo become spaces so the note cannot split the
                            ' record across lines. The text is then cut by HLeft with 700 and
                            ' passed through GetStr.
                            M0205_braneTec.Chamgo = GetStr(HLeft(Replace(Trim(sanrow("gc_chamgo") & ""), vbCrLf, " "), 700), 0)
                            sWork &= HLeft(M0205_braneTec.Chamgo, 700)

                            stwM0205.WriteLine(sWork)
                        Next sanrow
                    End If

                    SanR = Nothing

                    ' CLng rounds the percentage: 1 of 3 rows gives 33.33 and shows "33%", and 2
                    ' of 3 shows "67%".
                    cBar.ProgressText = CLng(gi_cnt / giCount * 100) & "%"

                Next dRow
                gs_rs = Nothing

                ' The progress bar is hidden only on this completed path.
                cBar.Visible = False

                ' The writers are closed here, before the files are read back below, so all
                ' buffered text is on disk.
                stwM0201.Close()
                stwM0202.Close()
                stwM0203.Close()
                stwM0204.Close()
                stwM0205.Close()

                If BaseListData.산재API연동.사용 = True Then
                    '산재API 파일 내용으로 반영
                    chasuR.samR(1).Content = clsCalcModule.samfileToString(M0101TempFile)
                    chasuR.samR(2).Content = clsCalcModule.samfileToString(M0102TempFile)
                    chasuR.samR(3).Content = clsCalcModule.samfileToString(M0201TempFile)
                    chasuR.samR(4).Content = clsCalcModule.samfileToString(M0202TempFile)
                    chasuR.samR(5).Content = clsCalcModule.samfileToString(M0203TempFile)
                    chasuR.samR(6).Content = clsCalcModule.samfileToString(M0204TempFile)
                    chasuR.samR(7).Content = clsCalcModule.samfileToString(M0205TempFile)
                End If
            End With

            ' Reached only after all seven files are written.
            ediEnding = True
            Msg("EDI 준비작업이 완료되었습니다.!!!")
        End If

' Target of the cancel jump during M010.2, where ediEnding is still False.
Push_EDIEnd:
        Exit Sub

    End Sub

    ''' <summary>
    ''' Convert.ToString turns DBNull and Nothing into an empty string, so callers can pass row
    ''' values directly. MySqlHelper.EscapeString then escapes characters such as quotes for use
    ''' inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(value))
    End Function
End Class
