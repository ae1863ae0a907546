Imports cspModCommon.modCommon
Imports cspCalculateStructure

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the DRG EDI send files from the gt, gi, gs, gn and gc tables named by deR.dbGFile. It
    ''' first writes one H010 header line from totals over gt. It then loops over gi rows, and for
    ''' each row appends records to D020.1 through D020.5, taking detail rows from gs, gn and gc.
    ''' ediEnding is ByRef and reports to the caller whether every gi row was written; any early
    ''' exit leaves it False.
    ''' </summary>
    Private Sub V087DrgReady(ByVal SAMVersion As String, ByVal Yoyangkiho As String, Optional ByRef ediEnding As Boolean = False)
        Dim sql As String
        Dim sql2 As String
        Dim myDataSet As DataTable
        Dim myDataSet2 As DataTable
        Dim myRecordCount As Long
        Dim strData As Object
        Dim hrc As New modEDIStructure.H010V087
        Dim d20 As New modEDIStructure.D0201V087
        Dim D020s2 As New modEDIStructure.D0202V086
        Dim D0203v60 As New modEDIStructure.D0203V060
        Dim D0204v60 As New modEDIStructure.D0204V060
        Dim D0205V86 As New modEDIStructure.D0205V086
        Dim FILE04 As String, FILE04_2 As String, FILE04_3 As String, FILE04_4 As String, FILE04_5 As String
        Dim fs04 As System.IO.StreamWriter, fs04_2 As System.IO.StreamWriter, fs04_3 As System.IO.StreamWriter, fs04_4 As System.IO.StreamWriter, fs04_5 As System.IO.StreamWriter
        Dim rowCount As Long
        Dim k As Integer
        Dim sang() As modEDIStructure.SangV086
        Dim strSehCode As String
        Dim AddAmt As Double
        Dim SangAmt As Integer
        Dim ChogiAmt As Double
        Dim strSebu As String
        Dim strGunsu As String

        Dim strChasuBuf As String
        Dim chasurec As New clsCalculateStructure.chasuRecord

        ' Reset first, so any Exit Sub or Return below leaves the caller with False.
        ediEnding = False

        ' IlyunAdd must report success before anything is written; on False nothing is produced
        ' and ediEnding stays False.
        If IlyunAdd("04", "") = False Then Exit Sub

        ErrLog2("ChungNoSave", False)
        ' The string ChungNoSave returns is the sequence part of the claim number. Every record
        ' type below rebuilds the same 10-character claim number from it.
        strChasuBuf = ChungNoSave("04", "", chasurec)
        ErrLog2("ChungNoSave==" & strChasuBuf, False)

        ' The "O" branch here and the BohumGubun choice in the header both key on deR.dbGubun, so
        ' the label and the header code agree.
        Select Case deR.dbGubun.ToUpper
            Case "O"
                lblinfo.Text = "DRG(보훈무자격자) EDI 준비작업"
            Case Else
                lblinfo.Text = "DRG EDI 준비작업"
        End Select
        ' A result starting with "N" stops the run before any file is opened; the text from the
        ' third character on is shown to the user.
        strGunsu = GunsuCheck("04", "")
        If Strings.Left(strGunsu, 1) = "N" Then
            Msg(Mid(strGunsu, 3), MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        cBar.IsRunning = True
        cBar.Visible = True
        ' ENCFileMaking runs before the H010 and D020 files are created in the same EDISendDir.
        Call ENCFileMaking(EDISendDir & "medlog.enc", deR.dbSiteID, deR.dbBuseoID, deR.dbTitle)

        '-- H010
        FILE04 = EDISendDir & "H010"
        ' False means the file is overwritten, not appended to. Every writer in this method uses
        ' the same ks_c_5601-1987 encoding for its fixed-width text.
        fs04 = New System.IO.StreamWriter(FILE04, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ' Each SUM adds up the five column groups of one kind, so the query yields one aggregate
        ' row scoped to the current gt_saup and gt_weibgu. The header reads only that row.
        sql = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak + gt_santoyak ) AS gttoyak, "
        sql = sql & vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu  + gt_sanilsu ) AS gtilsu, "
        sql = sql & vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt   + gt_sancnt ) AS gtcnt, "
        sql = sql & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ) AS gtchong, "
        sql = sql & vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon   + gt_sanbon ) AS gtbon, "
        sql = sql & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ) AS gtchung, "
        sql = sql & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ) AS gtkikum, "
        sql = sql & vbCrLf & " SUM(gt_sang) AS gtsang, "
        sql = sql & vbCrLf & " SUM(gt_chachung) AS gtchachung, "
        sql = sql & vbCrLf & " SUM(gt_chongkumak) AS gtchongkumak, "
        sql = sql & vbCrLf & " SUM(gt_bchung) AS gtbchung, SUM(gt_jiwon) AS gtjiwon, SUM(gt_achongkumak) AS gtachongkumak, SUM(gt_bhbonkumak) AS gtbhbonkumak, "
        sql = sql & vbCrLf & " SUM(gt_pchongkumak) AS gtpchongkumak, SUM(gt_pbonkumak) AS gtpbonkumak, SUM(gt_pchungkumak) AS gtpchungkumak, SUM(gt_pbchungkumak) AS gtpbchungkumak "
        sql = sql & vbCrLf & " FROM gt" & deR.dbGFile & "  "
        sql = sql & vbCrLf & " WHERE gt_saup = '" & deR.dbSaup & "' "
        sql = sql & vbCrLf & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        myDataSet = My_SELECT(myCon, sql, deR.dbGDbName)
        If myDataSet.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            myDataSet = Nothing
            Return
        End If
        ' strData is reused as the buffer for each output line and is emptied before every record.
        ' Fields are appended in layout order, each passed to HLeft with its width.
        strData = ""
        With hrc
            Dim rowTemp() As System.Data.DataRow = myDataSet.Select
            .Version = Trim(SAMVersion)
            strData = strData & HLeft(.Version, 3, False)
            .MVersion = Trim(SAMVersion)
            strData = strData & HLeft(.MVersion, 3, False)
            ' Claim number: the year-month, then "D", then the ChungNoSave value as three digits.
            ' For example, "7" becomes "D007", so a six-character year-month gives exactly the 10
            ' characters HLeft is told to use.
            .ChungguNO = deR.dbYm & "D" & Format(Val(strChasuBuf), "000")
            strData = strData & HLeft(.ChungguNO, 10, False)
            .Seosikno = "H010"
            strData = strData & HLeft(.Seosikno, 4, False)
            .Yoyangkiho = Yoyangkiho
            strData = strData & HLeft(.Yoyangkiho, 8, False)
            .SusinSite = "1"
            strData = strData & HLeft(.SusinSite, 1, False)
            Select Case deR.dbGubun.ToUpper
                Case "O"
                    .BohumGubun = "7"
                Case Else
                    .BohumGubun = "4"
            End Select
            strData = strData & HLeft(.BohumGubun, 1, False)
            .Chunggu = deR.dbChunggu
            ' A Chunggu of "0" is written as blank rather than as the digit.
            If Trim(.Chunggu) = "0" Then
                .Chunggu = ""
            End If
            strData = strData & HLeft(.Chunggu, 1, False)
            .WeekDanwi = deR.dbWeek
            strData = strData & HLeft(.WeekDanwi, 1, False)
            .JinryoGu = "1"
            strData = strData & HLeft(.JinryoGu, 1, False)
            .Jinryobunya = ""
            ' Jinryobunya stays blank unless WSREC.HanLocalYn is True; then it takes
            ' deR.dbDivision.
            If WSREC.HanLocalYn = True Then .Jinryobunya = Trim(deR.dbDivision)
            strData = strData & HLeft(.Jinryobunya, 1, False)
            .HyungTae = "1"
            strData = strData & HLeft(.HyungTae, 1, False)
            .Jinym = deR.dbYm
            strData = strData & HLeft(.Jinym, 6, False)
            ' Header counts and amounts are zero-padded: 42 gives "000042" in the 6-wide count
            ' field, and amounts use 12 digits.
            .Gensu = Format(Val(rowTemp(0).Item("gtcnt")), "000000")
            strData = strData & HLeft(.Gensu, 6, False)
            .Chong = Format(Val(rowTemp(0).Item("gtChong")), "000000000000")
            strData = strData & HLeft(.Chong, 12, False)
            .Bon = Format(Val(rowTemp(0).Item("gtBon")), "000000000000")
            strData = strData & HLeft(.Bon, 12, False)
            .Sang = Format(Val(rowTemp(0).Item("gtsang")), "000000000000")
            strData = strData & HLeft(.Sang, 12, False)

            .Chung = Format(Val(rowTemp(0).Item("gtChung")), "000000000000")
            strData = strData & HLeft(.Chung, 12, False)
            .Jiwon = Format(Val(rowTemp(0).Item("GtJiwon")), "000000000000")
            strData = strData & HLeft(.Jiwon, 12, False)
            .Kikum = Format(Val(rowTemp(0).Item("gtkikum")), "000000000000")
            strData = strData & HLeft(.Kikum, 12, False)
            .chongKumak = Format(Val(rowTemp(0).Item("gtchongkumak")), "000000000000")
            strData = strData & HLeft(.chongKumak, 12, False)
            .BChung = Format(Val(rowTemp(0).Item("gtbchung")), "000000000000")
            strData = strData & HLeft(.BChung, 12, False)

            .aChongKumak = Format(Val(rowTemp(0).Item("gtachongkumak")), "000000000000")
            strData = strData & HLeft(.aChongKumak, 12, False)
            .bhBonKumak = Format(Val(rowTemp(0).Item("gtbhbonkumak")), "000000000000")
            strData = strData & HLeft(.bhBonKumak, 12, False)
            .pChongKumak = Format(Val(rowTemp(0).Item("gtpchongkumak")), "000000000000")
            strData = strData & HLeft(.pChongKumak, 12, False)
            .pBonKumak = Format(Val(rowTemp(0).Item("gtpbonkumak")), "000000000000")
            strData = strData & HLeft(.pBonKumak, 12, False)
            .pChungKumak = Format(Val(rowTemp(0).Item("gtpchungkumak")), "000000000000")
            strData = strData & HLeft(.pChungKumak, 12, False)
            .pBChungKumak = Format(Val(rowTemp(0).Item("gtpbchungkumak")), "000000000000")
            strData = strData & HLeft(.pBChungKumak, 12, False)

            ' These four header fields are always written as zeros of their full widths.
            .Sililsu = "000000"
            strData = strData & HLeft(.Sililsu, 6, False)
            .Doctorcnt = "0000"
            strData = strData & HLeft(.Doctorcnt, 4, False)
            .Chajisu = "00000000"
            strData = strData & HLeft(.Chajisu, 8, False)
            .Chachung = "000000000000"
            strData = strData & HLeft(.Chachung, 12, False)
            .Chungymd = deR.dbCymd
            strData = strData & HLeft(.Chungymd, 8, False)
            ' The site settings come from WKSREC, indexed by deR.dbSaup converted to an integer,
            ' so dbSaup must be numeric.
            .Chungname = WKSREC(CInt(deR.dbSaup)).Daepyo
            strData = strData & HLeft(.Chungname, 20, False)
            .Damdang = WKSREC(CInt(deR.dbSaup)).ChungName
            strData = strData & HLeft(.Damdang, 20, False)
            ' Only the first six characters of the hyphen-stripped ChungJuminNo are kept, followed
            ' by seven zeros, giving the 13-character field.
            .Damdangjumin = HLeft(Replace(WKSREC(CInt(deR.dbSaup)).ChungJuminNo, "-", ""), 6, False) & "0000000"
            strData = strData & HLeft(.Damdangjumin, 13, False)
            ' The kSetup10 setting picks the source of the approval number: kSetup21 when it is
            ' "M", otherwise kSetup22.
            If Trim(WKSREC(CInt(deR.dbSaup)).kSetup10) = "M" Then
                .SeunginNo = WKSREC(CInt(deR.dbSaup)).kSetup21
            Else
                .SeunginNo = WKSREC(CInt(deR.dbSaup)).kSetup22
            End If
            strData = strData & HLeft(.SeunginNo, 35, False)
            .Daehang = Trim(WKSREC(CInt(deR.dbSaup)).kSetup1)
            strData = strData & HLeft(.Daehang, 5, False)
            ' When dbChamgo is Nothing, a null character is passed to HLeft at width 1750 in place
            ' of the note, so the line keeps its full length.
            If deR.dbChamgo Is Nothing Then
                .Chamgo = ""
                strData = strData & HLeft(vbNullChar, 1750, False)
            Else
                .Chamgo = deR.dbChamgo
                strData = strData & HLeft(.Chamgo, 1750, False)
            End If
        End With
        myDataSet = Nothing
        ' The header is one line, and its file is closed before any detail file is opened.
        fs04.WriteLine(strData)
        fs04.Close()

        strData = ""

        '-- D0203V060 상대가치점수계산이력(OK)
        sql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & deR.dbGFile & " "
        sql = sql & vbCrLf & " WHERE gi_saup = '" & deR.dbSaup & "' "
        sql = sql & vbCrLf & " AND gi_weibgu = '" & deR.dbWeibgu & "' "
        ' The year-month is compared as a string, which orders correctly for six-digit
        ' year-months. Earlier months also sort by gi_sutak and gi_saupkiho first.
        If Trim(deR.dbYm) >= "200505" Then
            sql = sql & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        Else
            sql = sql & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If
        myDataSet = My_SELECT(myCon, sql, deR.dbGDbName)
        ' With no gi rows the method returns before creating any D020 file.
        If myDataSet.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            myDataSet = Nothing
            Return
        End If
        myRecordCount = myDataSet.Rows.Count

        ' Each file holds one record type: .1 gets D0201, .2 gets D0202, .3 gets D0203, .4 gets
        ' D0204 and .5 gets D0205. All five stay open across the whole gi loop.
        FILE04 = EDISendDir & "D020.1"
        FILE04_2 = EDISendDir & "D020.2"
        FILE04_3 = EDISendDir & "D020.3"
        FILE04_4 = EDISendDir & "D020.4"
        FILE04_5 = EDISendDir & "D020.5"

        fs04 = New System.IO.StreamWriter(FILE04, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        fs04_2 = New System.IO.StreamWriter(FILE04_2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        fs04_3 = New System.IO.StreamWriter(FILE04_3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        fs04_4 = New System.IO.StreamWriter(FILE04_4, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        fs04_5 = New System.IO.StreamWriter(FILE04_5, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        rowCount = 0
        For Each iRow As DataRow In myDataSet.Rows
            ' DoEvents keeps the form responsive and lets _frmChungGu.subFormEnd become True
            ' during the run. Each loop checks it, closes all five writers and exits, leaving
            ' partly written files and ediEnding False.
            System.Windows.Forms.Application.DoEvents()
            If _frmChungGu.subFormEnd = True Then CloseWriters(fs04, fs04_2, fs04_3, fs04_4, fs04_5) : Exit Sub
            rowCount = rowCount + 1
            strData = ""
            ' Gets the gs rows for this gi row by its five key columns plus gi_dup. Ordering by
            ' gs_skgubun then gs_dup decides which row lands in sang(1).
            sql2 = " SELECT * FROM gs" & deR.dbGFile & " "
            sql2 = sql2 & vbCrLf & " WHERE gs_saup = '" & Trim(iRow("gi_saup") & "") & "' "
            sql2 = sql2 & vbCrLf & " AND gs_weibgu = '" & Trim(iRow("gi_weibgu") & "") & "' "
            sql2 = sql2 & vbCrLf & " AND gs_chart = '" & Trim(iRow("gi_chart") & "") & "' "
            sql2 = sql2 & vbCrLf & " AND gs_yuhyung = '" & Trim(iRow("gi_yuhyung") & "") & "' "
            sql2 = sql2 & vbCrLf & " AND gs_ackgubun = '" & Trim(iRow("gi_ackgubun") & "") & "' "
            sql2 = sql2 & vbCrLf & " AND gs_gidup = " & iRow("gi_dup") & " "
            sql2 = sql2 & vbCrLf & " ORDER BY gs_skgubun ASC, gs_dup ASC "
            myDataSet2 = My_SELECT(myCon, sql2, deR.dbGDbName)
            ' A gi row without gs rows aborts the whole run, because the D0201 and D0202 records
            ' below read sang(1).
            If myDataSet2.Rows.Count = 0 Then
                Msg("상병자료가 없습니다. 다시 검색 하세요..!!", MessageBoxButtons.OK, 1, "")
                myDataSet = Nothing
                myDataSet2 = Nothing
                CloseWriters(fs04, fs04_2, fs04_3, fs04_4, fs04_5)
                Return
            End If
            ' Slot 0 is never filled, so entries start at index 1. k caps the array at 11 entries;
            ' further gs rows are ignored.
            ReDim sang(0)
            k = 0
            For Each iRow2 As DataRow In myDataSet2.Rows
                System.Windows.Forms.Application.DoEvents()
                If _frmChungGu.subFormEnd = True Then CloseWriters(fs04, fs04_2, fs04_3, fs04_4, fs04_5) : Exit Sub
                k = k + 1
                If k > 11 Then
                    Exit For
                Else
                    ReDim Preserve sang(k)
                    ' Dots are removed from the code before it is cut to six characters.
                    sang(k).skCode = HLeft(Replace(Trim(iRow2("gs_skcode") & ""), ".", ""), 6, False)
                    sang(k).Specialcode = Trim(iRow2("gs_specialcode") & "")
                    sang(k).Sanghae = Trim(iRow2("gs_sanghae") & "")
                    sang(k).skGubun = Trim(iRow2("gs_skgubun") & "")
                    sang(k).Susul = Trim(iRow2("gs_susul") & "")
                    sang(k).Kwamok = Trim(iRow2("gs_kwamok") & "")
                    sang(k).Skymd = Trim(iRow2("gs_ymd") & "")
                    sang(k).Fill = ""
                    ' Gyungro joins two columns, and D0201 later reads position 1 as doLoad and
                    ' position 2 as IbLoad. The positions only line up when each column holds a
                    ' single character.
                    sang(k).Gyungro = Trim(iRow2("gs_chakgyungro") & "") & Trim(iRow2("gs_ibgyungro") & "")
                    sang(k).Result = Trim(iRow2("gs_result") & "")
                    sang(k).docType = Trim(iRow2("gs_etc1") & "")
                    sang(k).docMeonheo = Trim(iRow2("gs_etc2") & "")
                End If
            Next
            myDataSet2 = Nothing

            '-- D0201V087 드렉 상대가치총괄명세서 
            d20.ChungguNO = deR.dbYm & "D" & Format(Val(strChasuBuf), "000")
            strData = strData & HLeft(d20.ChungguNO, 10, False)
            d20.Ilyun = Format(Val(iRow("gi_ilyun")), "00000")
            strData = strData & HLeft(d20.Ilyun, 5, False)
            d20.Seosikno = "D020"
            strData = strData & HLeft(d20.Seosikno, 4, False)
            d20.Yoyangkiho = Yoyangkiho
            strData = strData & HLeft(d20.Yoyangkiho, 8, False)
            ' saupKiho and Jongbl are always blank in this record, but they are still padded to
            ' their widths to keep later fields in place.
            d20.saupKiho = ""
            strData = strData & HLeft(d20.saupKiho, 11, False)
            d20.Jongbl = ""
            strData = strData & HLeft(d20.Jongbl, 1, False)
            d20.Gongsang = Trim(iRow("gi_gongsangchk") & "")
            strData = strData & HLeft(d20.Gongsang, 1, False)

            ' The string comparison is True for any dbChunggu above "0". Then the receipt number
            ' prefers gi_etc3 over gi_jupsuno, and a reason is written only when dbChunggu is "1".
            If Trim(deR.dbChunggu) > "0" Then
                d20.Chunggu = deR.dbChunggu
                strData = strData & HLeft(d20.Chunggu, 1, False)
                d20.Jupsuno = If(Trim(iRow("gi_etc3") & "") <> "", Trim(iRow("gi_etc3") & ""), Trim(iRow("gi_jupsuno") & ""))
                strData = strData & HLeft(d20.Jupsuno, 7, False)
                d20.Myungilyun = Format(Val(iRow("gi_beforeilyun")), "00000")
                strData = strData & HLeft(d20.Myungilyun, 5, False)
                d20.Sayu = ""
                If Trim(deR.dbChunggu) = "1" Then '피보험자 청구
                    d20.Sayu = Trim(iRow("gi_sayu") & "")
                End If
                strData = strData & HLeft(d20.Sayu, 2, False)
            Else
                ' Otherwise the row's own gi_chunggu is used ("0" becomes blank), and the other
                ' three fields are written as blanks of widths 7, 5 and 2.
                d20.Chunggu = Trim(iRow("gi_chunggu") & "")
                If Trim(d20.Chunggu) = "0" Then d20.Chunggu = ""
                strData = strData & HLeft(d20.Chunggu, 1, False)
                d20.Jupsuno = ""
                strData = strData & HLeft(d20.Jupsuno, 7, False)
                d20.Myungilyun = ""
                strData = strData & HLeft(d20.Myungilyun, 5, False)
                d20.Sayu = ""
                strData = strData & HLeft(d20.Sayu, 2, False)
            End If
            d20.Piboname = Trim(iRow("gi_piboname") & "")
            strData = strData & HLeft(d20.Piboname, 20, False)
            d20.Jungno = Trim(iRow("gi_jungno") & "")
            strData = strData & HLeft(d20.Jungno, 20, False)
            d20.Suname = Trim(iRow("gi_suname") & "")
            strData = strData & HLeft(d20.Suname, 20, False)

            ' DecryptValue takes the gi_enctype of this row. Hyphens are removed so the value fits
            ' the 13-character field.
            d20.Jumin = Replace(DecryptValue(Trim(iRow("gijumin") & ""), Trim(iRow("gi_enctype") & "")), "-", "")
            strData = strData & HLeft(d20.Jumin, 13, False)
            ' The result and the two route characters come from sang(1), the first gs row in the
            ' query's order.
            d20.Result = sang(1).Result
            strData = strData & HLeft(d20.Result, 1, False)
            d20.Kigan = Format(Val(iRow("gi_kigan")), "000")
            strData = strData & HLeft(d20.Kigan, 3, False)
            d20.Ilsu = Format(Val(iRow("gi_ilsu")), "000")
            strData = strData & HLeft(d20.Ilsu, 3, False)
            d20.doLoad = Strings.Left(sang(1).Gyungro, 1)
            strData = strData & HLeft(d20.doLoad, 1, False)
            d20.IbLoad = Mid(sang(1).Gyungro, 2, 1)
            strData = strData & HLeft(d20.IbLoad, 1, False)
            ' When gi_etc9 is blank, the DRG code falls back to gi_machino. Sebu below falls back
            ' from gi_etc10 to gi_machiname in the same way.
            d20.drgCode = Trim(iRow("gi_etc9") & "")
            If Trim(d20.drgCode) = "" Then
                d20.drgCode = Trim(iRow("gi_machino") & "") '--c00219
            End If
            strData = strData & HLeft(d20.drgCode, 6, False)
            d20.Sebu = Trim(iRow("gi_etc10") & "")
            If Trim(d20.Sebu) = "" Then
                d20.Sebu = Trim(iRow("gi_machiname") & "") '--c00219
            End If
            strData = strData & HLeft(d20.Sebu, 25, False)


            ' D0201 amounts are 10 digits wide, where the header used 12.
            d20.Chong = Format(Val(iRow("gi_chong")), "0000000000")
            strData = strData & HLeft(d20.Chong, 10, False)
            d20.Bon = Format(Val(iRow("gi_bon")), "0000000000")
            strData = strData & HLeft(d20.Bon, 10, False)
            d20.Sang = "0000000000"
            ' Sang is filled from gi_daebulkum only when dbWeibgu is "1"; otherwise it stays ten
            ' zeros.
            If Trim(deR.dbWeibgu) = "1" Then '2013.01.10 추가
                d20.Sang = Format(Val(iRow("gi_daebulkum")), "0000000000")
            End If
            strData = strData & HLeft(d20.Sang, 10, False)
            d20.Chung = Format(Val(iRow("gi_chung")), "0000000000")
            strData = strData & HLeft(d20.Chung, 10, False)
            d20.Jiwon = Format(Val(iRow("gi_jiwon")), "0000000000")
            strData = strData & HLeft(d20.Jiwon, 10, False)
            d20.hChong = Format(Val(iRow("gi_mrichong")), "0000000000")
            strData = strData & HLeft(d20.hChong, 10, False)
            d20.Kikum = "0000000000"
            ' Kikum is filled only when both hold: the year-month meets the string threshold, and
            ' Gongsang is "F" in either case.
            If Trim(deR.dbYm) >= "200904" And d20.Gongsang.ToUpper = "F" Then '--A 2009년 09차~
                d20.Kikum = Format(Val(iRow("gi_jangkikum")), "0000000000")
            End If
            strData = strData & HLeft(d20.Kikum, 10, False)
            d20.Daebul = "0000000000"
            ' Daebul is already exactly ten characters, so it is appended without HLeft.
            strData = strData & d20.Daebul
            d20.AChong = Format(Val(iRow("gi_achong")), "0000000000")
            strData = strData & HLeft(d20.AChong, 10, False)
            d20.BChong = Format(Val(iRow("gi_bchong")), "0000000000")
            strData = strData & HLeft(d20.BChong, 10, False)
            d20.chongKumak = Format(Val(iRow("gi_chongkumak")), "0000000000")
            strData = strData & HLeft(d20.chongKumak, 10, False)
            d20.BChung = Format(Val(iRow("gi_bchung")), "0000000000")
            strData = strData & HLeft(d20.BChung, 10, False)
            d20.aChongKumak = Format(Val(iRow("gi_achongkumak")), "0000000000")
            strData = strData & HLeft(d20.aChongKumak, 10, False)
            d20.bhBonKumak = Format(Val(iRow("gi_bhbonkumak")), "0000000000")
            strData = strData & HLeft(d20.bhBonKumak, 10, False)
            d20.pChongKumak = Format(Val(iRow("gi_pchongkumak")), "0000000000")
            strData = strData & HLeft(d20.pChongKumak, 10, False)
            d20.pBonKumak = Format(Val(iRow("gi_pbonkumak")), "0000000000")
            strData = strData & HLeft(d20.pBonKumak, 10, False)
            d20.pChungKumak = Format(Val(iRow("gi_pchungkumak")), "0000000000")
            strData = strData & HLeft(d20.pChungKumak, 10, False)
            d20.pBChungKumak = Format(Val(iRow("gi_pbchungkumak")), "0000000000")
            strData = strData & HLeft(d20.pBChungKumak, 10, False)
            ' Exactly one D0201 line is written per gi row, in the order of the gi query.
            fs04.WriteLine(strData)

            '-- D0202V086 심사대상상병코드(OK)
            strData = ""
            ' D0202 carries the main diagnosis fields from sang(1), then nine 6-character slots
            ' for the codes in sang(2) to sang(10).
            D020s2.ChungguNO = deR.dbYm & "D" & Format(Val(strChasuBuf), "000")
            strData = strData & HLeft(D020s2.ChungguNO, 10, False)
            D020s2.Ilyun = Format(Val(iRow("gi_ilyun")), "00000")
            strData = strData & HLeft(D020s2.Ilyun, 5, False)
            D020s2.skCode = HLeft(sang(1).skCode, 6, False)
            strData = strData & HLeft(D020s2.skCode, 6, False)
            D020s2.Ymd = HLeft(sang(1).Skymd, 8, False)
            strData = strData & HLeft(D020s2.Ymd, 8, False)
            D020s2.Kwamok = HLeft(sang(1).Kwamok, 2, False)
            strData = strData & HLeft(D020s2.Kwamok, 2, False)
            D020s2.docType = Trim(sang(1).docType)
            strData = strData & HLeft(D020s2.docType, 1, False)
            D020s2.docMeonheo = Trim(sang(1).docMeonheo)
            strData = strData & HLeft(D020s2.docMeonheo, 10, False)

            ' Growing the array to index 11 guarantees that slots 2 to 10 exist even with fewer gs
            ' rows. For example, with three gs rows, sang(2) and sang(3) hold codes and slots 4 to
            ' 10 are empty entries passed through GetStr, so the slot area is always 54
            ' characters.
            ReDim Preserve sang(11)
            For k = 2 To 10
                strData = strData & HLeft(GetStr(sang(k).skCode, 0), 6, False)
            Next
            fs04_2.WriteLine(strData)

            '수가내역
            strData = ""
            ' Only gn rows with gn_yakgu '1' and one of six gn_hcode values are candidates. They
            ' are then filtered by code prefix below.
            sql2 = " SELECT * FROM gn" & deR.dbGFile & " "
            sql2 = sql2 & vbCrLf & " WHERE gn_saup = '" & iRow("gi_saup") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_weibgu = '" & iRow("gi_weibgu") & "" & "'  "
            sql2 = sql2 & vbCrLf & " AND gn_chart = '" & iRow("gi_chart") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_yuhyung = '" & iRow("gi_yuhyung") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_ackgubun = '" & iRow("gi_ackgubun") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_gidup = " & iRow("gi_dup") & " "
            sql2 = sql2 & vbCrLf & " AND ( gn_hcode = '04' OR gn_hcode = '05' OR gn_hcode = '06' OR gn_hcode = '08' OR gn_hcode = '09' OR gn_hcode = '10' ) "
            sql2 = sql2 & vbCrLf & " AND gn_yakgu = '1' "
            sql2 = sql2 & vbCrLf & " ORDER BY gn_ehcode ASC, gn_danga DESC, gn_yakgu ASC, gn_dup ASC "
            myDataSet2 = My_SELECT(myCon, sql2, deR.dbGDbName)
            If myDataSet2.Rows.Count > 0 Then
                ' k counts only the lines actually written, so LineNO runs 0001, 0002 and so on
                ' over kept rows. It does not follow gn_dup; if the first and third rows pass,
                ' they get 0001 and 0002.
                k = 0
                For Each iRow2 As DataRow In myDataSet2.Rows
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then CloseWriters(fs04, fs04_2, fs04_3, fs04_4, fs04_5) : Exit Sub
                    strSehCode = Trim(iRow2("gn_ehcode") & "")
                    ' Only the first five characters of gn_ycode are used for the prefix tests.
                    strSebu = Strings.Left(Trim(iRow2("gn_ycode") & ""), 5)
                    ' Rows whose gn_ehcode and prefix combination is not listed jump to
                    ' iRow2NextStep, so they write nothing and do not advance k.
                    Select Case Trim(strSehCode)
                        Case "04"
                            If UCase(Strings.Left(strSebu, 2)) = "KK" Or UCase(Strings.Left(strSebu, 1)) = "X" Then
                            Else
                                GoTo iRow2NextStep ' 장비시설별 세분류 분류
                            End If
                        Case "05"
                            Select Case UCase(Strings.Left(strSebu, 2))
                                Case "LA", "LB", "LY"
                                Case Else
                                    GoTo iRow2NextStep ' 장비시설별 세분류 분류
                            End Select
                        Case "06"
                            Select Case UCase(Strings.Left(strSebu, 2))
                                Case "MM"
                                    ' A "06" row with prefix "MM" is written under hCode "05", not
                                    ' "06".
                                    strSehCode = "05"
                                Case Else
                                    GoTo iRow2NextStep ' 장비시설별 세분류 분류
                            End Select
                        Case "08"
                            ' For "08", a numeric second character selects the single-letter test
                            ' (M through S), and a non-numeric one selects the two-letter list.
                            ' For example, "M1234" passes on "M", while "MY123" is checked at
                            ' Line08_Start and passes on "MY". An empty strSebu goes to the
                            ' two-letter test and is skipped.
                            If Not (IsNumeric(Mid(strSebu, 2, 1))) Then GoTo Line08_Start
                            Select Case UCase(Strings.Left(strSebu, 1)) ' 소치료재료의 세분류 코드
                                Case "M", "N", "O", "P", "Q", "R", "S"
                                Case Else
                                    GoTo iRow2NextStep
                            End Select
                            GoTo Line08_End
Line08_Start:
                            Select Case UCase(Strings.Left(strSebu, 2)) ' 대치료재료의 세분류 코드
                                Case "MY", "NA", "NC", "NX", "NY", "OA", "OB", "QA", "QX", "RA", "RB", "SA", "SB", "SC", "SY"
                                Case Else
                                    GoTo iRow2NextStep
                            End Select
Line08_End:
                        ' For "09", only prefixes starting with C, E or F are kept.
                        Case "09"
                            Select Case UCase(Strings.Left(strSebu, 1))
                                Case "C", "E", "F"
                                Case Else
                                    GoTo iRow2NextStep
                            End Select
                            GoTo Line09_End
                        Case "10"
                            Select Case UCase(Strings.Left(strSebu, 2))
                                Case "HA", "HD", "HE", "HF", "HX", "HZ"
                                Case Else
                                    GoTo iRow2NextStep
                            End Select
                        Case Else
                            GoTo iRow2NextStep
                    End Select
' Every row that survives the filter reaches this point and is written as one D0203 line.
Line09_End:


                    strData = ""
                    k = k + 1
                    D0203v60.ChungguNO = deR.dbYm & "D" & Format(Val(strChasuBuf), "000")
                    strData = strData & HLeft(D0203v60.ChungguNO, 10, False)
                    D0203v60.Ilyun = Format(Val(iRow("gi_ilyun")), "00000")
                    strData = strData & HLeft(D0203v60.Ilyun, 5, False)
                    D0203v60.hCode = Trim(strSehCode)
                    strData = strData & HLeft(D0203v60.hCode, 2, False)
                    D0203v60.LineNO = Format(Val(k), "0000")
                    strData = strData & HLeft(D0203v60.LineNO, 4, False)
                    ' The code is cut to five characters but placed in a 9-wide field.
                    D0203v60.Code = HLeft(Trim(iRow2("gn_ycode") & ""), 5, False)
                    strData = strData & HLeft(D0203v60.Code, 9, False)
                    fs04_3.WriteLine(strData)
' Target of every skip; the label sits just before Next, so a skipped row only moves the loop on.
iRow2NextStep:
                Next
            End If
            myDataSet2 = Nothing

            '-- D0204V60 상대가치행위료
            sql2 = " SELECT * FROM gc" & deR.dbGFile & " "
            sql2 = sql2 & vbCrLf & " WHERE gc_saup = '" & iRow("gi_saup") & "' "
            sql2 = sql2 & vbCrLf & " AND gc_weibgu = '" & iRow("gi_weibgu") & "' "
            sql2 = sql2 & vbCrLf & " AND gc_chart = '" & iRow("gi_chart") & "' "
            sql2 = sql2 & vbCrLf & " AND gc_yuhyung = '" & iRow("gi_yuhyung") & "' "
            sql2 = sql2 & vbCrLf & " AND gc_ackgubun = '" & iRow("gi_ackgubun") & "' "
            sql2 = sql2 & vbCrLf & " AND gc_gidup = " & iRow("gi_dup") & " "
            sql2 = sql2 & vbCrLf & " AND gc_spgubun = '1' "
            sql2 = sql2 & vbCrLf & " ORDER BY gc_spgubun ASC, gc_spcode ASC, gc_dup ASC "
            myDataSet2 = My_SELECT(myCon, sql2, deR.dbGDbName)
            If myDataSet2.Rows.Count > 0 Then
                For Each iRow2 As DataRow In myDataSet2.Rows
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then CloseWriters(fs04, fs04_2, fs04_3, fs04_4, fs04_5) : Exit Sub
                    strData = ""
                    D0204v60.ChungguNO = deR.dbYm & "D" & Format(Val(strChasuBuf), "000")
                    strData = strData & HLeft(D0204v60.ChungguNO, 10, False)
                    D0204v60.Ilyun = Format(Val(iRow("gi_ilyun")), "00000")
                    strData = strData & HLeft(D0204v60.Ilyun, 5, False)
                    D0204v60.spGubun = Trim(iRow2("gc_spgubun") & "")
                    strData = strData & HLeft(D0204v60.spGubun, 1, False)
                    ' LineNO is "0000" unless spGubun is "2", in which case it takes gc_gndup as
                    ' four digits.
                    D0204v60.LineNO = "0000"
                    If Trim(D0204v60.spGubun) = "2" Then
                        D0204v60.LineNO = Format(Val(iRow2("gc_gndup")), "0000")
                    End If
                    strData = strData & HLeft(D0204v60.LineNO, 4, False)
                    D0204v60.spCode = Trim(iRow2("gc_spcode") & "")
                    strData = strData & HLeft(D0204v60.spCode, 5, False)
                    ' Line breaks in the note are replaced by spaces, because each record must
                    ' stay on the single line WriteLine produces.
                    D0204v60.Chamgo = Replace(Trim(iRow2("gc_chamgo") & ""), vbCrLf, " ")
                    strData = strData & HLeft(D0204v60.Chamgo, 700, False)
                    fs04_4.WriteLine(strData)
                Next
            End If
            myDataSet2 = Nothing


            '-- gn table (비급여, 치료재료대 : ycode.Val(5자리), 일반 : ycode.Val(9자리)) 가 모두 있으면 데이터를 여기서 처리
            sql2 = " SELECT * FROM gn" & deR.dbGFile & " "
            sql2 = sql2 & vbCrLf & " WHERE gn_week = '" & iRow("gi_week") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_saup = '" & iRow("gi_saup") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_weibgu = '" & iRow("gi_weibgu") & "" & "'  "
            sql2 = sql2 & vbCrLf & " AND gn_chart = '" & iRow("gi_chart") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_yuhyung = '" & iRow("gi_yuhyung") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_ackgubun = '" & iRow("gi_ackgubun") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_inymd = '" & iRow("gi_inymd") & "" & "' "
            sql2 = sql2 & vbCrLf & " AND gn_gidup = " & iRow("gi_dup") & " "
            sql2 = sql2 & vbCrLf & " AND gn_yakgu <> '0' "
            ' The gn_hcode bound is a string comparison on two-digit codes. Gongsang "4" or "7"
            ' admits codes below "19"; other rows stop at "16".
            If Trim(d20.Gongsang) = "4" Or Trim(d20.Gongsang) = "7" Or Trim(d20.Jongbl) = "9" Then
                sql2 = sql2 & vbCrLf & " AND gn_hcode < '19' "
            Else
                sql2 = sql2 & vbCrLf & " AND gn_hcode <= '16' "
            End If

            sql2 = sql2 & vbCrLf & " ORDER BY gn_ehcode ASC, gn_emcode ASC, gn_dup ASC "
            myDataSet2 = My_SELECT(myCon, sql2, deR.dbGDbName)
            If myDataSet2.Rows.Count > 0 Then
                For Each iRow2 As DataRow In myDataSet2.Rows
                    System.Windows.Forms.Application.DoEvents()
                    If _frmChungGu.subFormEnd = True Then CloseWriters(fs04, fs04_2, fs04_3, fs04_4, fs04_5) : Exit Sub
                    strData = ""
                    D0205V86.ChungguNO = deR.dbYm & "D" & Format(Val(strChasuBuf), "000")
                    strData = strData & HLeft(D0205V86.ChungguNO, 10, False)
                    D0205V86.Ilyun = Format(Val(iRow("gi_ilyun")), "00000")
                    strData = strData & HLeft(D0205V86.Ilyun, 5, False)
                    ' A numeric gn_ehcode is normalized to two digits, so "4" becomes "04". A
                    ' non-numeric value is written as stored.
                    If IsNumeric(iRow2("gn_ehcode")) Then
                        D0205V86.hCode = Format(Val(Trim(iRow2("gn_ehcode") & "")), "00")
                    Else
                        D0205V86.hCode = iRow2("gn_ehcode")
                    End If
                    strData = strData & HLeft(D0205V86.hCode, 2, False)
                    D0205V86.mCode = Format(Val(Trim(iRow2("gn_emcode") & "")), "00")
                    strData = strData & HLeft(D0205V86.mCode, 2, False)
                    D0205V86.LineNO = Format(Val(iRow2("gn_dup")), "0000")
                    strData = strData & HLeft(D0205V86.LineNO, 4, False)
                    D0205V86.Yakgu = Trim(iRow2("gn_yakgu") & "")
                    strData = strData & HLeft(D0205V86.Yakgu, 1, False)
                    D0205V86.Code = Trim(iRow2("gn_ycode") & "")
                    strData = strData & HLeft(D0205V86.Code, 9, False)
                    ' SAMVersion is compared as a string. From "091" on, the unit price has ten
                    ' integer digits plus two decimals with the point removed (1234.5 gives
                    ' "000000123450", 12 wide); older versions use eight integer digits and 10
                    ' wide.
                    If UCase(SAMVersion) >= "091" Then
                        D0205V86.Danga = Replace(Format(Val(iRow2("gn_danga")), "0000000000.00"), ".", "")
                        strData = strData & HLeft(D0205V86.Danga, 12, False)
                    Else
                        D0205V86.Danga = Replace(Format(Val(iRow2("gn_danga")), "00000000.00"), ".", "")
                        strData = strData & HLeft(D0205V86.Danga, 10, False)
                    End If

                    ' These assignments convert the column values implicitly, so gn_ilto, gn_haesu
                    ' and gn_toyak must hold numbers.
                    AddAmt = iRow2("gn_ilto")
                    SangAmt = iRow2("gn_haesu")
                    ChogiAmt = iRow2("gn_toyak")
                    ' The defaults have the same shape as 1 formatted with the Ilto and hToyak
                    ' patterns below with the point removed: "0000100" and "000010000".
                    D0205V86.Ilto = "0000100"
                    D0205V86.hToyak = "000010000"
                    ' For yakgu 3 or 4, the code compares gn_toyak times gn_haesu with gn_ilto.
                    ' For example, with toyak 0.5, haesu 2 and ilto 3, the product 1 is less than
                    ' 3, so hToyak becomes "000030000" and Ilto keeps its default. Otherwise Ilto
                    ' takes haesu and hToyak takes toyak.
                    If Trim(D0205V86.Yakgu) = "3" Or Trim(D0205V86.Yakgu) = "4" Then
                        If ChogiAmt * SangAmt < AddAmt Then
                            D0205V86.hToyak = Replace(Format(Val(iRow2("gn_ilto")), "00000.0000"), ".", "")
                        Else
                            D0205V86.Ilto = Replace(Format(Val(iRow2("gn_haesu")), "00000.00"), ".", "")
                            D0205V86.hToyak = Replace(Format(Val(iRow2("gn_toyak")), "00000.0000"), ".", "")
                        End If
                    Else
                        ' For every other yakgu, only Ilto is set (two decimals, point removed),
                        ' and hToyak keeps its default.
                        D0205V86.Ilto = Replace(Format(Val(iRow2("gn_ilto")), "00000.00"), ".", "")
                    End If
                    D0205V86.Chongto = Replace(Format(Val(iRow2("gn_chongto")), "000"), ".", "")
                    strData = strData & HLeft(D0205V86.Ilto, 7, False)
                    strData = strData & HLeft(D0205V86.Chongto, 3, False)
                    strData = strData & HLeft(D0205V86.hToyak, 9, False)
                    D0205V86.Kumak = Replace(Format(Val(iRow2("gn_kumak")), "0000000000"), ".", "")
                    strData = strData & HLeft(D0205V86.Kumak, 10, False)
                    D0205V86.Ymd = Trim(iRow2("gn_ymd") & "")
                    strData = strData & HLeft(D0205V86.Ymd, 8, False)
                    D0205V86.docType = Trim(iRow2("gn_etc4") & "")
                    strData = strData & HLeft(D0205V86.docType, 1, False)
                    D0205V86.docMeonheo = Trim(iRow2("gn_etc5") & "")
                    ' The last field of D0205 is 100 wide and holds gn_etc5.
                    strData = strData & HLeft(D0205V86.docMeonheo, 100, False)
                    fs04_5.WriteLine(strData)
                Next
            End If
            myDataSet2 = Nothing

            ' This becomes True only after the last gi row has been fully written. A cancel or
            ' abort on any earlier row leaves it False.
            ediEnding = (rowCount = myRecordCount)

            ' CLng rounds half to even: 3 of 8 gives 37.5 and shows "38%", while 1 of 8 gives 12.5
            ' and shows "12%".
            cBar.ProgressText = CLng(rowCount / myRecordCount * 100) & "%"
        Next
        myDataSet = Nothing

        cBar.Visible = False

        ' The writers are closed here only on the normal path. Every early exit inside the loop
        ' closes them through CloseWriters instead.
        fs04.Close()
        fs04_2.Close()
        fs04_3.Close()
        fs04_4.Close()
        fs04_5.Close()

        ' Set again after the files are closed, so the caller sees True only once all five files
        ' are complete.
        ediEnding = True

        Msg("EDI 준비작업이 완료되었습니다.!!!", MessageBoxButtons.OK, 1, "")
    End Sub

    ''' <summary>
    ''' Closes each writer passed in and skips any that is Nothing, so one call covers all five
    ''' files on every early exit.
    ''' </summary>
    Private Sub CloseWriters(ByVal ParamArray writers() As System.IO.StreamWriter)
        For Each w As System.IO.StreamWriter In writers
            If w IsNot Nothing Then w.Close()
        Next
    End Sub

End Class
