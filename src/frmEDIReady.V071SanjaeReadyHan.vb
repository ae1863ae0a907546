Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports cspModels.Public_class
Imports cspCalculate
Imports cspCalculateStructure
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspModComRecord.ModComRecord
Imports cspModComSpread.ModComSpread
Imports System.Data

Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Permissions
Imports System.Data.SqlClient
Imports cspModels

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

#Region "한방산재 EDI 준비2 "

    ''' <summary>
    ''' Builds the five fixed-layout text files for one claim batch: a single header record in
    ''' M010.1, then, for each row of the gi table, one record in M021.1, its diagnosis records in
    ''' M021.2, its item lines in M021.3 and its note lines in M021.4. ediEnding is reset to False
    ''' first and set True only after every file is written. Any early Exit Sub therefore reports
    ''' failure, as does IlyunAdd_Han returning False. Those early exits are an unknown dbGubun, an
    ''' empty query, a row without diagnoses, or cancellation. chasuR receives the file names and
    ''' contents when the API link setting is on.
    ''' </summary>
    Private Sub V071SanjaeReady_Han(ByVal Yoyangkiho As String, ByRef ediEnding As Boolean, ByRef chasuR As clsCalculateStructure.chasuRecord)

        Dim MQ As String, myQ As String
        Dim myDt As DataTable, myDt1 As DataTable

        Dim Buffer As Object, sBuffer As String
        Dim fileName1 As String, fileName2 As String, fileName3 As String, fileName4 As String, fileName5 As String
        Dim myFile1 As StreamWriter, myFile2 As StreamWriter, myFile3 As StreamWriter
        Dim myFile4 As StreamWriter, myFile5 As StreamWriter


        Dim i As Long, k As Long, m As Integer, n As Long
        Dim LastRowCount As Long
        Dim SBEqualCheck As Boolean

        ' The five record objects are created once and reused for every row; each record is
        ' rebuilt by assigning its fields and appending them to Buffer in layout order, so the
        ' append order here defines the column order in the file.
        Dim M0101V070 As New M0101V070
        Dim M0211V071 As New M0211V071
        Dim M0212V070 As New M0212V070
        Dim M0213V070 As New M0213V070
        Dim M0214V070 As New M0214V070

        cBar.IsRunning = True
        cBar.Visible = True

        ' Cleared up front so that every path that leaves without finishing, including the whole
        ' block being skipped, hands False back to the caller.
        ediEnding = False

        '청구번호 및 전송모듈 추출

        If IlyunAdd_Han("08", "") = True Then
            ErrLog2("ChungNoSave", False)
            ' ChungNoSave returns the batch's claim number as a string; it is turned into the
            ' ten-character sBuffer below and repeated at the start of every record in all five
            ' files.
            Dim ChungNo As String = ChungNoSave("08", "", chasuR)
            ErrLog2("ChungNoSave==" + ChungNo, False)
            lblinfo.Text = "한방산재 EDI 준비작업(" & wsRec.Setup77 & ")"

            Dim SaveVer As String

            ' Example with ChungNo "7": for dbGubun "S", sBuffer is the trimmed dbYm followed by
            ' "0007"; for "F" it is dbYm followed by "A007". Either way a six-character dbYm gives
            ' ten characters, the width used for ChungguNO. Any other dbGubun leaves before any
            ' file is opened.
            Select Case UCase(deR.dbGubun)
                Case "S"
                    sBuffer = Trim(deR.dbYm) & Format(Val(ChungNo), "0000")
                Case "F"
                    sBuffer = Trim(deR.dbYm) & "A" & Format(Val(ChungNo), "000")
                Case Else
                    Exit Sub
            End Select

            ' A blank Setup77 falls back to "072"; that value is written as both version fields of
            ' the header and also selects the wider price layout in the item records further down.
            SaveVer = Trim(wsRec.Setup77)

            If Trim(SaveVer) = "" Then
                SaveVer = "072"
            End If

            ' The medlog.enc file is produced in the same send folder before the data files, from
            ' the site, department and title values of deR.
            ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

            ' Fixed file names in EDISendDir: one header file and four detail files, each opened
            ' for overwrite below, so a previous batch's files are replaced.
            fileName1 = EDISendDir + "M010.1"
            fileName2 = EDISendDir + "M021.1"
            fileName3 = EDISendDir + "M021.2"
            fileName4 = EDISendDir + "M021.3"
            fileName5 = EDISendDir + "M021.4"

            ' With the API link on, slots 1 and 3 to 6 of samR are named after the five files, and
            ' slots 2 and 7 are cleared so no stale name from an earlier run remains; their
            ' Content is filled only after the files are closed.
            If BaseListData.산재API연동.사용 Then
                chasuR.samR(1).Name = "M010.1"
                chasuR.samR(2).Name = ""

                chasuR.samR(3).Name = "M021.1"
                chasuR.samR(4).Name = "M021.2"
                chasuR.samR(5).Name = "M021.3"
                chasuR.samR(6).Name = "M021.4"
                chasuR.samR(7).Name = ""
            End If


            ' All five writers use the Korean code page encoding and overwrite (append False);
            ' they stay open for the whole row loop because every gi row adds lines to four of
            ' them.
            myFile1 = New StreamWriter(fileName1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            myFile2 = New StreamWriter(fileName2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            myFile3 = New StreamWriter(fileName3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            myFile4 = New StreamWriter(fileName4, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
            myFile5 = New StreamWriter(fileName5, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

            ' The Finally block closes all five writers on every exit from this Try, including
            ' each Exit Sub inside it, so an aborted run still releases the files even though
            ' ediEnding stays False.
            Try

            '거래명세
            MQ = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak) AS gttoyak, "
            ' Totals for the header record: each SUM adds the four per-type columns of the gt
            ' table for the current saup and weibgu, giving one aggregate row.
            MQ += vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu) AS gtilsu, "
            MQ += vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt) AS gtcnt, "
            MQ += vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong) AS gtchong, "
            MQ += vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon) AS gtbon, "
            MQ += vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung) AS gtchung, "
            MQ += vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum) AS gtkikum, "
            MQ += vbCrLf & " SUM(gt_sang) AS gtsang, "
            MQ += vbCrLf & " SUM(gt_chachung) AS gtchachung "
            MQ += vbCrLf & " FROM gt" + deR.dbGFile + "  "
            MQ += vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
            MQ += vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "

            myDt = My_SELECT(myCon, MQ, deR.dbGDbName)

            ' An aggregate query over no matching rows still returns one row with NULL sums, so
            ' the IsDBNull check on gtcnt is what actually detects an empty batch.
            If myDt.Rows.Count = 0 OrElse IsDBNull(myDt.Rows(0)("gtcnt")) Then
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                myDt = Nothing
                Exit Sub
            End If
            Dim myDr() As DataRow = myDt.Select

            Buffer = ""

            ' The header carries six form slots; each starts blank with right-aligned zero counts
            ' and amounts (RSet("0", 6) gives five spaces and "0"), and only slot 1 is filled
            ' below, so slots 2 to 6 are written with these defaults.
            ReDim Preserve M0101V070.M0101SF(6)
            For i = 1 To 6
                M0101V070.M0101SF(i).HyungTae = ""
                M0101V070.M0101SF(i).Gensu = RSet("0", 6)
                M0101V070.M0101SF(i).Chung = RSet("0", 12)
            Next

            ' The header record is assembled field by field, each value passed through HLeft with
            ' its column width; Version and MVersion both take SaveVer.
            M0101V070.Version = SaveVer
            Buffer = HLeft(M0101V070.Version, 3, False)

            M0101V070.MVersion = SaveVer
            Buffer &= HLeft(M0101V070.MVersion, 3, False)

            M0101V070.ChungguNO = Trim(sBuffer)
            Buffer &= HLeft(M0101V070.ChungguNO, 10, False)

            Select Case UCase(deR.dbGubun)
                Case "S"
                    M0101V070.Seosikno = "M110"
                Case "F"
                    M0101V070.Seosikno = "M120"
            End Select
            Buffer &= HLeft(M0101V070.Seosikno, 4, False)

            M0101V070.Yoyangkiho = Yoyangkiho
            Buffer &= HLeft(M0101V070.Yoyangkiho, 7, False)

            M0101V070.SusinSite = "2"
            Buffer &= HLeft(M0101V070.SusinSite, 1, False)

            Select Case UCase(deR.dbGubun)
                Case "S"
                    M0101V070.sjGubun = "1"
                Case "F"
                    M0101V070.sjGubun = "2"
            End Select
            Buffer &= HLeft(M0101V070.sjGubun, 1, False)

            M0101V070.Chunggu = deR.dbChunggu
            Buffer &= HLeft(M0101V070.Chunggu, 1, False)

            M0101V070.Jinym = Trim(deR.dbYm)
            Buffer &= HLeft(M0101V070.Jinym, 6, False)

            M0101V070.Chungymd = Trim(deR.dbCymd)
            Buffer &= HLeft(M0101V070.Chungymd, 8, False)

            ' Slot 1 gets form type "5" when dbWeibgu is "1" and "6" otherwise; the count and
            ' claim amount are the same gtcnt and gtChung sums in both cases.
            If Trim(deR.dbWeibgu) = "1" Then

                M0101V070.M0101SF(1).HyungTae = "5"
                M0101V070.M0101SF(1).Gensu = RSet(myDr(0)("gtcnt"), 6)
                M0101V070.M0101SF(1).Chung = RSet(myDr(0)("gtChung"), 12)

            Else

                M0101V070.M0101SF(1).HyungTae = "6"
                M0101V070.M0101SF(1).Gensu = RSet(myDr(0)("gtcnt"), 6)
                M0101V070.M0101SF(1).Chung = RSet(myDr(0)("gtChung"), 12)

            End If

            For i = 1 To 6
                Buffer &= HLeft(M0101V070.M0101SF(i).HyungTae, 1, False)
                Buffer &= HLeft(M0101V070.M0101SF(i).Gensu, 6, False)
                Buffer &= HLeft(M0101V070.M0101SF(i).Chung, 12, False)

            Next

            ' Overall count and claim amount repeat the slot 1 values, since only one slot is ever
            ' filled.
            M0101V070.Gensu = myDr(0)("gtcnt")
            Buffer &= HLeft(M0101V070.Gensu, 6, False)

            M0101V070.Chung = myDr(0)("gtChung")
            Buffer &= HLeft(M0101V070.Chung, 12, False)

            ' Both names come from the wkSrec entry indexed by the current saup.
            M0101V070.Chungname = wkSrec(deR.dbSaup).Daepyo
            Buffer &= HLeft(M0101V070.Chungname, 20, False)

            M0101V070.Damdang = wkSrec(deR.dbSaup).ChungName
            Buffer &= HLeft(M0101V070.Damdang, 20, False)

            ' A missing dbChamgo writes Chr(0) into the 1750-wide note field instead of the text.
            If deR.dbChamgo Is Nothing Then
                M0101V070.Chamgo = ""
                Buffer &= HLeft(Chr(0), 1750, False)
            Else
                M0101V070.Chamgo = deR.dbChamgo
                Buffer &= HLeft(M0101V070.Chamgo, 1750, False)
            End If

            myDt = Nothing


            ' The header is a single line; its writer is closed right away because nothing else
            ' goes into M010.1.
            myFile1.WriteLine(Buffer)

            myFile1.Close()

            Buffer = ""

            '개별전송파일

            MQ = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" + deR.dbGFile + " "
            ' Patient rows for the batch; the extra Decryptsql column is returned under the alias
            ' gijumin, which the M021.1 record later decrypts with DecryptValue.
            MQ += vbCrLf & " WHERE gi_saup = '" & deR.dbSaup & "' "
            MQ += vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "

            ' Row order is chosen by a string comparison on dbYm: from the threshold month onward
            ' rows sort by gi_jy and chart, while earlier months sort first by gi_sutak and
            ' gi_saupkiho. This order is the order of records in all four detail files.
            If Trim(deR.dbYm) >= "200505" Then
                MQ += vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
            Else
                MQ += vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
            End If

            myDt1 = My_SELECT(myCon, MQ, deR.dbGDbName)

            If myDt1.Rows.Count = 0 Then
                Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
                myDt1 = Nothing
                Exit Sub
            End If

            ' Row count kept for the progress percentage, because myDt1 is reassigned inside the
            ' loop.
            LastRowCount = myDt1.Rows.Count
            k = 0

            ' For Each evaluates myDt1.Rows once, so reassigning myDt1 to the per-row detail
            ' queries below does not change which rows this loop walks.
            For Each dRow As System.Data.DataRow In myDt1.Rows

                ' DoEvents keeps the form responsive and lets subFormEnd be set; when it is, the
                ' method leaves with ediEnding still False and partly written files.
                Application.DoEvents()

                If _frmChungGu.subFormEnd = True Then Exit Sub


                '치료사항
                k += 1

                '처방전

                myQ = " SELECT * FROM gs" + deR.dbGFile + " "
                ' Diagnoses for the current patient row, matched on saup, weibgu, chart, yuhyung,
                ' ackgubun and the row's gi_dup, ordered by gs_skgubun then gs_dup so the first
                ' row becomes the primary diagnosis.
                myQ += " WHERE gs_saup = '" & Trim(dRow("gi_saup") & "") & "' "
                myQ += " AND gs_weibgu = '" & Trim(dRow("gi_weibgu") & "") & "' "
                myQ += " AND gs_chart = '" & Trim(dRow("gi_chart") & "") & "' "
                myQ += " AND gs_yuhyung = '" & Trim(dRow("gi_yuhyung") & "") & "' "
                myQ += " AND gs_ackgubun = '" & Trim(dRow("gi_ackgubun") & "") & "' "
                myQ += " AND gs_gidup = " & dRow("gi_dup") & " "
                myQ += " ORDER BY gs_skgubun ASC, gs_dup ASC "

                myDt1 = My_SELECT(myCon, myQ, deR.dbGDbName)

                ' A patient row without any diagnosis stops the whole run; later code reads
                ' Sangbyung(1), so at least one entry is required.
                If myDt1.Rows.Count = 0 Then
                    Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                    myDt1 = Nothing
                    myDt = Nothing
                    Exit Sub
                End If

                ' Both arrays start with an unused element 0 and are filled from index 1, which is
                ' why the loops below run from 1 to UBound.
                Dim Gwamok() As String = Nothing
                Dim Sangbyung() As Sangbyung = Nothing
                ReDim Preserve Gwamok(0)
                ReDim Preserve Sangbyung(0)

                m = 0
                For Each dRow1 As DataRow In myDt1.Rows
                    Application.DoEvents()

                    If _frmChungGu.subFormEnd = True Then Exit Sub

                    m += 1
                    ' At most 30 diagnoses are kept per patient; any further rows are ignored, so
                    ' M021.2 gets at most 30 lines per patient.
                    If m > 30 Then Exit For

                    ReDim Preserve Sangbyung(m)
                    With Sangbyung(m)

                        ' Dots are removed from the code before it is fitted to six characters.
                        .skCode = HLeft(Replace(Trim(dRow1("gs_skcode") & ""), ".", ""), 6, False)
                        .Specialcode = Trim(dRow1("gs_specialcode") & "")
                        .Sanghae = Trim(dRow1("gs_sanghae") & "")

                        ' The first diagnosis in sort order is marked "1" and every later one "2",
                        ' regardless of the stored gs_skgubun.
                        If m = 1 Then
                            .skGubun = "1"
                        Else
                            .skGubun = "2"
                        End If

                        .Susul = Trim(dRow1("gs_susul") & "")

                        .Kwamok = Trim(dRow1("gs_kwamok") & "")
                        .Skymd = Trim(dRow1("gs_ymd") & "")

                        ' The two route columns are concatenated into a single value.
                        .Gyungro = Trim(dRow1("gs_chakgyungro") & "") + Trim(dRow1("gs_ibgyungro") & "")

                        .Result = sanjaeResultSeek(Trim(dRow1("gs_result") & ""))

                        .skMyung = Trim(dRow1("gs_etc3") & "")
                        ' When gs_etc3 is blank, the name is looked up from the code and date
                        ' through SkMyungSeek and cut to 70.
                        If Trim(.skMyung) = "" Then
                            .skMyung = GetStr(HLeft(SkMyungSeek(.skCode, .Skymd), 70, False), 0)
                        End If

                        ' Gwamok collects each distinct Kwamok once; a linear search against
                        ' indexes 1 to UBound decides whether the value is appended.
                        SBEqualCheck = False
                        For n = 1 To UBound(Gwamok)
                            If Trim(Gwamok(n)) = Trim(.Kwamok) Then
                                SBEqualCheck = True
                                Exit For
                            End If
                        Next
                        If SBEqualCheck = False Then
                            n = UBound(Gwamok) + 1
                            ReDim Preserve Gwamok(n)
                            Gwamok(n) = .Kwamok
                        End If

                    End With

                Next

                myDt1 = Nothing

                '표3전송
                Buffer = ""

                ' One M021.1 record per patient row, starting with the batch claim number.
                M0211V071.ChungguNO = Trim(sBuffer)
                Buffer = HLeft(M0211V071.ChungguNO, 10, False)

                ' Example: gi_ilyun 42 becomes "00042"; this same five-digit value links the
                ' patient's lines in M021.2 to M021.4.
                M0211V071.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                Buffer &= HLeft(M0211V071.Ilyun, 5, False)

                Select Case UCase(deR.dbGubun)
                    Case "S"
                        M0211V071.Seosikno = "M312"
                    Case "F"
                        M0211V071.Seosikno = "M322"
                End Select

                Buffer &= HLeft(M0211V071.Seosikno, 4, False)

                M0211V071.Yoyangkiho = Yoyangkiho
                Buffer &= HLeft(M0211V071.Yoyangkiho, 7, False)

                Select Case UCase(deR.dbGubun)
                    Case "S"
                        M0211V071.sjGubun = "1"
                    Case "F"
                        M0211V071.sjGubun = "2"
                End Select
                Buffer &= HLeft(M0211V071.sjGubun, 1, False)

                M0211V071.Chunggu = deR.dbChunggu

                ' Only Chunggu "1" or "2" fills the reference fields: Jupsuno prefers a non-blank
                ' gi_etc3 over gi_jupsuno, Myungilyun is five digits, and Sayu is taken only for
                ' "1". For any other value, Chunggu itself and all three fields are written blank.
                Select Case Trim(deR.dbChunggu)
                    Case "1", "2"

                        M0211V071.Jupsuno = If(Trim(dRow("gi_etc3") & "") <> "", Trim(dRow("gi_etc3") & ""), Trim(dRow("gi_jupsuno") & ""))

                        M0211V071.Myungilyun = Format(Val(dRow("gi_beforeilyun")), "00000")

                        M0211V071.Sayu = ""

                        If Trim(deR.dbChunggu) = "1" Then
                            M0211V071.Sayu = Trim(dRow("gi_sayu") & "")
                        End If

                    Case Else

                        M0211V071.Chunggu = ""
                        M0211V071.Jupsuno = ""
                        M0211V071.Myungilyun = ""
                        M0211V071.Sayu = ""

                End Select

                Buffer &= HLeft(M0211V071.Chunggu, 1, False)

                Buffer &= HLeft(M0211V071.Jupsuno, 15, False)

                Buffer &= HLeft(M0211V071.Myungilyun, 5, False)

                Buffer &= HLeft(M0211V071.Sayu, 4, False)

                M0211V071.Suname = Trim(dRow("gi_suname") & "")
                Buffer &= HLeft(M0211V071.Suname, 60, False)

                ' The decrypted value has its hyphens removed so it fits the 13-wide field;
                ' gi_enctype is passed along to DecryptValue.
                M0211V071.Jumin = Replace(DecryptValue(Trim(dRow("gijumin") & ""), Trim(dRow("gi_enctype") & "")), "-", "")
                Buffer &= HLeft(M0211V071.Jumin, 13, False)

                ' Sagoymd and Upchemyung are taken from gi_gongjeno and gi_simsachasu as shown.
                M0211V071.Sagoymd = Trim(dRow("gi_gongjeno") & "")
                Buffer &= HLeft(M0211V071.Sagoymd, 8, False)

                M0211V071.Upchemyung = Trim(dRow("gi_simsachasu") & "")
                Buffer &= HLeft(M0211V071.Upchemyung, 35, False)

                ' The subject code is the constant "80" for every record, not the per-diagnosis
                ' Kwamok values.
                M0211V071.Kwamok = "80"
                Buffer &= HLeft(M0211V071.Kwamok, 2, False)

                M0211V071.Gaesiil = Trim(dRow("gi_Ibymd") & "")
                Buffer &= HLeft(M0211V071.Gaesiil, 8, False)

                ' Start and end dates are concatenated, eight characters each, into the 16-wide
                ' period field.
                M0211V071.JinryoGigan = Trim(dRow("gi_chymd") & "") & Trim(dRow("gi_teymd") & "")
                Buffer &= HLeft(M0211V071.JinryoGigan, 16, False)

                M0211V071.Ilsu = Format(Val(dRow("gi_ilsu")), "000")
                Buffer &= HLeft(M0211V071.Ilsu, 3, False)

                M0211V071.ToyakIlsu = Format(Val(dRow("gi_kigan")), "000")
                Buffer &= HLeft(M0211V071.ToyakIlsu, 3, False)

                M0211V071.Naewonil = Trim(dRow("gi_naewonil") & "")
                ' Every "9" in the visit string becomes "1", e.g. "0901" becomes "0101".
                M0211V071.Naewonil = Replace(M0211V071.Naewonil, "9", "1")
                Buffer &= HLeft(M0211V071.Naewonil, 31, False)

                ' The intensive-care fields are always written empty with a day count of "0".
                M0211V071.ICUGigan = ""
                Buffer &= HLeft(M0211V071.ICUGigan, 16, False)

                M0211V071.ICUIlsu = "0"
                Buffer &= HLeft(M0211V071.ICUIlsu, 3, False)

                ' gi_etc2 is mapped to a two-digit code that depends on dbWeibgu. For example, "3"
                ' gives "10" when dbWeibgu is "1" and "11" otherwise. "9" gives "12" in both
                ' branches, and an unlisted value gives "01" or "02".
                If Trim(deR.dbWeibgu) = "1" Then
                    Select Case Trim(dRow("gi_etc2") & "")
                        Case "1"
                            M0211V071.JinryoGu = "06"
                        Case "2"
                            M0211V071.JinryoGu = "12"
                        Case "3"
                            M0211V071.JinryoGu = "10"
                        Case "4"
                            M0211V071.JinryoGu = "08"
                        Case "5"
                            M0211V071.JinryoGu = "14"
                        Case "6"
                            M0211V071.JinryoGu = "16"
                        Case "7"
                            M0211V071.JinryoGu = "18"
                        Case "9"
                            M0211V071.JinryoGu = "12"
                        Case "A"
                            M0211V071.JinryoGu = "13"
                        Case Else
                            M0211V071.JinryoGu = "01"
                    End Select
                Else
                    Select Case Trim(dRow("gi_etc2") & "")
                        Case "1"
                            M0211V071.JinryoGu = "07"
                        Case "2"
                            M0211V071.JinryoGu = "13"
                        Case "3"
                            M0211V071.JinryoGu = "11"
                        Case "4"
                            M0211V071.JinryoGu = "09"
                        Case "5"
                            M0211V071.JinryoGu = "15"
                        Case "6"
                            M0211V071.JinryoGu = "17"
                        Case "7"
                            M0211V071.JinryoGu = "19"
                        Case "9"
                            M0211V071.JinryoGu = "12"
                        Case "A"
                            M0211V071.JinryoGu = "14"
                        Case Else
                            M0211V071.JinryoGu = "02"
                    End Select
                End If

                Buffer &= HLeft(M0211V071.JinryoGu, 2, False)

                ' The result code comes from the first diagnosis only.
                M0211V071.Kyulkwa = Sangbyung(1).Result
                Buffer &= HLeft(M0211V071.Kyulkwa, 1, False)

                M0211V071.gRange = ""
                Buffer &= HLeft(M0211V071.gRange, 2, False)

                ' Amounts and the rate are copied from the gi row as they are, with HLeft fitting
                ' each to its width.
                M0211V071.Hap1 = dRow("gi_1hap")
                Buffer &= HLeft(M0211V071.Hap1, 10, False)

                M0211V071.Hap2 = dRow("gi_2hap")
                Buffer &= HLeft(M0211V071.Hap2, 10, False)

                M0211V071.Chung = dRow("gi_chung")
                Buffer &= HLeft(M0211V071.Chung, 10, False)

                M0211V071.gasanYul = dRow("gi_gasanyul")
                Buffer &= HLeft(M0211V071.gasanYul, 3, False)

                ' The M021.1 record is written before the patient's diagnosis, item and note lines
                ' go to the other three files.
                myFile2.WriteLine(Buffer)

                '표4

                For m = 1 To UBound(Sangbyung)

                    ' One M021.2 line per kept diagnosis, keyed by claim number and the five-digit
                    ' Ilyun.
                    Buffer = ""

                    M0212V070.ChungguNO = Trim(sBuffer)
                    Buffer = HLeft(M0212V070.ChungguNO, 10, False)

                    M0212V070.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                    Buffer &= HLeft(M0212V070.Ilyun, 5, False)

                    M0212V070.skGubun = Sangbyung(m).skGubun
                    Buffer &= HLeft(M0212V070.skGubun, 1, False)

                    M0212V070.skCode = Trim(Sangbyung(m).skCode)
                    Buffer &= HLeft(M0212V070.skCode, 6, False)

                    myFile3.WriteLine(Buffer)

                Next

                '표5

                '명세서

                myQ = " SELECT * FROM gn" + deR.dbGFile + " "
                ' Item lines for the same patient key, excluding rows with gn_yakgu "0", ordered
                ' by the two code columns then gn_dup. A patient with no item lines simply adds
                ' nothing to M021.3.
                myQ += " WHERE gn_saup = '" & dRow("gi_saup") & "" & "' "
                myQ += " AND gn_weibgu = '" & dRow("gi_weibgu") & "" & "'  "
                myQ += " AND gn_chart = '" & dRow("gi_chart") & "" & "' "
                myQ += " AND gn_yuhyung = '" & dRow("gi_yuhyung") & "" & "' "
                myQ += " AND gn_ackgubun = '" & dRow("gi_ackgubun") & "" & "' "
                myQ += " AND gn_gidup = " & dRow("gi_dup") & " "
                myQ += " AND gn_yakgu <> '0' "
                myQ += " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "

                myDt1 = My_SELECT(myCon, myQ, deR.dbGDbName)

                If myDt1.Rows.Count > 0 Then

                    For Each dRow1 As DataRow In myDt1.Rows

                        Application.DoEvents()

                        If _frmChungGu.subFormEnd = True Then Exit Sub

                        Buffer = ""

                        M0213V070.ChungguNO = Trim(sBuffer)
                        Buffer = HLeft(M0213V070.ChungguNO, 10, False)

                        M0213V070.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                        Buffer &= HLeft(M0213V070.Ilyun, 5, False)

                        M0213V070.hCode = Trim(dRow1("gn_ehcode") & "")
                        Buffer &= HLeft(M0213V070.hCode, 2, False)

                        M0213V070.mCode = Trim(dRow1("gn_emcode") & "")
                        Buffer &= HLeft(M0213V070.mCode, 2, False)

                        ' gn_dup becomes the four-digit line number, e.g. 3 becomes "0003".
                        M0213V070.LineNO = Format(Val(dRow1("gn_dup")), "0000")
                        Buffer &= HLeft(M0213V070.LineNO, 4, False)

                        M0213V070.Yakgu = Trim(dRow1("gn_yakgu") & "")
                        Buffer &= HLeft(M0213V070.Yakgu, 1, False)

                        M0213V070.yCode = Trim(dRow1("gn_ycode") & "")
                        Buffer &= HLeft(M0213V070.yCode, 9, False)

                        M0213V070.Myung = GetStr(HLeft(Trim(dRow1("gn_myung") & ""), 70, False), 0)
                        Buffer &= HLeft(M0213V070.Myung, 70, False)

                        M0213V070.Gigan = Trim(dRow1("gn_symd") & "") + Trim(dRow1("gn_eymd") & "")
                        Buffer &= HLeft(M0213V070.Gigan, 16, False)

                        M0213V070.Gasan = Trim(dRow1("gn_gasangu") & "")
                        Buffer &= HLeft(M0213V070.Gasan, 1, False)

                        ' A string comparison against "072" picks the layout. At "072" or later,
                        ' 1234.5 formats as "0000001234.50" and, without the dot, becomes the
                        ' 12-wide "000000123450". Likewise an Ilto of 1.5 becomes "000015000" (9
                        ' wide). Older versions use 10 and 7 widths.
                        If Trim(SaveVer) >= "072" Then

                            M0213V070.Danga = Replace(Format(Val(dRow1("gn_danga")), "0000000000.00"), ".", "")
                            Buffer &= HLeft(M0213V070.Danga, 12, False)

                            M0213V070.Ilto = Replace(Format(Val(dRow1("gn_ilto")), "00000.0000"), ".", "")
                            Buffer &= HLeft(M0213V070.Ilto, 9, False)

                        Else

                            M0213V070.Danga = Replace(Format(Val(dRow1("gn_danga")), "00000000.00"), ".", "")
                            Buffer &= HLeft(M0213V070.Danga, 10, False)

                            M0213V070.Ilto = Replace(Format(Val(dRow1("gn_ilto")), "00000.00"), ".", "")
                            Buffer &= HLeft(M0213V070.Ilto, 7, False)

                        End If

                        ' Total count and amount are formatted directly from the columns with zero
                        ' padding to three and ten digits.
                        M0213V070.Chongto = Format(dRow1("gn_chongto"), "000")
                        Buffer &= HLeft(M0213V070.Chongto, 3, False)

                        M0213V070.Kumak = Format(dRow1("gn_kumak"), "0000000000")
                        Buffer &= HLeft(M0213V070.Kumak, 10, False)

                        myFile4.WriteLine(Buffer)

                    Next

                End If

                myDt1 = Nothing

                '표6

                myQ = " SELECT * FROM gc" + deR.dbGFile + " "
                ' Note lines for the same patient key, ordered by type, gc_etc1, linked line
                ' number, code and gc_dup; none found means no M021.4 lines for this patient.
                myQ += " WHERE gc_saup = '" & dRow("gi_saup") & "' "
                myQ += " AND gc_weibgu = '" & dRow("gi_weibgu") & "' "
                myQ += " AND gc_chart = '" & dRow("gi_chart") & "' "
                myQ += " AND gc_yuhyung = '" & dRow("gi_yuhyung") & "' "
                myQ += " AND gc_ackgubun = '" & dRow("gi_ackgubun") & "' "
                myQ += " AND gc_gidup = " & dRow("gi_dup") & " "
                myQ += " ORDER BY gc_spgubun ASC, gc_etc1 ASC, gc_gndup ASC, gc_spcode ASC, gc_dup ASC "

                myDt1 = My_SELECT(myCon, myQ, deR.dbGDbName)

                If myDt1.Rows.Count > 0 Then

                    For Each dRow1 As DataRow In myDt1.Rows

                        Application.DoEvents()
                        If _frmChungGu.subFormEnd = True Then Exit Sub

                        Buffer = ""

                        M0214V070.ChungguNO = Trim(sBuffer)
                        Buffer = HLeft(M0214V070.ChungguNO, 10, False)

                        M0214V070.Ilyun = Format(Val(dRow("gi_ilyun")), "00000")
                        Buffer &= HLeft(M0214V070.Ilyun, 5, False)

                        M0214V070.spGubun = Trim(dRow1("gc_spgubun") & "")
                        Buffer &= HLeft(M0214V070.spGubun, 1, False)

                        ' The line number stays "0000" unless the note type is "2" or "3", in
                        ' which case it takes the four-digit gc_gndup.
                        M0214V070.LineNO = "0000"
                        If Trim(M0214V070.spGubun) = "2" Or Trim(M0214V070.spGubun) = "3" Then
                            M0214V070.LineNO = Format(Val(dRow1("gc_gndup")), "0000")
                        End If
                        Buffer &= HLeft(M0214V070.LineNO, 4, False)

                        M0214V070.spCode = Trim(dRow1("gc_spcode") & "")
                        Buffer &= HLeft(M0214V070.spCode, 5, False)

                        ' Line breaks in the note are replaced by spaces so each note stays on the
                        ' single line WriteLine produces; the text is then fitted to 700.
                        M0214V070.Chamgo = GetStr(HLeft(Replace(Trim(dRow1("gc_chamgo") & ""), vbCrLf, " "), 700, False), 0)
                        Buffer &= HLeft(M0214V070.Chamgo, 700, False)

                        myFile5.WriteLine(Buffer)

                    Next

                End If

                myDt1 = Nothing

                ' Example: after the third of eight rows, 3 / 8 * 100 = 37.5, which CLng rounds to
                ' 38, shown as "38%".
                cBar.ProgressText = CLng((k / LastRowCount) * 100) & "%"

            Next

            myDt = Nothing

            ' The detail writers are closed here so their buffered text is flushed before the
            ' files are read back for chasuR.
            myFile2.Close()
            myFile3.Close()
            myFile4.Close()
            myFile5.Close()

            If BaseListData.산재API연동.사용 Then
                ' Each Content is filled from the file whose name was stored in the same slot
                ' earlier; slots 2 and 7 keep an empty name and no content.
                chasuR.samR(1).Content = clsCalcModule.samfileToString(fileName1)  ' M010.1
                chasuR.samR(3).Content = clsCalcModule.samfileToString(fileName2)  ' M021.1
                chasuR.samR(4).Content = clsCalcModule.samfileToString(fileName3)  ' M021.2
                chasuR.samR(5).Content = clsCalcModule.samfileToString(fileName4)  ' M021.3
                chasuR.samR(6).Content = clsCalcModule.samfileToString(fileName5)  ' M021.4
            End If

            ' Reached only after every patient row and all five files were completed.
            ediEnding = True

            Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")

            Finally
                ' Runs on success and on every early exit from the Try, closing each writer
                ' including those already closed above.
                myFile1.Close()
                myFile2.Close()
                myFile3.Close()
                myFile4.Close()
                myFile5.Close()
            End Try

        End If

        ' Also reached directly when IlyunAdd_Han returns False, in which case no file is created
        ' and ediEnding stays False.
        Exit Sub

    End Sub

#End Region


End Class
