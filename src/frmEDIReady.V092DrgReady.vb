' Builds a DRG claim submission as seven fixed-layout text files in EDISendDir, all written with
' the ks_c_5601-1987 encoding. First comes one H010 header line built from amounts summed over the
' gt table. Then, for each claim row of the gi table, it writes one A line to D020.1 and detail
' lines B to F to D020.2 through D020.6, taken from the gs, gn, ge and gc tables. Every table name
' is a prefix followed by deR.dbGFile, and every query is bounded by deR.dbSaup and deR.dbWeibgu
' or by the keys of the current claim row. Each record is built by appending fields in a fixed
' order to Ram_String and writing the result as one line, so the order of the appends is the
' record layout. The loops yield to the UI with DoEvents, stop when _frmChungGu.subFormEnd is set,
' and update a percentage on cBar after each claim.
Option Strict Off
Option Explicit On
Imports cspModCommon
Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Files are written only when IlyunAdd("04", "") returns True; otherwise the method only
    ''' clears ediEnding. SAMVersion must equal gt_version of the summed row, and Yoyangkiho goes
    ''' unchanged into the header and every A record. ediEnding starts False and is set True after
    ''' each finished claim and again after the files are closed. So a stop after the first claim,
    ''' including a user cancel, still leaves it True.
    ''' </summary>
    Private Sub V092DrgReady(SAMVersion As String, Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)
        ' Holds the record being built. It is reset to an empty string before each record, grown
        ' with &= one field at a time and written with WriteLine, so one record is always one
        ' line.
        Dim Ram_String As Object
        ' The record structures are declared once and reused, so each claim and each detail row
        ' overwrites their fields before they are appended. D020_R1.hChong and D020_R1.Gongsang
        ' are read again later in the same claim, after the A line is written.
        Dim H010_R1 As modEDIStructure.H010V087 = Nothing  '// 전문 헤더                                                        
        Dim D020_R1 As modEDIStructure.D0201V092 = Nothing  '/*-기관 내역 명세                                        */
        Dim D020_R2 As modEDIStructure.D0202V092 = Nothing
        Dim D020_R3 As modEDIStructure.D0203V092 = Nothing
        Dim D020_R4 As modEDIStructure.D0204V092 = Nothing
        Dim D020_R5 As modEDIStructure.D0205V092 = Nothing
        Dim D020_R6 As modEDIStructure.D0206V092 = Nothing

        ' bTotal is the number of claim rows and bIrsuTotal the number started so far. Their ratio
        ' gives the percentage shown on cBar.
        Dim bTotal, bIrsuTotal As Long

        Dim SqlMql As String
        Dim Gi_Rs As DataTable
        Dim Gs_Rs As DataTable
        ' Row array of the summed header query. Only index 0 is read, because that query returns
        ' at most one row.
        Dim Gc_Rs() As DataRow
        Dim TFile As String
        Dim DFile1, DFile2, DFile3, DFile4, DFile5, DFile6 As String

        Dim j, k As Integer

        Dim IlyunAddYn As String

        ' First counts diagnosis rows as they are copied into TempSang. It is then reset to
        ' UBound(TempSang) as the bound of the B-record loop.
        Dim SangCnt As Integer                       '질병건수
        ' Used 1-based: ReDim TempSang(0) leaves slot 0 empty, and diagnoses fill slots 1 up to at
        ' most 99.
        Dim TempSang() As modEDIStructure.SangV086
        ' Scratch values for the dose comparison in the C and F records, reloaded from every gn
        ' row before the comparison.
        Dim Dbimdouble As Double, DbilsuInteger As Integer, DbtoyakDouble As Double

        Dim FLocal As System.IO.StreamWriter
        Dim FLocal200 As System.IO.StreamWriter
        Dim FLocal300 As System.IO.StreamWriter
        Dim FLocal400 As System.IO.StreamWriter
        Dim FLocal500 As System.IO.StreamWriter
        Dim FLocal620 As System.IO.StreamWriter

        Dim chasuInfo As New cspCalculateStructure.clsCalculateStructure.chasuRecord

        ediEnding = False

        ' The whole run depends on IlyunAdd. ChungNoSave then returns ChasuNo, whose numeric value
        ' becomes the last three digits of every claim number written below.
        If IlyunAdd("04", "") Then
            ErrLog2("ChungNoSave", False)
            Dim ChasuNo As String = ChungNoSave("04", "", chasuInfo)
            ErrLog2("ChungNoSave==" & ChasuNo, False)


            ' dbGubun "O", in either case because of ToUpper, selects this alternate label here
            ' and insurance kind "7" in the header instead of "4".
            If deR.dbGubun.ToUpper = "O" Then
                lblinfo.Text = "DRG(보훈무자격자) EDI 준비작업"
            Else
                lblinfo.Text = "DRG EDI 준비작업"
            End If


            ' GunsuCheck returns a status string. When its first character is "N", the text from
            ' the third character on is shown and the run stops before any file is opened.
            IlyunAddYn = GunsuCheck("04", "")

            If Microsoft.VisualBasic.Left(IlyunAddYn, 1) = "N" Then
                Msg(Mid(IlyunAddYn, 3), MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' The progress bar is shown before the header query. ENCFileMaking then writes
            ' medlog.enc to the send directory from the site, department and title settings.
            cBar.IsRunning = True
            cBar.Visible = True

            ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

            ' Each amount column adds five group columns (noon, yul, aek, old, san) per row and
            ' sums them over all rows. WHERE fixes both GROUP BY columns, so the result has at
            ' most one row.
            SqlMql = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ) AS gttoyak, "
            SqlMql += vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "
            SqlMql += vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ) AS gtcnt, "
            SqlMql += vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ) AS gtchong, "
            SqlMql += vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ) AS gtbon, "
            SqlMql += vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ) AS gtchung, "
            SqlMql += vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ) AS gtkikum, "
            SqlMql += vbCrLf & " SUM(gt_sang) AS gtsang, "
            SqlMql += vbCrLf & " SUM(gt_chachung) AS gtchachung, "
            SqlMql += vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
            SqlMql += vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak, "
            SqlMql += vbCrLf & " SUM(gt_pchongkumak) AS gtpchongkumak, SUM(gt_pbonkumak) AS gtpbonkumak, SUM(gt_pchungkumak) AS gtpchungkumak, SUM(gt_pbchungkumak) AS gtpbchungkumak, gt_version "
            SqlMql &= vbCrLf & " FROM gt" & deR.dbGFile & "  "
            SqlMql &= vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
            SqlMql &= vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
            SqlMql &= vbCrLf & " GROUP BY gt_saup, gt_weibgu "
            Gi_Rs = My_SELECT(myCon, SqlMql, deR.dbGDbName)
            ' Without a summed row there is nothing to claim, and the method stops before H010 is
            ' created.
            If Gi_Rs.Rows.Count = 0 Then
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")

                Gi_Rs = Nothing
                Exit Sub
            End If


            ' Both sides are trimmed, and & "" turns a null gt_version into an empty string. A
            ' mismatch stops the run before any file is written.
            If Trim(Gi_Rs.Rows(0).Item("gt_version") & "") <> Trim(SAMVersion) Then
                MsgBox("환경설정의 SAM버전과 검색된 SAM버전이 다릅니다.!!", vbInformation, "melnono (주)")
                Gi_Rs = Nothing
                Exit Sub
            End If

            TFile = EDISendDir & "H010"
            ' H010 is opened with append set to False, so any earlier header file is replaced.
            ' FLocal is reused later for D020.1.
            FLocal = New System.IO.StreamWriter(TFile, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            Gc_Rs = Gi_Rs.Select()

            Ram_String = ""

            ' Header layout so far: version 3, version 3, claim number 10 and form number 4, each
            ' appended through HLeft with its width as the second argument.
            H010_R1.Version = Trim(SAMVersion)
            Ram_String &= HLeft(H010_R1.Version, 3, False)
            H010_R1.MVersion = Trim(SAMVersion)
            Ram_String &= HLeft(H010_R1.MVersion, 3, False)
            ' The claim number is the year-month, then "D", then ChasuNo as three digits. For
            ' example, ChasuNo "7" gives Format(7, "000") = "007", so the field ends in "D007".
            ' With the 6-character year-month used for Jinym, that makes 10 characters.
            H010_R1.ChungguNO = deR.dbYm & "D" & Format(Val(ChasuNo), "000")
            Ram_String &= HLeft(H010_R1.ChungguNO, 10, False)
            H010_R1.Seosikno = "H010"
            Ram_String &= HLeft(H010_R1.Seosikno, 4, False)

            H010_R1.Yoyangkiho = Yoyangkiho
            Ram_String &= HLeft(H010_R1.Yoyangkiho, 8, False)

            H010_R1.SusinSite = "1"
            Ram_String &= HLeft(H010_R1.SusinSite, 1, False)


            ' The insurance kind follows the same dbGubun test as the label above.
            If deR.dbGubun.ToUpper = "O" Then
                H010_R1.BohumGubun = "7"
            Else
                H010_R1.BohumGubun = "4"
            End If

            Ram_String &= HLeft(H010_R1.BohumGubun, 1, False)
            H010_R1.Chunggu = CStr(deR.dbChunggu)
            ' A claim type of "0" is written as an empty field. Any other value is kept.
            H010_R1.Chunggu = If(Trim(H010_R1.Chunggu) = "0", "", H010_R1.Chunggu)
            Ram_String &= HLeft(H010_R1.Chunggu, 1, False)
            H010_R1.WeekDanwi = deR.dbWeek
            Ram_String &= HLeft(H010_R1.WeekDanwi, 1, False)
            H010_R1.JinryoGu = "1"
            Ram_String &= HLeft(H010_R1.JinryoGu, 1, False)
            ' The treatment-field code is filled from deR.dbDivision only when WSREC.HanLocalYn is
            ' True; otherwise it is empty.
            H010_R1.Jinryobunya = If(WSREC.HanLocalYn, Trim(deR.dbDivision), "") ''2010-03-19
            Ram_String &= HLeft(H010_R1.Jinryobunya, 1, False)
            H010_R1.HyungTae = "1"
            Ram_String &= HLeft(H010_R1.HyungTae, 1, False)
            H010_R1.Jinym = deR.dbYm
            Ram_String &= HLeft(H010_R1.Jinym, 6, False)

            ' Val parses each summed column and Format pads it with zeros. A case count of 42
            ' becomes "000042", and a money total of 1234567 becomes "000001234567" at the
            ' 12-digit width used for all the amounts that follow.
            H010_R1.Gensu = Format(Val(Gc_Rs(0).Item("gtcnt")), "000000")
            Ram_String &= HLeft(H010_R1.Gensu, 6, False)
            H010_R1.Chong = Format(Val(Gc_Rs(0).Item("gtChong")), "000000000000")
            Ram_String &= HLeft(H010_R1.Chong, 12, False)
            H010_R1.Bon = Format(Val(Gc_Rs(0).Item("gtBon")), "000000000000")
            Ram_String &= HLeft(H010_R1.Bon, 12, False)

            H010_R1.Sang = Format(Val(Gc_Rs(0).Item("gtsang")), "000000000000")
            Ram_String &= HLeft(H010_R1.Sang, 12, False)
            H010_R1.Chung = Format(Val(Gc_Rs(0).Item("gtChung")), "000000000000")

            Ram_String &= HLeft(H010_R1.Chung, 12, False)
            H010_R1.Jiwon = Format(Val(Gc_Rs(0).Item("GtJiwon")), "000000000000")
            Ram_String &= HLeft(H010_R1.Jiwon, 12, False)
            H010_R1.Kikum = Format(Val(Gc_Rs(0).Item("gtkikum")), "000000000000")
            Ram_String &= HLeft(H010_R1.Kikum, 12, False)
            H010_R1.chongKumak = Format(Val(Gc_Rs(0).Item("gtchongkumak")), "000000000000")
            Ram_String &= HLeft(H010_R1.chongKumak, 12, False)
            H010_R1.BChung = Format(Val(Gc_Rs(0).Item("gtbchung")), "000000000000")
            Ram_String &= HLeft(H010_R1.BChung, 12, False)
            H010_R1.aChongKumak = Format(Val(Gc_Rs(0).Item("gtachongkumak")), "000000000000")
            Ram_String &= HLeft(H010_R1.aChongKumak, 12, False)
            H010_R1.bhBonKumak = Format(Val(Gc_Rs(0).Item("gtbhbonkumak")), "000000000000")
            Ram_String &= HLeft(H010_R1.bhBonKumak, 12, False)
            H010_R1.pChongKumak = Format(Val(Gc_Rs(0).Item("gtpchongkumak")), "000000000000")
            Ram_String &= HLeft(H010_R1.pChongKumak, 12, False)
            H010_R1.pBonKumak = Format(Val(Gc_Rs(0).Item("gtpbonkumak")), "000000000000")
            Ram_String &= HLeft(H010_R1.pBonKumak, 12, False)
            H010_R1.pChungKumak = Format(Val(Gc_Rs(0).Item("gtpchungkumak")), "000000000000")
            Ram_String &= HLeft(H010_R1.pChungKumak, 12, False)
            H010_R1.pBChungKumak = Format(Val(Gc_Rs(0).Item("gtpbchungkumak")), "000000000000")
            Ram_String &= HLeft(H010_R1.pBChungKumak, 12, False)

            ' These four header fields are always written as fixed zero strings, whatever the
            ' summed row holds.
            H010_R1.Sililsu = "000000"
            Ram_String &= HLeft(H010_R1.Sililsu, 6, False)
            H010_R1.Doctorcnt = "0000"
            Ram_String &= HLeft(H010_R1.Doctorcnt, 4, False)
            H010_R1.Chajisu = "00000000"
            Ram_String &= HLeft(H010_R1.Chajisu, 8, False)
            H010_R1.Chachung = "000000000000"
            Ram_String &= HLeft(H010_R1.Chachung, 12, False)
            H010_R1.Chungymd = deR.dbCymd
            Ram_String &= HLeft(H010_R1.Chungymd, 8, False)

            ' Representative and contact names come from the WKSREC entry keyed by dbSaup, each at
            ' width 20.
            H010_R1.Chungname = WKSREC(deR.dbSaup).Daepyo
            Ram_String &= HLeft(H010_R1.Chungname, 20, False)
            H010_R1.Damdang = WKSREC(deR.dbSaup).ChungName
            Ram_String &= HLeft(H010_R1.Damdang, 20, False)
            ' Hyphens are removed and only the first six characters are kept, followed by seven
            ' zeros, which gives the 13-character field.
            H010_R1.Damdangjumin = HLeft(Replace(WKSREC(deR.dbSaup).ChungJuminNo, "-", ""), 6, False) & "0000000"
            Ram_String &= HLeft(H010_R1.Damdangjumin, 13, False)
            ' The approval number comes from kSetup21 when kSetup10 is "M" and from kSetup22
            ' otherwise. It is written at width 35.
            H010_R1.SeunginNo = If(Trim(WKSREC(deR.dbSaup).kSetup10) = "M", WKSREC(deR.dbSaup).kSetup21, WKSREC(deR.dbSaup).kSetup22)
            Ram_String &= HLeft(H010_R1.SeunginNo, 35, False)
            H010_R1.Daehang = Trim(WKSREC(deR.dbSaup).kSetup1)
            Ram_String &= HLeft(H010_R1.Daehang, 5, False)

            ' When there is no remark, a single null character is passed to HLeft at width 1750 in
            ' place of text.
            If deR.dbChamgo Is Nothing Then
                H010_R1.Chamgo = ""
                Ram_String &= HLeft(ControlChars.NullChar, 1750, False)
            Else
                H010_R1.Chamgo = deR.dbChamgo
                Ram_String &= HLeft(H010_R1.Chamgo, 1750, False)
            End If


            ' The header is closed here, before FLocal is reopened on D020.1.
            Gi_Rs = Nothing
            FLocal.WriteLine(Ram_String)
            FLocal.Close()

            Ram_String = ""
            ' Decryptsql adds a column aliased gijumin, which DecryptValue reads for each claim
            ' later. The ORDER BY fixes the order of A lines and of all detail lines.
            SqlMql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
            SqlMql &= vbCrLf & " WHERE gi_saup = '" & deR.dbSaup & "' "
            SqlMql &= vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
            SqlMql &= vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "

            Gi_Rs = My_SELECT(myCon, SqlMql, deR.dbGDbName)
            ' With no claim rows the run stops. H010 has already been written and is left in
            ' place.
            If Gi_Rs.Rows.Count = 0 Then
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")

                Gi_Rs = Nothing
                Exit Sub
            End If


            bTotal = Gi_Rs.Rows.Count
            ' Each of the six files holds one record kind: D020.1 A, D020.2 B, D020.3 C, D020.4 D,
            ' D020.5 E and D020.6 F.
            DFile1 = EDISendDir & "D020.1"
            DFile2 = EDISendDir & "D020.2"
            DFile3 = EDISendDir & "D020.3"
            DFile4 = EDISendDir & "D020.4"
            DFile5 = EDISendDir & "D020.5"
            DFile6 = EDISendDir & "D020.6"


            ' All six are opened with append set to False, so earlier contents are replaced, and
            ' all stay open for the whole claim loop.
            FLocal = New System.IO.StreamWriter(DFile1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            FLocal200 = New System.IO.StreamWriter(DFile2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            FLocal300 = New System.IO.StreamWriter(DFile3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            FLocal400 = New System.IO.StreamWriter(DFile4, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            FLocal500 = New System.IO.StreamWriter(DFile5, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            FLocal620 = New System.IO.StreamWriter(DFile6, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))


            bIrsuTotal = 0

            ' Each claim row produces its A line and then its B to F lines. All of them carry the
            ' same claim number and serial number, which ties them to that claim.
            For Each row As DataRow In Gi_Rs.Rows
                System.Windows.Forms.Application.DoEvents()

                ' Cancellation closes all six writers and leaves the method. Lines already written
                ' stay in the files.
                If _frmChungGu.subFormEnd Then
                    FLocal.Close()
                    FLocal200.Close()
                    FLocal300.Close()
                    FLocal400.Close()
                    FLocal500.Close()
                    FLocal620.Close()
                    Exit Sub
                End If

                bIrsuTotal = bIrsuTotal + 1

                Ram_String = ""

                ' The diagnoses of this claim are matched on saup, weibgu, chart, yuhyung,
                ' ackgubun and gi_dup. Ordering by gs_skgubun decides which diagnosis lands in
                ' slot 1, which feeds the A record.
                SqlMql = " SELECT * FROM gs" & deR.dbGFile & " "
                SqlMql &= vbCrLf & " WHERE gs_saup = '" & Trim(row("gi_saup") & "") & "' "
                SqlMql &= vbCrLf & " AND gs_weibgu = '" & Trim(row("gi_weibgu") & "") & "' "
                SqlMql &= vbCrLf & " AND gs_chart = '" & Trim(row("gi_chart") & "") & "' "
                SqlMql &= vbCrLf & " AND gs_yuhyung = '" & Trim(row("gi_yuhyung") & "") & "' "
                SqlMql &= vbCrLf & " AND gs_ackgubun = '" & Trim(row("gi_ackgubun") & "") & "' "
                SqlMql &= vbCrLf & " AND gs_gidup = " & row("gi_dup") & " "
                SqlMql &= vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "
                Gs_Rs = My_SELECT(myCon, SqlMql, deR.dbGDbName)

                ' A claim without diagnoses aborts the whole run, because the A record reads its
                ' route and result fields from TempSang(1).
                If Gs_Rs.Rows.Count = 0 Then
                    CloseWriters(FLocal, FLocal200, FLocal300, FLocal400, FLocal500, FLocal620)
                    Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                    Gi_Rs = Nothing
                    Gs_Rs = Nothing
                    Exit Sub
                End If

                ' Clears the diagnoses of the previous claim so that the B lines only repeat this
                ' claim's rows.
                ReDim TempSang(0)

                SangCnt = 0
                For Each row200 As DataRow In Gs_Rs.Rows
                    System.Windows.Forms.Application.DoEvents()

                    If _frmChungGu.subFormEnd Then
                        FLocal.Close()
                        FLocal200.Close()
                        FLocal300.Close()
                        FLocal400.Close()
                        FLocal500.Close()
                        FLocal620.Close()
                        Exit Sub
                    End If

                    SangCnt = SangCnt + 1                                        '저장건수
                    ' At most 99 diagnoses are kept. With 120 rows, SangCnt reaches 100 on the
                    ' 100th row and the loop exits before that row is stored.
                    If SangCnt > 99 Then Exit For

                    ReDim Preserve TempSang(SangCnt)
                    With TempSang(SangCnt)
                        ' Dots are removed before the code is cut to six characters. For example,
                        ' "A12.3" becomes "A123".
                        .skCode = HLeft(Replace(Trim(row200.Item("gs_skcode") & ""), ".", ""), 6, False)
                        .Specialcode = Trim(row200.Item("gs_specialcode") & "")
                        .Sanghae = Trim(row200.Item("gs_sanghae") & "")
                        .skGubun = Trim(row200.Item("gs_skgubun") & "")
                        .Susul = Trim(row200.Item("gs_susul") & "")
                        .Kwamok = Trim(row200.Item("gs_kwamok") & "")
                        .Skymd = Trim(row200.Item("gs_ymd") & "")
                        .Fill = ""
                        ' The two route codes are joined into one string. The A record takes them
                        ' back out as its first and second characters.
                        .Gyungro = Trim(row200.Item("gs_chakgyungro") & "") & Trim(row200.Item("gs_ibgyungro") & "")
                        .Result = Trim(row200.Item("gs_result") & "")
                        .docType = Trim(row200.Item("gs_etc1") & "")
                        .docMeonheo = Trim(row200.Item("gs_etc2") & "")
                        .drgGubun = Trim(row200.Item("gs_etc5") & "")
                        ' An empty DRG flag defaults to "Y".
                        If Trim(.drgGubun) = "" Then .drgGubun = "Y"

                    End With
                Next
                Gs_Rs = Nothing

                'end 상병     

                Ram_String = ""


                'start 기관내역          
                D020_R1.ChungguNO = deR.dbYm & "D" & Format(Val(ChasuNo), "000")
                ' A record: claim number 10, serial number padded to 5 digits (gi_ilyun 12 gives
                ' "00012"), kind "A", form "D020", institution code 8, then fillers.
                Ram_String &= HLeft(D020_R1.ChungguNO, 10, False)
                D020_R1.Ilyun = Format(Val(row("gi_ilyun")), "00000")
                Ram_String &= HLeft(D020_R1.Ilyun, 5, False)
                D020_R1.Naeyokgu = "A"        '1
                Ram_String &= HLeft(D020_R1.Naeyokgu, 1, False)
                D020_R1.Seosikno = "D020"     '4
                Ram_String &= HLeft(D020_R1.Seosikno, 4, False)
                D020_R1.Yoyangkiho = Yoyangkiho ' '8 '기관기호
                Ram_String &= HLeft(D020_R1.Yoyangkiho, 8, False)
                D020_R1.Filler1 = "" '""11
                Ram_String &= HLeft(D020_R1.Filler1, 11, False)
                D020_R1.Filler2 = "" '""1
                Ram_String &= HLeft(D020_R1.Filler2, 1, False)

                '공상구분                    
                D020_R1.Gongsang = Trim(row("gi_gongsangchk") & "")
                Ram_String &= HLeft(D020_R1.Gongsang, 1, False)
                D020_R1.Filler3 = "" '""1
                Ram_String &= HLeft(D020_R1.Filler3, 1, False)
                D020_R1.Filler4 = "" '""2
                Ram_String &= HLeft(D020_R1.Filler4, 2, False)
                D020_R1.drgCode = Trim(row("gi_etc9") & "") '6
                Ram_String &= HLeft(D020_R1.drgCode, 6, False)
                ' This is a string comparison, so a claim type such as "1" compares greater than
                ' "0". Either branch writes the same widths: type 1, receipt number 7, previous
                ' serial 5 and reason 2.
                If Trim(CStr(deR.dbChunggu)) > "0" Then
                    D020_R1.Chunggu = CStr(deR.dbChunggu) '1     
                    Ram_String &= HLeft(D020_R1.Chunggu, 1, False)
                    ' The receipt number is taken from gi_etc3 when that is present and from
                    ' gi_jupsuno otherwise. The reason is filled only for claim type "1".
                    D020_R1.Jupsuno = If(Trim(row("gi_etc3") & "") <> "", Trim(row("gi_etc3") & ""), Trim(row("gi_jupsuno") & "")) '7
                    Ram_String &= HLeft(D020_R1.Jupsuno, 7, False)
                    D020_R1.Myungilyun = Format(Val(row("gi_beforeilyun")), "00000")
                    Ram_String &= HLeft(D020_R1.Myungilyun, 5, False)
                    D020_R1.Sayu = ""
                    If Trim(CStr(deR.dbChunggu)) = "1" Then
                        D020_R1.Sayu = Trim(row("gi_sayu") & "") '1
                    End If
                    Ram_String &= HLeft(D020_R1.Sayu, 2, False)

                Else

                    ' With no run-wide claim type, the row's own type is kept only when it is "3";
                    ' otherwise the field is empty.
                    D020_R1.Chunggu = Trim(row("gi_chunggu") & "")
                    D020_R1.Chunggu = If(Trim(D020_R1.Chunggu) <> "3", "", D020_R1.Chunggu)

                    Ram_String &= HLeft(D020_R1.Chunggu, 1, False)

                    D020_R1.Jupsuno = Trim(row("gi_etc3") & "")
                    ' For type "3" with no receipt number, the fixed value "9999999" is written in
                    ' place of the number.
                    Ram_String &= If(Trim(D020_R1.Chunggu) = "3" And Trim(D020_R1.Jupsuno) = "", "9999999", HLeft(D020_R1.Jupsuno, 7, False))

                    D020_R1.Myungilyun = Format(Val(row("gi_beforeilyun")), "00000")

                    ' For type "3" with a previous serial of zero ("00000"), "99999" is written in
                    ' its place.
                    Ram_String &= If(Trim(D020_R1.Chunggu) = "3" And Val(D020_R1.Myungilyun) = 0, "99999", HLeft(D020_R1.Myungilyun, 5, False))
                    D020_R1.Sayu = ""
                    Ram_String &= HLeft(D020_R1.Sayu, 2, False)
                End If


                ' The first admission date is written only when it differs from gi_chymd; when the
                ' two are equal the field is empty.
                D020_R1.FirstIbymd = If(Trim(row("gi_ibymd") & "") <> Trim(row("gi_chymd") & ""), Trim(row("gi_ibymd") & ""), "")
                Ram_String &= HLeft(D020_R1.FirstIbymd, 8, False)
                D020_R1.Piboname = Trim(row("gi_piboname") & "")
                Ram_String &= HLeft(D020_R1.Piboname, 20, False)
                D020_R1.Jungno = Trim(row("gi_jungno") & "") '증번호
                Ram_String &= HLeft(D020_R1.Jungno, 20, False)
                D020_R1.Suname = Trim(row("gi_suname") & "")
                Ram_String &= HLeft(D020_R1.Suname, 20, False)

                ' The resident number is decrypted with the method named in gi_enctype, and its
                ' hyphens are removed to fit width 13.
                D020_R1.Jumin = Replace(DecryptValue(Trim(row("gijumin") & "") _
                                         , Trim(row("gi_enctype") & "")), "-", "") '13
                Ram_String &= HLeft(D020_R1.Jumin, 13, False)


                D020_R1.Filler5 = ""
                Ram_String &= HLeft(D020_R1.Filler5, 10, False)
                D020_R1.Kigan = Format(Val(row("gi_kigan")), "000")
                Ram_String &= HLeft(D020_R1.Kigan, 3, False)
                D020_R1.Ilsu = Format(Val(row("gi_ilsu")), "000") '3
                Ram_String &= HLeft(D020_R1.Ilsu, 3, False)
                D020_R1.Filler6 = "" ' String.Empty
                Ram_String &= HLeft(D020_R1.Filler6, 31, False)
                ' The arrival route, admission route and result come from the first diagnosis in
                ' gs_skgubun order.
                D020_R1.doLoad = Microsoft.VisualBasic.Left(TempSang(1).Gyungro, 1) '1
                Ram_String &= HLeft(D020_R1.doLoad, 1, False)

                D020_R1.IbLoad = Mid(TempSang(1).Gyungro, 2, 1) '1
                Ram_String &= HLeft(D020_R1.IbLoad, 1, False)

                D020_R1.Result = TempSang(1).Result         '1
                Ram_String &= HLeft(D020_R1.Result, 1, False)

                ' Per-claim amounts use 10 zero-padded digits, so 98765 becomes "0000098765".
                D020_R1.Chong = Format(Val(row("gi_chong")), "0000000000")
                Ram_String &= HLeft(D020_R1.Chong, 10, False)
                D020_R1.Bon = Format(Val(row("gi_bon")), "0000000000")
                Ram_String &= HLeft(D020_R1.Bon, 10, False)

                ' This amount is filled only when dbWeibgu is "1"; otherwise it is written as
                ' zeros.
                D020_R1.Sang = If(Trim(deR.dbWeibgu) = "1", Format(Val(row("gi_daebulkum")), "0000000000"), "0000000000")
                Ram_String &= HLeft(D020_R1.Sang, 10, False)
                D020_R1.Chung = Format(Val(row("gi_chung")), "0000000000")


                Ram_String &= HLeft(D020_R1.Chung, 10, False)

                D020_R1.Jiwon = Format(Val(row("gi_jiwon")), "0000000000")


                Ram_String &= HLeft(D020_R1.Jiwon, 10, False)

                ' The fund amount comes from gi_jangkikum only when the Gongsang code is "F" in
                ' either case; otherwise it is zeros.
                D020_R1.Kikum = If(D020_R1.Gongsang.ToUpper = "F", Format(Val(row("gi_jangkikum")), "0000000000"), "0000000000")
                Ram_String &= HLeft(D020_R1.Kikum, 10, False)

                D020_R1.Filler7 = "" '" 1
                Ram_String &= HLeft(D020_R1.Filler7, 10, False)

                D020_R1.chongKumak = Format(Val(row("gi_chongkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.chongKumak, 10, False)
                D020_R1.BChung = Format(Val(row("gi_bchung")), "0000000000")
                Ram_String &= HLeft(D020_R1.BChung, 10, False)
                D020_R1.Filler8 = "" '1
                Ram_String &= HLeft(D020_R1.Filler8, 10, False)
                D020_R1.Filler9 = "" '1
                Ram_String &= HLeft(D020_R1.Filler8, 10, False)
                D020_R1.aChongKumak = Format(Val(row("gi_achongkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.aChongKumak, 10, False)
                D020_R1.bhBonKumak = Format(Val(row("gi_bhbonkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.bhBonKumak, 10, False)

                D020_R1.pChongKumak = Format(Val(row("gi_pchongkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.pChongKumak, 10, False)
                D020_R1.pBonKumak = Format(Val(row("gi_pbonkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.pBonKumak, 10, False)
                D020_R1.pChungKumak = Format(Val(row("gi_pchungkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.pChungKumak, 10, False)
                D020_R1.pBChungKumak = Format(Val(row("gi_pbchungkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.pBChungKumak, 10, False)

                D020_R1.drgKumak = Format(Val(row("gi_drgkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.drgKumak, 10, False)


                ' hChong comes from gi_mrichong. Besides being written here, it decides further
                ' down whether this claim gets F records.
                D020_R1.hChong = Format(Val(row("gi_mrichong")), "0000000000")
                Ram_String &= HLeft(D020_R1.hChong, 10, False)        '20170717

                D020_R1.dchongKumak = Format(Val(row("gi_dchongkumak")), "0000000000")
                Ram_String &= HLeft(D020_R1.dchongKumak, 10, False)    '20170717
                ' The A line is written before any detail line of the same claim.
                FLocal.WriteLine(Ram_String)

                'end 기관내역          

                '********************************************************************************** 
                '--------------------질병상병   20170717
                SangCnt = UBound(TempSang)
                ' SangCnt can be 100 after the early exit, while the array ends at 99. UBound
                ' gives the real count of filled slots, so the loop never reads past the array.
                For j = 1 To SangCnt
                    'start 질병상병   
                    Ram_String = ""

                    ' One B line per stored diagnosis, keyed to the A line by the same claim
                    ' number and serial number.
                    D020_R2.ChungguNO = deR.dbYm & "D" & Format(Val(ChasuNo), "000")
                    Ram_String &= HLeft(D020_R2.ChungguNO, 10, False)
                    D020_R2.Ilyun = Format(Val(row("gi_ilyun")), "00000")
                    Ram_String &= HLeft(D020_R2.Ilyun, 5, False)
                    D020_R2.Naeyokgu = "B" ' '1
                    Ram_String &= HLeft(D020_R2.Naeyokgu, 1, False)
                    D020_R2.skGubun = Trim(TempSang(j).skGubun)
                    Ram_String &= HLeft(D020_R2.skGubun, 1, False)

                    D020_R2.skCode = Trim(TempSang(j).skCode)
                    Ram_String &= HLeft(D020_R2.skCode, 6, False)

                    D020_R2.drgGubun = Trim(TempSang(j).drgGubun)
                    Ram_String &= HLeft(D020_R2.drgGubun, 1, False)

                    D020_R2.Kwamok = Trim(TempSang(j).Kwamok)
                    Ram_String &= HLeft(D020_R2.Kwamok, 2, False)
                    ' The sub-department field is always written as "00".
                    D020_R2.sebuKwamok = "00"
                    Ram_String &= HLeft(D020_R2.sebuKwamok, 2, False)
                    D020_R2.Ymd = Trim(TempSang(j).Skymd)
                    Ram_String &= HLeft(D020_R2.Ymd, 8, False)

                    D020_R2.docType = Trim(TempSang(j).docType)
                    Ram_String &= HLeft(D020_R2.docType, 1, False)

                    D020_R2.docMeonheo = Trim(TempSang(j).docMeonheo)
                    Ram_String &= HLeft(D020_R2.docMeonheo, 10, False)
                    FLocal200.WriteLine(Ram_String)

                    'end 질병상병   
                Next
                '********************************************************************************** 
                '--------------------약품상병   

                SqlMql = " SELECT * FROM gn" & deR.dbGFile & " "
                ' C records: gn rows of this claim with gn_yakgu other than '0', ordered by
                ' gn_ehcode, gn_emcode and gn_dup. A claim without such rows simply gets no C
                ' lines.
                SqlMql &= vbCrLf & " WHERE gn_saup = '" & row("gi_saup") & "' "
                SqlMql &= vbCrLf & " AND gn_weibgu = '" & row("gi_weibgu") & "'  "
                SqlMql &= vbCrLf & " AND gn_chart = '" & row("gi_chart") & "' "
                SqlMql &= vbCrLf & " AND gn_yuhyung = '" & row("gi_yuhyung") & "' "
                SqlMql &= vbCrLf & " AND gn_ackgubun = '" & row("gi_ackgubun") & "' "
                SqlMql &= vbCrLf & " AND gn_gidup = " & row("gi_dup") & " "
                SqlMql &= vbCrLf & " AND gn_yakgu <> '0' "
                SqlMql &= vbCrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

                Gs_Rs = My_SELECT(myCon, SqlMql, deR.dbGDbName)

                If Gs_Rs.Rows.Count > 0 Then

                    SangCnt = 0
                    For Each row2 As DataRow In Gs_Rs.Rows
                        System.Windows.Forms.Application.DoEvents()

                        If _frmChungGu.subFormEnd Then
                            FLocal.Close()
                            FLocal200.Close()
                            FLocal300.Close()
                            FLocal400.Close()
                            FLocal500.Close()
                            FLocal620.Close()
                            Exit Sub
                        End If

                        Ram_String = ""
                        D020_R3.ChungguNO = deR.dbYm & "D" & Format(Val(ChasuNo), "000") '10
                        Ram_String &= HLeft(D020_R3.ChungguNO, 10, False)
                        D020_R3.Ilyun = Format(Val(row("gi_ilyun")), "00000")
                        Ram_String &= HLeft(D020_R3.Ilyun, 5, False)
                        D020_R3.Naeyokgu = "C"  '1
                        Ram_String &= HLeft(D020_R3.Naeyokgu, 1, False)
                        D020_R3.hCode = Trim(row2.Item("gn_ehcode") & "")
                        Ram_String &= HLeft(D020_R3.hCode, 2, False)
                        D020_R3.mCode = Trim(row2.Item("gn_emcode") & "")
                        Ram_String &= HLeft(D020_R3.mCode, 2, False)
                        ' The line number is gn_dup as four digits, so the C lines keep the
                        ' database numbering.
                        D020_R3.LineNO = Format(Val(row2.Item("gn_dup")), "0000")
                        Ram_String &= HLeft(D020_R3.LineNO, 4, False)
                        D020_R3.Yakgu = Trim(row2.Item("gn_yakgu") & "")
                        Ram_String &= HLeft(D020_R3.Yakgu, 1, False)
                        D020_R3.Code = Trim(row2.Item("gn_ycode") & "")
                        Ram_String &= HLeft(D020_R3.Code, 9, False)
                        ' The unit price keeps two decimals with the point removed. For example,
                        ' 1234.5 gives "0000001234.50" and then "000000123450", which is 12
                        ' characters.
                        D020_R3.Danga = Replace(Format(Val(row2.Item("gn_danga")), "0000000000.00"), ".", "")
                        Ram_String &= HLeft(D020_R3.Danga, 12, False)

                        Dbimdouble = row2.Item("gn_ilto")
                        DbilsuInteger = row2.Item("gn_haesu")
                        DbtoyakDouble = row2.Item("gn_toyak")


                        ' Defaults are a daily quantity of "0000100" (1.00) and a dose of
                        ' "000010000" (1.0000). For kinds 3 and 4, if toyak times haesu is below
                        ' ilto, for example 0.5 × 2 = 1 < 3, the dose becomes ilto ("000030000")
                        ' and the quantity stays 1.00. Otherwise the quantity takes haesu and the
                        ' dose takes toyak.
                        D020_R3.Ilto = "0000100"
                        D020_R3.hToyak = "000010000"
                        If Trim(D020_R3.Yakgu) = "3" Or Trim(D020_R3.Yakgu) = "4" Then

                            If (DbtoyakDouble * DbilsuInteger) < Dbimdouble Then
                                D020_R3.hToyak = Replace(Format(Val(row2.Item("gn_ilto")), "00000.0000"), ".", "")
                            Else
                                D020_R3.Ilto = Replace(Format(Val(row2.Item("gn_haesu")), "00000.00"), ".", "")
                                D020_R3.hToyak = Replace(Format(Val(row2.Item("gn_toyak")), "00000.0000"), ".", "")
                            End If
                        Else

                            ' For all other kinds the daily quantity comes from gn_ilto with two
                            ' decimals, for example 1.5 → "00001.50" → "0000150", and the dose
                            ' keeps its default.
                            D020_R3.Ilto = Replace(Format(Val(row2.Item("gn_ilto")), "00000.00"), ".", "")
                        End If


                        ' The total count is formatted as three whole digits.
                        D020_R3.Chongto = Replace(Format(Val(row2.Item("gn_chongto")), "000"), ".", "")

                        Ram_String &= HLeft(D020_R3.Ilto, 7, False)
                        Ram_String &= HLeft(D020_R3.Chongto, 3, False)
                        Ram_String &= HLeft(D020_R3.hToyak, 9, False)

                        D020_R3.Kumak = Replace(Format(Val(row2.Item("gn_kumak")), "0000000000"), ".", "")


                        Ram_String &= HLeft(D020_R3.Kumak, 10, False)

                        D020_R3.Filler1 = ""
                        Ram_String &= HLeft(D020_R3.Filler1, 10, False)
                        D020_R3.Filler2 = ""
                        Ram_String &= HLeft(D020_R3.Filler2, 10, False)
                        ' The DRG rate keeps two decimals without the point. For example, 12.5
                        ' gives "0012.50" and then "001250", which fills the 6-character field.
                        D020_R3.drgPer = Replace(Format(Val(row2.Item("gn_drgper")), "0000.00"), ".", "")
                        Ram_String &= HLeft(D020_R3.drgPer, 6, False)
                        ' When gn_ymd is empty, the start date gn_symd is written instead.
                        D020_R3.Ymd = If(Trim(row2.Item("gn_ymd") & "") = "", Trim(row2.Item("gn_symd") & ""), Trim(row2.Item("gn_ymd") & ""))
                        Ram_String &= HLeft(D020_R3.Ymd, 8, False)
                        D020_R3.docType = Trim(row2.Item("gn_etc4") & "")
                        Ram_String &= HLeft(D020_R3.docType, 1, False)

                        D020_R3.docMeonheo = Trim(row2.Item("gn_etc5") & "")
                        Ram_String &= HLeft(D020_R3.docMeonheo, 100, False)
                        FLocal300.WriteLine(Ram_String)

                    Next

                End If
                Gs_Rs = Nothing


                '********************************************************************************** 
                '--------------------행위처방   
                SqlMql = " SELECT * FROM ge" & deR.dbGFile & " "
                ' D records: ge rows matched on the claim keys and additionally on gi_inymd,
                ' ordered by date, gyobu and line.
                SqlMql &= vbCrLf & " WHERE ge_saup = '" & row("gi_saup") & "' "
                SqlMql &= vbCrLf & " AND ge_weibgu = '" & row("gi_weibgu") & "' "
                SqlMql &= vbCrLf & " AND ge_chart = '" & row("gi_chart") & "' "
                SqlMql &= vbCrLf & " AND ge_yuhyung = '" & row("gi_yuhyung") & "' "
                SqlMql &= vbCrLf & " AND ge_ackgubun = '" & row("gi_ackgubun") & "' "
                SqlMql &= vbCrLf & " AND ge_inymd = '" & row("gi_inymd") & "' "
                SqlMql &= vbCrLf & " AND ge_gidup = " & row("gi_dup") & " "
                SqlMql &= vbCrLf & " ORDER BY ge_ymd ASC, ge_gyobu ASC, ge_dup ASC "
                Gs_Rs = My_SELECT(myCon, SqlMql, deR.dbGDbName)

                If Gs_Rs.Rows.Count > 0 Then

                    For Each row3 As DataRow In Gs_Rs.Rows
                        System.Windows.Forms.Application.DoEvents()

                        If _frmChungGu.subFormEnd Then
                            FLocal.Close()
                            FLocal200.Close()
                            FLocal300.Close()
                            FLocal400.Close()
                            FLocal500.Close()
                            FLocal620.Close()
                            Exit Sub
                        End If

                        Ram_String = ""
                        D020_R4.ChungguNO = deR.dbYm & "D" & Format(Val(ChasuNo), "000")
                        Ram_String &= HLeft(D020_R4.ChungguNO, 10, False)
                        D020_R4.Ilyun = Format(Val(row("gi_ilyun")), "00000")
                        Ram_String &= HLeft(D020_R4.Ilyun, 5, False)
                        D020_R4.Naeyokgu = "D" '1
                        Ram_String &= HLeft(D020_R4.Naeyokgu, 1, False)

                        ' The 13-character key is the ge_ymd date followed by gyobu as five
                        ' digits. An 8-character date followed by gyobu 12 gives date & "00012".
                        D020_R4.Gyobu = Trim(row3.Item("ge_ymd") & "") _
                                              & Format(Val(row3.Item("ge_gyobu") & ""), "00000")
                        Ram_String &= HLeft(D020_R4.Gyobu, 13, False)
                        D020_R4.Ilsu = Format(Val(row3.Item("ge_ilsu")), "000")
                        Ram_String &= HLeft(D020_R4.Ilsu, 3, False)

                        D020_R4.Jojehaesu = Format(Val(row3.Item("ge_jojehaesu")), "00")
                        Ram_String &= HLeft(D020_R4.Jojehaesu, 2, False)

                        D020_R4.LineNO = Format(Val(row3.Item("ge_dup")), "0000")
                        Ram_String &= HLeft(D020_R4.LineNO, 4, False)
                        D020_R4.Yakgu = Trim(row3.Item("ge_yakgu") & "")
                        Ram_String &= HLeft(D020_R4.Yakgu, 1, False)
                        D020_R4.Code = Trim(row3.Item("ge_ycode") & "")
                        Ram_String &= HLeft(D020_R4.Code, 9, False)
                        ' The dose keeps four decimals without the point, so 2.5 gives
                        ' "00002.5000" and then "000025000".
                        D020_R4.hToyak = Replace(Format(Val(row3.Item("ge_ilto")), "00000.0000"), ".", "")
                        Ram_String &= HLeft(D020_R4.hToyak, 9, False)
                        D020_R4.Haesu = Format(Val(row3.Item("ge_haesu")), "00")
                        Ram_String &= HLeft(D020_R4.Haesu, 2, False)

                        D020_R4.Chongto = Format(Val(row3.Item("ge_chongto")), "000")
                        Ram_String &= HLeft(D020_R4.Chongto, 3, False)
                        D020_R4.bonGubun = Trim(row3.Item("ge_etc2") & "")
                        Ram_String &= HLeft(D020_R4.bonGubun, 1, False)

                        FLocal400.WriteLine(Ram_String)

                    Next

                End If
                Gs_Rs = Nothing

                '********************************************************************************** 
                '--------------------주사제 상세내역   
                SqlMql = " SELECT * FROM gc" & deR.dbGFile & " "
                ' E records: gc rows of the claim, ordered by gc_spgubun, gc_spcode and gc_dup.
                SqlMql &= vbCrLf & " WHERE gc_saup = '" & row("gi_saup") & "' "
                SqlMql &= vbCrLf & " AND gc_weibgu = '" & row("gi_weibgu") & "' "
                SqlMql &= vbCrLf & " AND gc_chart = '" & row("gi_chart") & "' "
                SqlMql &= vbCrLf & " AND gc_yuhyung = '" & row("gi_yuhyung") & "' "
                SqlMql &= vbCrLf & " AND gc_ackgubun = '" & row("gi_ackgubun") & "' "
                SqlMql &= vbCrLf & " AND gc_gidup = " & row("gi_dup") & " "
                SqlMql &= vbCrLf & " ORDER BY gc_spgubun ASC, gc_spcode ASC, gc_dup ASC "
                Gs_Rs = My_SELECT(myCon, SqlMql, deR.dbGDbName)

                If Gs_Rs.Rows.Count > 0 Then

                    For Each row4 As DataRow In Gs_Rs.Rows
                        System.Windows.Forms.Application.DoEvents()

                        If _frmChungGu.subFormEnd Then
                            FLocal.Close()
                            FLocal200.Close()
                            FLocal300.Close()
                            FLocal400.Close()
                            FLocal500.Close()
                            FLocal620.Close()
                            Exit Sub
                        End If

                        Ram_String = ""

                        D020_R5.ChungguNO = deR.dbYm & "D" & Format(Val(ChasuNo), "000")
                        Ram_String &= HLeft(D020_R5.ChungguNO, 10, False)
                        D020_R5.Ilyun = Format(Val(row("gi_ilyun")), "00000")
                        Ram_String &= HLeft(D020_R5.Ilyun, 5, False)
                        D020_R5.Naeyokgu = "E"
                        Ram_String &= HLeft(D020_R5.Naeyokgu, 1, False)
                        D020_R5.spGubun = Trim(row4.Item("gc_spgubun") & "")
                        Ram_String &= HLeft(D020_R5.spGubun, 1, False)
                        ' The 13-character key comes from gc_etc1 only for gc_spgubun "3" or "4".
                        ' For other kinds it is empty.
                        D020_R5.Gyobu = If(Trim(D020_R5.spGubun) = "3" Or Trim(D020_R5.spGubun) = "4",
                                            Trim(row4.Item("gc_etc1") & ""), "")

                        Ram_String &= HLeft(D020_R5.Gyobu, 13, False)

                        ' Only gc_spgubun "2" carries a line number, from gc_gndup; every other
                        ' kind writes "0000".
                        D020_R5.LineNO = If(Trim(D020_R5.spGubun) = "2", Format(Val(row4.Item("gc_gndup")), "0000"), "0000")
                        Ram_String &= HLeft(D020_R5.LineNO, 4, False)
                        D020_R5.spCode = Trim(row4.Item("gc_spcode") & "")
                        Ram_String &= HLeft(D020_R5.spCode, 5, False)
                        ' Line breaks in the note are replaced by spaces, so the record stays on
                        ' one line. The note field is 700 wide.
                        D020_R5.Chamgo = Replace(Trim(row4.Item("gc_chamgo") & ""), vbCrLf, " ")
                        Ram_String &= HLeft(D020_R5.Chamgo, 700, False) '700

                        FLocal500.WriteLine(Ram_String)
                        'end 주사제 상세내역    

                    Next

                End If
                Gs_Rs = Nothing


                '********************************************************************************** 
                '--------------------진단및재료


                If Not Val(D020_R1.hChong) <= 0 Then

                    ' F records are produced only when this claim's hChong is above zero. k
                    ' restarts at 0 for each claim and numbers the lines written for it.
                    k = 0
                    SqlMql = " SELECT * FROM gn" & deR.dbGFile & " "
                    SqlMql &= vbCrLf & " WHERE gn_week = '" & row("gi_week") & "' "
                    SqlMql &= vbCrLf & " AND gn_saup = '" & row("gi_saup") & "' "
                    SqlMql &= vbCrLf & " AND gn_weibgu = '" & row("gi_weibgu") & "'  "
                    SqlMql &= vbCrLf & " AND gn_chart = '" & row("gi_chart") & "' "
                    SqlMql &= vbCrLf & " AND gn_yuhyung = '" & row("gi_yuhyung") & "' "
                    SqlMql &= vbCrLf & " AND gn_ackgubun = '" & row("gi_ackgubun") & "' "
                    SqlMql &= vbCrLf & " AND gn_inymd = '" & row("gi_inymd") & "' "
                    SqlMql &= vbCrLf & " AND gn_gidup = " & row("gi_dup") & " "
                    SqlMql &= vbCrLf & " AND gn_yakgu <> '0' "
                    ' In addition to the C-record keys, this query also matches gn_week and
                    ' gn_inymd and requires gn_drgnotitem below '1'. These are string comparisons.
                    SqlMql &= vbCrLf & " AND gn_drgnotitem < '1' "
                    ' The hcode limit depends on the Gongsang code: codes "4" and "7" allow values
                    ' below '19'; all others allow values up to '16', both compared as strings.
                    If Trim(D020_R1.Gongsang) = "4" Or Trim(D020_R1.Gongsang) = "7" Then
                        SqlMql &= vbCrLf & " AND gn_hcode < '19' "
                    Else
                        SqlMql &= vbCrLf & " AND gn_hcode <= '16' "
                    End If

                    ' Rows are ordered by gn_etc7 and gn_etc8, which also fill the group and item
                    ' code fields here in place of gn_ehcode and gn_emcode.
                    SqlMql &= vbCrLf & " ORDER BY gn_etc7 ASC, gn_etc8 ASC, gn_dup ASC "

                    Gs_Rs = My_SELECT(myCon, SqlMql, deR.dbGDbName)

                    If Gs_Rs.Rows.Count > 0 Then

                        For Each row6 As DataRow In Gs_Rs.Rows
                            System.Windows.Forms.Application.DoEvents()

                            If _frmChungGu.subFormEnd Then
                                FLocal.Close()
                                FLocal200.Close()
                                FLocal300.Close()
                                FLocal400.Close()
                                FLocal500.Close()
                                FLocal620.Close()
                                Exit Sub
                            End If

                            k = k + 1
                            Ram_String = ""
                            D020_R6.ChungguNO = deR.dbYm & "D" & Format(Val(ChasuNo), "000")
                            Ram_String &= HLeft(D020_R6.ChungguNO, 10, False)
                            D020_R6.Ilyun = Format(Val(row("gi_ilyun")), "00000")
                            Ram_String &= HLeft(D020_R6.Ilyun, 5, False)

                            D020_R6.Naeyokgu = "F"  '1
                            Ram_String &= HLeft(D020_R6.Naeyokgu, 1, False)
                            D020_R6.hCode = Trim(row6.Item("gn_etc7") & "")
                            Ram_String &= HLeft(D020_R6.hCode, 2, False)
                            D020_R6.mCode = Trim(row6.Item("gn_etc8") & "")
                            Ram_String &= HLeft(D020_R6.mCode, 2, False)
                            ' The line number is the running count k, so the F lines of a claim
                            ' are numbered "0001", "0002" and so on, whatever gn_dup holds.
                            D020_R6.LineNO = Format(k, "0000")
                            Ram_String &= HLeft(D020_R6.LineNO, 4, False)
                            D020_R6.Yakgu = Trim(row6.Item("gn_yakgu") & "")
                            Ram_String &= HLeft(D020_R6.Yakgu, 1, False)
                            D020_R6.Code = Trim(row6.Item("gn_ycode") & "")
                            Ram_String &= HLeft(D020_R6.Code, 9, False)
                            D020_R6.Danga = Replace(Format(Val(row6.Item("gn_danga")), "0000000000.00"), ".", "")
                            Ram_String &= HLeft(D020_R6.Danga, 12, False)

                            Dbimdouble = row6.Item("gn_ilto")
                            DbilsuInteger = row6.Item("gn_haesu")
                            DbtoyakDouble = row6.Item("gn_toyak")

                            ' Same daily-quantity and dose rule as the C records, read from this
                            ' gn row.
                            D020_R6.Ilto = "0000100"
                            D020_R6.hToyak = "000010000"
                            If Trim(D020_R6.Yakgu) = "3" Or Trim(D020_R6.Yakgu) = "4" Then
                                If (DbtoyakDouble * DbilsuInteger) < Dbimdouble Then
                                    D020_R6.hToyak = Replace(Format(Val(row6.Item("gn_ilto")), "00000.0000"), ".", "")
                                Else
                                    D020_R6.Ilto = Replace(Format(Val(row6.Item("gn_haesu")), "00000.00"), ".", "")
                                    D020_R6.hToyak = Replace(Format(Val(row6.Item("gn_toyak")), "00000.0000"), ".", "")
                                End If
                            Else
                                D020_R6.Ilto = Replace(Format(Val(row6.Item("gn_ilto")), "00000.00"), ".", "")
                            End If

                            D020_R6.Chongto = Replace(Format(Val(row6.Item("gn_chongto")), "000"), ".", "")


                            Ram_String &= HLeft(D020_R6.Ilto, 7, False)
                            Ram_String &= HLeft(D020_R6.Chongto, 3, False)
                            Ram_String &= HLeft(D020_R6.hToyak, 9, False)

                            D020_R6.Kumak = Replace(Format(Val(row6.Item("gn_kumak")), "0000000000"), ".", "")
                            Ram_String &= HLeft(D020_R6.Kumak, 10, False)

                            D020_R6.Ymd = If(Trim(row6.Item("gn_ymd") & "") = "", Trim(row6.Item("gn_symd") & ""), Trim(row6.Item("gn_ymd") & ""))
                            Ram_String &= HLeft(D020_R6.Ymd, 8, False)
                            D020_R6.docType = Trim(row6.Item("gn_etc4") & "")
                            Ram_String &= HLeft(D020_R6.docType, 1, False)

                            D020_R6.docMeonheo = Trim(row6.Item("gn_etc5") & "")
                            Ram_String &= HLeft(D020_R6.docMeonheo, 100, False)
                            ' Unlike the C record, no fillers or DRG rate are written; the
                            ' document field follows the date directly.
                            FLocal620.WriteLine(Ram_String)

                        Next

                    End If
                    Gs_Rs = Nothing

                End If
                ' Set after every completed claim, so the caller sees True once at least one claim
                ' has all its lines written.
                ediEnding = True
                ' The percentage is rounded by CLng. For example, 3 of 8 claims gives 37.5, which
                ' rounds to the even 38, shown as "38%".
                cBar.ProgressText = CLng(bIrsuTotal / bTotal * 100) & "%"

            Next

            Gi_Rs = Nothing

            ' The bar is hidden only after the loop ends normally; early exits leave it as it was.
            cBar.Visible = False

            ' On the normal path the writers are closed after the last claim, so all six files end together.
            FLocal.Close()
            FLocal200.Close()
            FLocal300.Close()
            FLocal400.Close()
            FLocal500.Close()
            FLocal620.Close()

            ' Set again after the files are closed, just before the completion message, which also
            ' covers the normal finish.
            ediEnding = True
            Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
        End If

    End Sub
End Class
