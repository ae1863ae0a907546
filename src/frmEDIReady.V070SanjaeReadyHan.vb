' Builds the fixed-width text files of one EDI claim batch from the gi, gs, gn, gc and gt tables
' named by the current deR settings. The single method numbers the batch and writes one header
' record to M010.1 from summed totals. It then walks every claim row and, for each claim, writes
' one record to M021.1, one per diagnosis to M021.2, one per drug line to M021.3 and one per
' special-note line to M021.4. All five files live under EDISendDir and share the claim number
' built from the year-month and the sequence returned by ChungNoSave. Form-level state (cBar,
' lblinfo, _frmChungGu.subFormEnd) drives the progress display and cancellation.
Option Strict Off
Option Explicit On

Imports cspModCommon

Partial Public Class frmEDIReady
    Inherits Form

#Region "한방산재 V070 EDI 준비작업"
    ''' <summary>
    ''' Yoyangkiho is copied into the header and into every M021.1 record, both times cut to 7
    ''' characters. Nothing is written unless IlyunAdd_Han("08", "") returns True; otherwise the
    ''' method simply falls through.
    ''' </summary>
    Private Sub V070SanjaeReady_Han(ByVal Yoyangkiho As String)
        Dim WF As String
        Dim WS As String
        Dim Ri As DataTable
        Dim Dt As DataTable

        Dim strM1 As String, strM2 As String, strM3 As String, strM31 As String, strM4 As String

        Dim M0101 As M0101V070 = Nothing
        Dim M0211 As M0211V070 = Nothing
        Dim M0212 As M0212V070 = Nothing
        Dim M0213 As M0213V070 = Nothing
        Dim M0214 As M0214V070 = Nothing

        ' The progress bar is switched on before any query so that the long per-claim loop below
        ' can report its percentage.
        cBar.IsRunning = True : cBar.Visible = True

        If IlyunAdd_Han("08", "") Then
            ErrLog2("ChungNoSave", False)
            ' The return value of ChungNoSave is the batch sequence that goes into the claim
            ' number. It is logged before and after the call so the value shows up in the error
            ' log.
            Dim S As String = ChungNoSave("08", "", Nothing)
            ErrLog2("ChungNoSave==" & S, False)
            lblinfo.Text = "한방산재 EDI 준비작업(" & WSREC.Setup77 & ")"
            Dim Fname As String
            ' With S = "7", gubun "S" gives the trimmed year-month followed by "0007", and "F"
            ' gives the year-month followed by "A007"; for a six-character year-month both forms
            ' are 10 characters. Any other gubun leaves here, before any data file is opened.
            Select Case UCase(deR.dbGubun)
                Case "S" : Fname = Trim(deR.dbYm) & Format(Val(S), "0000")
                Case "F" : Fname = Trim(deR.dbYm) & "A" & Format(Val(S), "000")
                Case Else : Exit Sub
            End Select

            ' medlog.enc is written from the site, department and title settings before the data
            ' files are created.
            ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

            strM1 = EDISendDir & "M010.1"
            strM2 = EDISendDir & "M021.1"
            strM3 = EDISendDir & "M021.2"
            strM31 = EDISendDir & "M021.3"
            strM4 = EDISendDir & "M021.4"

            ' Each writer overwrites its file (append is False) and encodes text in the Korean
            ' ks_c_5601-1987 code page, so names and notes are stored in that encoding.
            Dim M010F As New IO.StreamWriter(strM1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            Dim M021F As New IO.StreamWriter(strM2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            Dim M021F1 As New IO.StreamWriter(strM3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            Dim M021F2 As New IO.StreamWriter(strM31, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            Dim M021F3 As New IO.StreamWriter(strM4, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

            ' Produces one aggregate row over the gt table. Each total adds the four per-category
            ' columns, and only rows with the selected gt_saup and gt_weibgu count.
            WF = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak) AS gttoyak, "
            WF = WF & vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu) AS gtilsu, "
            WF = WF & vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt) AS gtcnt, "
            WF = WF & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong) AS gtchong, "
            WF = WF & vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon) AS gtbon, "
            WF = WF & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung) AS gtchung, "
            WF = WF & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum) AS gtkikum, "
            WF = WF & vbCrLf & " SUM(gt_sang) AS gtsang, "
            WF = WF & vbCrLf & " SUM(gt_chachung) AS gtchachung "
            WF = WF & vbCrLf & " FROM gt" & deR.dbGFile & "  "
            WF = WF & vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
            WF = WF & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
            Ri = My_SELECT(myCon, WF, deR.dbGDbName)
            ' An aggregate query without GROUP BY returns one row even when nothing matches, with
            ' NULL sums, so the NULL gtcnt test is what detects an empty selection. All five
            ' writers are closed before leaving.
            If Ri.Rows.Count = 0 OrElse IsDBNull(Ri.Rows(0)("gtcnt")) Then
                M010F.Close() : M021F.Close() : M021F1.Close() : M021F2.Close() : M021F3.Close()
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "") : Ri = Nothing : Exit Sub
            End If
            ' Rtong(0) is that single total row; it supplies the header's count and claim amount.
            Dim Rtong() As DataRow = Ri.Select

            '-----M010 시작------------------------------------------------------------
            S = "" : ReDim Preserve M0101.M0101SF(6)
            ' Slots 1 to 6 of M0101SF are used and index 0 is left alone. Every slot starts blank
            ' with a zero count and amount, so unused slots still write their full width. RSet
            ' right-aligns within the length, e.g. RSet("0", 6) gives five spaces followed by "0".
            For I As Long = 1 To 6
                M0101.M0101SF(I).HyungTae = ""
                M0101.M0101SF(I).Gensu = RSet("0", 6)
                M0101.M0101SF(I).Chung = RSet("0", 12)
            Next I
            ' The header is built field by field in a fixed order, each field passed to HLeft with
            ' its width. The order of these lines is the record layout, so reordering them changes
            ' the file format.
            M0101.Version = "070" : S = HLeft(M0101.Version, 3, False)                                ' 버전
            M0101.MVersion = "070" : S = S & HLeft(M0101.MVersion, 3, False)                    ' 버전
            M0101.ChungguNO = Trim(Fname) : S = S & HLeft(M0101.ChungguNO, 10, False)    '청구번호
            ' The form number here and the sjGubun flag below both follow dbGubun: "S" gives M110
            ' and "1", "F" gives M120 and "2". No other value reaches this point.
            Select Case UCase(deR.dbGubun)
                Case "S" : M0101.Seosikno = "M110"
                Case "F" : M0101.Seosikno = "M120"
            End Select : S = S & HLeft(M0101.Seosikno, 4, False)                ' 서식번호
            M0101.Yoyangkiho = Yoyangkiho : S = S & HLeft(M0101.Yoyangkiho, 7, False)  '요양기호
            M0101.SusinSite = "2" : S = S & HLeft(M0101.SusinSite, 1, False)                    '수진사이트
            Select Case UCase(deR.dbGubun)
                Case "S" : M0101.sjGubun = "1"
                Case "F" : M0101.sjGubun = "2"
            End Select : S = S & HLeft(M0101.sjGubun, 1, False)                               ' 수진건강보험
            M0101.Chunggu = deR.dbChunggu : S = S & HLeft(M0101.Chunggu, 1, False)             '청구구분
            M0101.Jinym = Trim(deR.dbYm) : S = S & HLeft(M0101.Jinym, 6, False)            '진료년월
            M0101.Chungymd = Trim(deR.dbCymd) : S = S & HLeft(M0101.Chungymd, 8, False)           '청구일자

            ' Only slot 1 is filled, with the whole batch's count and claim amount. The two
            ' branches differ only in the form code: "5" when dbWeibgu is "1", "6" otherwise.
            If Trim(deR.dbWeibgu) = "1" Then
                M0101.M0101SF(1).HyungTae = "5" '청구형태
                M0101.M0101SF(1).Gensu = RSet(Rtong(0).Item("gtcnt"), 6)
                M0101.M0101SF(1).Chung = RSet(Rtong(0).Item("gtChung"), 12)
            Else
                M0101.M0101SF(1).HyungTae = "6" '청구형태
                M0101.M0101SF(1).Gensu = RSet(Rtong(0).Item("gtcnt"), 6)
                M0101.M0101SF(1).Chung = RSet(Rtong(0).Item("gtChung"), 12)
            End If

            ' Six slots of 1 + 6 + 12 characters add 114. With the 44 characters before them and
            ' the 6 + 12 + 20 + 20 + 1750 after, the header's width arguments sum to 1966.
            For I As Long = 1 To 6
                S = S & HLeft(M0101.M0101SF(I).HyungTae, 1, False)                  ' 청구형태
                S = S & HLeft(M0101.M0101SF(I).Gensu, 6, False)                     ' 건수
                S = S & HLeft(M0101.M0101SF(I).Chung, 12, False)                    ' 청구액
            Next
            M0101.Gensu = Rtong(0).Item("gtcnt") : S = S & HLeft(M0101.Gensu, 6, False)            '건수
            M0101.Chung = Rtong(0).Item("gtChung") : S = S & HLeft(M0101.Chung, 12, False)         '청구액
            ' CInt(deR.dbSaup) indexes WKSREC, so dbSaup must be numeric and within that array's
            ' bounds. The name field takes Daepyo and the contact field takes ChungName.
            M0101.Chungname = WKSREC(CInt(deR.dbSaup)).Daepyo : S = S & HLeft(M0101.Chungname, 20, False)   '기관명
            M0101.Damdang = WKSREC(CInt(deR.dbSaup)).ChungName : S = S & HLeft(M0101.Damdang, 20, False)    '담당자
            ' When dbChamgo is Nothing, Chr(0) is passed with the 1750 width instead of the empty
            ' string.
            If deR.dbChamgo Is Nothing Then
                M0101.Chamgo = "" : S = S & HLeft(Chr(0), 1750, False)
            Else
                M0101.Chamgo = deR.dbChamgo : S = S & HLeft(M0101.Chamgo, 1750, False)            '참고사항
            End If : Ri = Nothing
            ' The header file is closed right after its single line, so the later early exits only
            ' need to close the four M021 writers.
            M010F.WriteLine(S) : M010F.Close()
            '-----M010 완료------------------------------------------------------------

            '-----M020 시작------------------------------------------------------------
            S = ""
            ' Decryptsql adds a column that the claim loop reads back as gijumin for the resident
            ' number.
            WF = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
            WF = WF & vbCrLf & " WHERE gi_saup = '" & deR.dbSaup & "' "
            WF = WF & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
            ' This is a plain string comparison on the six-digit year-month. From the cutoff
            ' onward, rows are ordered by gi_jy and chart; earlier months lead with gi_sutak and
            ' gi_saupkiho. This order fixes the order of claims across all four M021 files.
            If Trim(deR.dbYm) >= "200505" Then
                WF = WF & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
            Else
                WF = WF & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
            End If
            Dt = My_SELECT(myCon, WF, deR.dbGDbName)
            If Dt.Rows.Count = 0 Then
                M021F.Close() : M021F1.Close() : M021F2.Close() : M021F3.Close()
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "") : Dt = Nothing : Exit Sub
            End If

            ' RowTong and RowCnt feed only the percentage shown on the progress bar.
            Dim RowTong As Long = Dt.Rows.Count
            Dim RowCnt As Long = 0

            '청구서 차수별로 보낸다
            For Each W0 As DataRow In Dt.Rows
                ' Dt.Rows was fixed when the loop started, so reassigning Dt to the per-claim
                ' queries below does not disturb this outer iteration. DoEvents keeps the form
                ' responsive and lets subFormEnd change; when it is set, the writers are closed
                ' and the method leaves with partly written files.
                Application.DoEvents() : If _frmChungGu.subFormEnd Then M021F.Close() : M021F1.Close() : M021F2.Close() : M021F3.Close() : Exit Sub
                RowCnt += 1

                '2021.06.18 
                WS = " SELECT * FROM gs" & deR.dbGFile & " "
                ' A claim's diagnosis rows are matched on saup, weibgu, chart, yuhyung, ackgubun
                ' and the claim's gi_dup. They are sorted so that gs_skgubun decides which row
                ' comes first and becomes the main diagnosis.
                WS = WS & " WHERE gs_saup = '" & Trim(W0.Item("gi_saup") & "") & "' "
                WS = WS & " AND gs_weibgu = '" & Trim(W0.Item("gi_weibgu") & "") & "' "
                WS = WS & " AND gs_chart = '" & Trim(W0.Item("gi_chart") & "") & "' "
                WS = WS & " AND gs_yuhyung = '" & Trim(W0.Item("gi_yuhyung") & "") & "' "
                WS = WS & " AND gs_ackgubun = '" & Trim(W0.Item("gi_ackgubun") & "") & "' "
                WS = WS & " AND gs_gidup = " & W0.Item("gi_dup") & " "
                WS = WS & " ORDER BY gs_skgubun ASC, gs_dup ASC "
                Dt = My_SELECT(myCon, WS, deR.dbGDbName)
                ' Every claim must have at least one diagnosis. A claim without any stops the
                ' whole batch, and the files already written stay as they are.
                If Dt.Rows.Count = 0 Then
                    M021F.Close() : M021F1.Close() : M021F2.Close() : M021F3.Close()
                    Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "") : Dt = Nothing : Ri = Nothing : Exit Sub
                End If

                Dim Gwamok() As String = Nothing : ReDim Preserve Gwamok(0)
                ' Mo is used from index 1, so JukCount equals the position of the diagnosis.
                Dim Mo() As Sangbyung = Nothing : ReDim Preserve Mo(0)

                Dim JukCount As Integer = 0
                For Each dr1 As DataRow In Dt.Rows
                    Application.DoEvents() : If _frmChungGu.subFormEnd Then M021F.Close() : M021F1.Close() : M021F2.Close() : M021F3.Close() : Exit Sub
                    ' At most 30 diagnoses are kept per claim; further rows are dropped without
                    ' notice.
                    JukCount += 1 : If JukCount > 30 Then Exit For
                    ReDim Preserve Mo(JukCount)
                    With Mo(JukCount)
                        ' Dots are removed before the code is cut to 6 characters, e.g. "AB1.23"
                        ' becomes "AB123".
                        .skCode = HLeft(Replace(Trim(dr1.Item("gs_skcode") & ""), ".", ""), 6, False)
                        .Specialcode = Trim(dr1.Item("gs_specialcode") & "")
                        .Sanghae = Trim(dr1.Item("gs_sanghae") & "")

                        ' Position, not the stored gs_skgubun, sets the flag: the first row after
                        ' sorting gets "1" and every later row gets "2".
                        If JukCount = 1 Then
                            .skGubun = "1"
                        Else
                            .skGubun = "2"
                        End If : .Susul = Trim(dr1.Item("gs_susul") & "")
                        .Kwamok = Trim(dr1.Item("gs_kwamok") & "")
                        .Skymd = Trim(dr1.Item("gs_ymd") & "") : .Gyungro = Trim(dr1.Item("gs_chakgyungro") & "") + Trim(dr1.Item("gs_ibgyungro") & "")
                        ' The result code comes from sanjaeResultSeek applied to gs_result. The
                        ' name comes from gs_etc3, and only when that is blank from the skmyung
                        ' column cut to 70 characters.
                        .Result = sanjaeResultSeek(Trim(dr1.Item("gs_result") & "")) : .skMyung = Trim(dr1.Item("gs_etc3") & "")

                        If Trim(.skMyung) = "" Then
                            .skMyung = GetStr(HLeft(Trim(dr1.Item("skmyung") & ""), 70, False), 0)
                        End If

                        Dim Gbool As Boolean = False
                        Dim D3 As Long
                        For D3 = 1 To UBound(Gwamok)
                            If Trim(Gwamok(D3)) = Trim(.Kwamok) Then Gbool = True : Exit For
                        Next D3

                        If Not Gbool Then
                            D3 = UBound(Gwamok) + 1 : ReDim Preserve Gwamok(D3)
                            Gwamok(D3) = .Kwamok
                        End If
                    End With
                Next dr1 : Dt = Nothing

                S = ""
                ' Writes one M021.1 record per claim, keyed by the shared claim number and the
                ' claim's gi_ilyun padded to five digits (12 becomes "00012"). The same key starts
                ' every M021.2 to M021.4 line for this claim.
                M0211.ChungguNO = Trim(Fname)
                S = HLeft(M0211.ChungguNO, 10, False)                    '청구번호
                M0211.Ilyun = Format(Val(W0.Item("gi_ilyun")), "00000")                 '일련번호
                S = S & HLeft(M0211.Ilyun, 5, False)
                Select Case UCase(deR.dbGubun)
                    Case "S" : M0211.Seosikno = "M312"
                    Case "F" : M0211.Seosikno = "M322"
                End Select : S = S & HLeft(M0211.Seosikno, 4, False)      '서식번호
                M0211.Yoyangkiho = Yoyangkiho : S = S & HLeft(M0211.Yoyangkiho, 7, False) '요양기관기호
                Select Case UCase(deR.dbGubun)
                    Case "S" : M0211.sjGubun = "1"
                    Case "F" : M0211.sjGubun = "2"
                End Select : S = S & HLeft(M0211.sjGubun, 1, False)      '수진건강보험
                M0211.Chunggu = deR.dbChunggu        '청구구분
                ' For claim types "1" and "2", the receipt number prefers gi_etc3 when it is
                ' non-blank, else gi_jupsuno, and the earlier statement sequence comes from
                ' gi_beforeilyun. The reason is kept only for "1". Any other type blanks all four
                ' fields, including the claim type itself.
                Select Case Trim(deR.dbChunggu)
                    Case "1", "2"
                        M0211.Jupsuno = If(Trim(W0.Item("gi_etc3") & "") <> "", Trim(W0.Item("gi_etc3") & ""), Trim(W0.Item("gi_jupsuno") & ""))
                        M0211.Myungilyun = Format(Val(W0.Item("gi_beforeilyun")), "00000") : M0211.Sayu = ""
                        M0211.Sayu = If(Trim(deR.dbChunggu) = "1", Trim(W0.Item("gi_sayu") & ""), "")
                    Case Else : M0211.Chunggu = "" : M0211.Jupsuno = "" : M0211.Myungilyun = "" : M0211.Sayu = ""
                End Select : S = S & HLeft(M0211.Chunggu, 1, False)                   '청구구분
                S = S & HLeft(M0211.Jupsuno, 15, False)                  '접수번호
                S = S & HLeft(M0211.Myungilyun, 5, False)                '명세일련번호
                S = S & HLeft(M0211.Sayu, 4, False)                      '사유
                M0211.Suname = Trim(W0.Item("gi_suname") & "") : S = S & HLeft(M0211.Suname, 20, False)  '수진자성명
                ' The decrypted resident number loses its dashes so that it fits the 13-character
                ' field.
                M0211.Jumin = Replace(DecryptValue(Trim(W0.Item("gijumin") & ""), Trim(W0.Item("gi_enctype") & "")), "-", "")
                S = S & HLeft(M0211.Jumin, 13, False)                  '수진자주민번호
                ' The accident date and company name are taken from gi_gongjeno and gi_simsachasu,
                ' and the subject is fixed at "80" for every claim.
                M0211.Sagoymd = Trim(W0.Item("gi_gongjeno") & "") : S = S & HLeft(M0211.Sagoymd, 8, False)     '사고일자
                M0211.Upchemyung = Trim(W0.Item("gi_simsachasu") & "") : S = S & HLeft(M0211.Upchemyung, 35, False) '업체명
                M0211.Kwamok = "80" : S = S & HLeft(M0211.Kwamok, 2, False)       '과목
                M0211.Gaesiil = Trim(W0.Item("gi_Ibymd") & "") : S = S & HLeft(M0211.Gaesiil, 8, False) '개시일
                ' The period is the start and end dates joined without a separator into 16
                ' characters.
                M0211.JinryoGigan = Trim(W0.Item("gi_chymd") & "") + Trim(W0.Item("gi_teymd") & "")
                S = S & HLeft(M0211.JinryoGigan, 16, False)    '진료기간
                M0211.Ilsu = Format(Val(W0.Item("gi_ilsu")), "000") : S = S & HLeft(M0211.Ilsu, 3, False)       '입내원일수
                M0211.ToyakIlsu = Format(Val(W0.Item("gi_kigan")), "000") : S = S & HLeft(M0211.ToyakIlsu, 3, False)  '투약일수
                ' Every '9' in the visit-day string becomes '1' before the 31-character field is
                ' written.
                M0211.Naewonil = Trim(W0.Item("gi_naewonil") & "") : M0211.Naewonil = Replace(M0211.Naewonil, "9", "1")
                S = S & HLeft(M0211.Naewonil, 31, False)  '내원일자
                M0211.ICUGigan = "" : S = S & HLeft(M0211.ICUGigan, 16, False)    ' 중환자실기간
                M0211.ICUIlsu = "0" : S = S & HLeft(M0211.ICUIlsu, 3, False)      'ICU IL-SU
                ' gi_etc2 values "1" to "7" map to fixed two-digit codes: even-numbered when
                ' dbWeibgu is "1", odd-numbered otherwise. Without a match, the "1" side gives
                ' "03" only when kSetup10 is "M", kSetup4 is set to "Y" and gi_ackgubun is "3",
                ' else "01"; the other side gives "02".
                If Trim(deR.dbWeibgu) = "1" Then
                    Select Case Trim(W0.Item("gi_etc2") & "")
                        Case "1" : M0211.JinryoGu = "06" : Case "2" : M0211.JinryoGu = "12"
                        Case "3" : M0211.JinryoGu = "10" : Case "4" : M0211.JinryoGu = "08"
                        Case "5" : M0211.JinryoGu = "14" : Case "6" : M0211.JinryoGu = "16"
                        Case "7" : M0211.JinryoGu = "18"
                        Case Else
                            M0211.JinryoGu = If(UCase(WKSREC(CInt(deR.dbSaup)).kSetup10) = "M" And (WKSREC(CInt(deR.dbSaup)).kSetup4 IsNot Nothing AndAlso _
                                                UCase(WKSREC(CInt(deR.dbSaup)).kSetup4) = "Y") And Trim(W0.Item("gi_ackgubun") & "") = "3", "03", "01")
                    End Select
                Else
                    Select Case Trim(W0.Item("gi_etc2") & "")
                        Case "1" : M0211.JinryoGu = "07" : Case "2" : M0211.JinryoGu = "13"
                        Case "3" : M0211.JinryoGu = "11" : Case "4" : M0211.JinryoGu = "09"
                        Case "5" : M0211.JinryoGu = "15" : Case "6" : M0211.JinryoGu = "17"
                        Case "7" : M0211.JinryoGu = "19"
                        Case Else : M0211.JinryoGu = "02"
                    End Select
                End If : S = S & HLeft(M0211.JinryoGu, 2, False)   '진료구분
                ' Mo(1) always exists here, because a claim with no diagnosis has already ended
                ' the method. The first diagnosis's result stands for the whole claim.
                M0211.Kyulkwa = Mo(1).Result : S = S & HLeft(M0211.Kyulkwa, 1, False)                '결과
                M0211.gRange = "" : S = S & HLeft(M0211.gRange, 2, False)          '산재관리번호
                ' With Option Strict Off, these column values are converted implicitly when
                ' assigned and passed to HLeft.
                M0211.Hap1 = W0.Item("gi_1hap") : S = S & HLeft(M0211.Hap1, 10, False)                '1 합
                M0211.Hap2 = W0.Item("gi_2hap") : S = S & HLeft(M0211.Hap2, 10, False)                '2 합
                M0211.Chung = W0.Item("gi_chung") : S = S & HLeft(M0211.Chung, 10, False)               '총진료비
                M0211.gasanYul = W0.Item("gi_gasanyul") : S = S & HLeft(M0211.gasanYul, 3, False)           '가산율
                M021F.WriteLine(S)

                ' Writes one M021.2 line per kept diagnosis, in sorted order, so the main
                ' diagnosis comes first.
                For D1 As Integer = 1 To UBound(Mo)
                    S = ""
                    M0212.ChungguNO = Trim(Fname) : S = HLeft(M0212.ChungguNO, 10, False)   '청구번호
                    M0212.Ilyun = Format(Val(W0.Item("gi_ilyun")), "00000") : S = S & HLeft(M0212.Ilyun, 5, False)     '일련번호
                    M0212.skGubun = Mo(D1).skGubun : S = S & HLeft(M0212.skGubun, 1, False)     '상병구분
                    M0212.skCode = Trim(Mo(D1).skCode) : S = S & HLeft(M0212.skCode, 6, False)  '상병기호
                    M021F1.WriteLine(S)
                Next D1

                WS = " SELECT * FROM gn" & deR.dbGFile & " "
                WS = WS & " WHERE gn_saup = '" & W0.Item("gi_saup") & "" & "' "
                WS = WS & " AND gn_weibgu = '" & W0.Item("gi_weibgu") & "" & "'  "
                WS = WS & " AND gn_chart = '" & W0.Item("gi_chart") & "" & "' "
                WS = WS & " AND gn_yuhyung = '" & W0.Item("gi_yuhyung") & "" & "' "
                WS = WS & " AND gn_ackgubun = '" & W0.Item("gi_ackgubun") & "" & "' "
                WS = WS & " AND gn_gidup = " & W0.Item("gi_dup") & " "
                ' Drug lines whose gn_yakgu is '0' are excluded; a claim with no remaining lines
                ' writes nothing to M021.3.
                WS = WS & " AND gn_yakgu <> '0' "
                WS = WS & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "
                Dt = My_SELECT(myCon, WS, deR.dbGDbName)
                If Dt.Rows.Count > 0 Then
                    For Each dr2 As DataRow In Dt.Rows
                        Application.DoEvents() : If _frmChungGu.subFormEnd Then M021F.Close() : M021F1.Close() : M021F2.Close() : M021F3.Close() : Exit Sub
                        S = ""
                        M0213.ChungguNO = Trim(Fname) : S = HLeft(M0213.ChungguNO, 10, False)      '청구번호
                        M0213.Ilyun = Format(Val(W0.Item("gi_ilyun")), "00000") : S = S & HLeft(M0213.Ilyun, 5, False)        '일련번호
                        M0213.hCode = Trim(dr2.Item("gn_ehcode") & "") : S = S & HLeft(M0213.hCode, 2, False)     '분류기호
                        M0213.mCode = Trim(dr2.Item("gn_emcode") & "") : S = S & HLeft(M0213.mCode, 2, False)     '분류기호
                        M0213.LineNO = Format(Val(dr2.Item("gn_dup")), "0000") : S = S & HLeft(M0213.LineNO, 4, False)       '순번
                        M0213.Yakgu = Trim(dr2.Item("gn_yakgu") & "") : S = S & HLeft(M0213.Yakgu, 1, False)        '약값구분
                        M0213.yCode = Trim(dr2.Item("gn_ycode") & "") : S = S & HLeft(M0213.yCode, 9, False)     '약가코드
                        M0213.Myung = GetStr(HLeft(Trim(dr2.Item("gn_myung") & ""), 70, False), 0) : S = S & HLeft(M0213.Myung, 70, False)    '의약품명
                        M0213.Gigan = Trim(dr2.Item("gn_symd") & "") + Trim(dr2.Item("gn_eymd") & "") : S = S & HLeft(M0213.Gigan, 16, False)      '기간
                        M0213.Gasan = Trim(dr2.Item("gn_gasangu") & "") : S = S & HLeft(M0213.Gasan, 1, False)      '산정구분
                        ' Amounts are written with implied decimals. A gn_danga of 1234.5 formats
                        ' to "00001234.50" and, without the point, becomes "0000123450" (10
                        ' digits); a gn_ilto of 2.5 becomes "0000250" (7 digits).
                        M0213.Danga = Replace(Format(Val(dr2.Item("gn_danga")), "00000000.00"), ".", "") : S = S & HLeft(M0213.Danga, 10, False)   '단가
                        M0213.Ilto = Replace(Format(Val(dr2.Item("gn_ilto")), "00000.00"), ".", "") : S = S & HLeft(M0213.Ilto, 7, False)    '일투약량
                        ' Total quantity and amount go to HLeft as the raw column values, without
                        ' the padding formats used above.
                        M0213.Chongto = dr2.Item("gn_chongto") : S = S & HLeft(M0213.Chongto, 3, False)              '총투약량
                        M0213.Kumak = dr2.Item("gn_kumak") : S = S & HLeft(M0213.Kumak, 10, False)              '금액
                        M021F2.WriteLine(S)
                    Next dr2
                End If : Dt = Nothing

                WS = " SELECT * FROM gc" & deR.dbGFile & " "
                WS = WS & " WHERE gc_saup = '" & W0.Item("gi_saup") & "' "
                WS = WS & " AND gc_weibgu = '" & W0.Item("gi_weibgu") & "' "
                WS = WS & " AND gc_chart = '" & W0.Item("gi_chart") & "' "
                WS = WS & " AND gc_yuhyung = '" & W0.Item("gi_yuhyung") & "' "
                WS = WS & " AND gc_ackgubun = '" & W0.Item("gi_ackgubun") & "' "
                WS = WS & " AND gc_gidup = " & W0.Item("gi_dup") & " "
                ' Special-note lines are sorted by gc_spgubun first, then gc_etc1, gc_gndup, code
                ' and gc_dup.
                WS = WS & " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "
                Dt = My_SELECT(myCon, WS, deR.dbGDbName)
                If Dt.Rows.Count > 0 Then
                    For Each dr3 As DataRow In Dt.Rows
                        Application.DoEvents() : If _frmChungGu.subFormEnd Then M021F.Close() : M021F1.Close() : M021F2.Close() : M021F3.Close() : Exit Sub
                        S = ""
                        M0214.ChungguNO = Trim(Fname) : S = HLeft(M0214.ChungguNO, 10, False)     '청구번호
                        M0214.Ilyun = Format(Val(W0.Item("gi_ilyun")), "00000") : S = S & HLeft(M0214.Ilyun, 5, False)       '일련번호
                        M0214.spGubun = Trim(dr3.Item("gc_spgubun") & "") : S = S & HLeft(M0214.spGubun, 1, False)   '특정내역구분
                        M0214.LineNO = "0000"
                        ' Only note types "2" and "3" carry a line number, taken from gc_gndup;
                        ' other types write "0000".
                        If Trim(M0214.spGubun) = "2" Or Trim(M0214.spGubun) = "3" Then
                            M0214.LineNO = Format(Val(dr3.Item("gc_gndup")), "0000")
                        End If
                        S = S & HLeft(M0214.LineNO, 4, False)      '순번
                        M0214.spCode = Trim(dr3.Item("gc_spcode") & "") : S = S & HLeft(M0214.spCode, 5, False)     '특정내역코드
                        ' Line breaks inside the note become spaces, because WriteLine ends each
                        ' record with a newline and an embedded one would split the record. The
                        ' text is then cut to 700 characters.
                        M0214.Chamgo = GetStr(HLeft(Replace(Trim(dr3.Item("gc_chamgo") & ""), vbCrLf, " "), 700, False), 0) : S = S & HLeft(M0214.Chamgo, 700, False)    '청구사항
                        M021F3.WriteLine(S)
                    Next dr3
                End If : Dt = Nothing
                ' CLng rounds halves to even, so claim 1 of 8 shows 12% and claim 3 of 8 shows
                ' 38%.
                cBar.ProgressText = CLng((RowCnt / RowTong) * 100) & "%"
            Next W0 : Ri = Nothing
            '-----M020 완료------------------------------------------------------------
            M021F.Close() : M021F1.Close() : M021F2.Close() : M021F3.Close()
            Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If
    End Sub
#End Region
End Class
