' Builds the fixed-width EDI send files for claim type "08" in EDISendDir. It first gets a new
' claim number and derives the key that starts every record. It then writes one summary record to
' M010 from summed totals in the gt table. Next it walks each gi claim row and writes to the four
' M020 files: one header record in M020.1, its diagnoses in M020.2, and its gn item rows in M020.3
' (gn_yakgu '0') or M020.4 (all other gn_yakgu values). Every query selects tables named by a
' prefix plus dbGFile and filters on dbSaup and dbWeibgu.
Option Strict Off
Option Explicit On

Imports System.Text
Imports cspModCommon.modCommon
Imports System.IO

Partial Public Class frmEDIReady
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every read loop below polls this form's subFormEnd flag after Application.DoEvents and
    ''' leaves the whole routine as soon as the flag is set.
    ''' </summary>
    Friend WithEvents frmChungGu As frmChungGu

	''' <summary>
	''' Yoyangkiho is copied as given into the 7-wide field of the M010 record and of every M020.1
	''' record.
	''' </summary>
	Private Sub SanjaeReady(Yoyangkiho As String)

        '******************************************************************************
        '.Description = 산재매체 EDI 생성
        '******************************************************************************

        Dim Yuhyung$
        Yuhyung = "08"


        ' If IlyunAdd returns False, the routine stops before a claim number is requested or any
        ' file is touched.
        If IlyunAdd("08", "") = False Then Exit Sub

        '청구번호를 부여 받는다(%$^&@)
        Call ErrLog2("ChungNoSave", False)

        Dim Chasu As String = ""
        Dim KeyNo As String

        Dim mCommand, sCommand As String
        ' DbCur holds the outer result: first the gt totals, then the gi claim list. DbCur1 is
        ' reused for each per-claim query on the gs, gc and gn tables.
        Dim DbCur, DbCur1 As DataTable
        Dim GTCnt As Integer = 0
        Dim MyIlyun As Long

        Dim M010Path, M020_1, M020_2, M020_3, M020_4 As String
        Dim WData As String

        Dim M010 As New modEDIStructure.M010
        Dim m0201 As New modEDIStructure.M0201
        Dim m0202 As New modEDIStructure.M0202
        Dim m0203 As New modEDIStructure.M0203
        Dim m0204 As New modEDIStructure.M0204

        ' Entries are stored from index 1. Index 0 is never filled, so UBound(SangBy) equals the
        ' number of diagnoses kept.
        Dim SangBy() As modEDIStructure.Sangbyung
        Dim M0201RecordCount As Long

        Dim CheopRows() As DataRow
        Dim Jumin As String
        Dim M010_StreamWriter As StreamWriter
        Dim M020_1_StreamWriter As StreamWriter
        Dim M020_2_StreamWriter As StreamWriter
        Dim M020_3_StreamWriter As StreamWriter
        Dim M020_4_StreamWriter As StreamWriter

        '청구번호를 부여 받는다(%$^&@)
        Dim chasuR As cspCalculateStructure.clsCalculateStructure.chasuRecord
        ' The returned claim number is only used through Val when building KeyNo, so a non-numeric
        ' result becomes 0.
        Dim NewChungNo As String = ChungNoSave(Yuhyung, Chasu, chasuR)
        Call ErrLog2("ChungNoSave==" & NewChungNo, False)

        lblinfo.Text = "산재 EDI 준비작업"

        ' The key format depends on dbGubun. With NewChungNo "7", "S" appends "0007" to the
        ' trimmed dbYm and "F" appends "A007". Any other dbGubun ends the routine here, after the
        ' claim number has already been obtained.
        Select Case dbGubun.ToUpper

            Case "S"
                KeyNo = Trim(dbYm) & Format(Val(NewChungNo), "0000")
            Case "F"
                KeyNo = Trim(dbYm) & "A" & Format(Val(NewChungNo), "000")
            Case Else
                Exit Sub
        End Select

        '암호화
        Call ENCFileMaking(EDISendDir & "medlog.enc", dbSiteID, dbBuseoID, dbTitle)

        M010Path = EDISendDir & "M010" ' 고지서사용내역
        M020_1 = EDISendDir & "M020.1" ' 산재 고지서
        M020_2 = EDISendDir & "M020.2" ' 산재 고지서
        M020_3 = EDISendDir & "M020.3" ' 산재 고지서
        M020_4 = EDISendDir & "M020.4" ' 산재 고지서

        ' M010
        '청구사용내역
        M010_StreamWriter = New System.IO.StreamWriter(M010Path, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        ' Each total adds the four column groups of a gt row and then sums over all rows for this
        ' saup and weibgu. There is no GROUP BY, so the query always yields at most one row.
        mCommand = " SELECT SUM(gt_noontoyak + gt_yultoyak + gt_aektoyak + gt_oldtoyak) AS gttoyak, "
        mCommand = mCommand & vbCrLf & " SUM(gt_noonilsu   + gt_yulilsu  + gt_aekilsu  + gt_oldilsu) AS gtilsu, "
        mCommand = mCommand & vbCrLf & " SUM(gt_nooncnt    + gt_yulcnt   + gt_aekcnt   + gt_oldcnt) AS gtcnt, "
        mCommand = mCommand & vbCrLf & " SUM(gt_noonchong  + gt_yulchong + gt_aekchong + gt_oldchong) AS gtchong, "
        mCommand = mCommand & vbCrLf & " SUM(gt_noonbon    + gt_yulbon   + gt_aekbon   + gt_oldbon) AS gtbon, "
        mCommand = mCommand & vbCrLf & " SUM(gt_noonchung  + gt_yulchung + gt_aekchung + gt_oldchung) AS gtchung, "
        mCommand = mCommand & vbCrLf & " SUM(gt_noonkikum  + gt_yulkikum + gt_aekkikum + gt_oldkikum) AS gtkikum, "
        mCommand = mCommand & vbCrLf & " SUM(gt_sang) AS gtsang, "
        mCommand = mCommand & vbCrLf & " SUM(gt_chachung) AS gtchachung "

        ' The same dbGFile suffix is appended to the gt, gi, gs, gc and gn table names throughout,
        ' so all five tables must exist for that suffix.
        mCommand = mCommand & vbCrLf & " FROM gt" & dbGFile & "  "

        mCommand = mCommand & vbCrLf & " WHERE gt_saup = '" & EscapeSqlText(dbSaup & "") & "' "
        mCommand = mCommand & vbCrLf & " AND gt_weibgu = '" & EscapeSqlText(dbWeibgu & "") & "' "


        DbCur = My_SELECT(myCon, mCommand, dbGDbName)

        ' A SUM over no matching rows still returns one row, with NULL in each total, so the NULL
        ' check on gtcnt is what detects "no data". On this exit the M010 file, already truncated
        ' when its writer was created, is left empty.
        If DbCur.Rows.Count = 0 OrElse IsDBNull(DbCur.Rows(0)("gtcnt")) Then
            Msg("조건에 맞는 검색자료가 없습니다.!!")
            DbCur = Nothing
            M010_StreamWriter.Close()
            Exit Sub
        Else
            ' Only the first row of this array is read below.
            CheopRows = DbCur.Select
        End If


        WData = ""
        M010.ChungguNO = Trim(KeyNo)
        ' The M010 record is built by appending each field through HLeft with its width, in the
        ' fixed order of the record layout. It is written with Write, so no line break follows it.
        WData = HLeft(M010.ChungguNO, 8)
        M010.Seosikno = "M010"
        WData = WData & HLeft(M010.Seosikno, 4)
        M010.Yoyangkiho = Yoyangkiho
        WData = WData & HLeft(M010.Yoyangkiho, 7)
        M010.Jinym = HLeft(dbYm, 3, True)
        WData = WData & HLeft(M010.Jinym, 4)
        M010.Chungymd = HLeft(dbCymd, 3, True)
        WData = WData & HLeft(M010.Chungymd, 6)
        M010.Chunggu = dbChunggu
        WData = WData & HLeft(M010.Chunggu, 1)
        ' Example: gtcnt 42 gives Gensu "000042". With dbWeibgu "1", IbGensu is also "000042" and
        ' WeGensu is "000000". For any other value the two are swapped.
        M010.Gensu = Format(Val(CheopRows(0)("gtcnt")), "000000")
        WData = WData & HLeft(M010.Gensu, 6)
        If Trim(dbWeibgu) = "1" Then
            M010.IbGensu = Format(Val(CheopRows(0)("gtcnt")), "000000")
            WData = WData & HLeft(M010.IbGensu, 6)
            M010.WeGensu = "000000"
            WData = WData & HLeft(M010.WeGensu, 6)
        Else
            M010.IbGensu = "000000"
            WData = WData & HLeft(M010.IbGensu, 6)
            M010.WeGensu = Format(Val(CheopRows(0)("gtcnt")), "000000")
            WData = WData & HLeft(M010.WeGensu, 6)
        End If

        ' The gtchung total is split between the Ib and We amount fields by the same dbWeibgu rule
        ' as the counts above.
        M010.Chung = Format(Val(CheopRows(0)("gtChung")), "0000000000")
        WData = WData & HLeft(M010.Chung, 10)
        If Trim(dbWeibgu) = "1" Then
            M010.IbChung = Format(Val(CheopRows(0)("gtChung")), "0000000000")
            WData = WData & HLeft(M010.IbChung, 10)
            M010.WeChung = "0000000000"
            WData = WData & HLeft(M010.WeChung, 10)
        Else
            M010.IbChung = "0000000000"
            WData = WData & HLeft(M010.IbChung, 10)
            M010.WeChung = Format(Val(CheopRows(0)("gtChung")), "0000000000")
            WData = WData & HLeft(M010.WeChung, 10)
        End If

        ' The 20-wide name field comes from the WKSREC entry indexed by dbSaup.
        M010.Chungname = WKSREC(dbSaup).Daepyo
        WData = WData & HLeft(M010.Chungname, 20)
        M010.Chamgo = Trim(dbChamgo.ToString)
        WData = WData & HLeft(M010.Chamgo, 350)

        DbCur = Nothing
        M010_StreamWriter.Write(WData)
        M010_StreamWriter.Close()

        WData = ""
        '****************************************************************************************************
        '청구내역
        mCommand = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & " FROM gi" & dbGFile & " "
        mCommand = mCommand & vbCrLf & " WHERE gi_saup = '" & EscapeSqlText(dbSaup & "") & "' "
        mCommand = mCommand & vbCrLf & " AND gi_weibgu = '" & EscapeSqlText(dbWeibgu & "") & "' "
        ' This is a string comparison, so it orders correctly only when dbYm is a six-digit year
        ' and month. Earlier periods sort by gi_sutak and gi_saupkiho first. That order decides
        ' the order of records in every M020 file.
        If Trim(dbYm) >= "200505" Then
            mCommand = mCommand & vbCrLf & " ORDER BY gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        Else
            mCommand = mCommand & vbCrLf & " ORDER BY gi_sutak ASC, gi_saupkiho ASC, gi_jy ASC, gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
        End If

        DbCur = My_SELECT(myCon, mCommand, dbGDbName)

        ' This exit happens before any M020 writer is created, so those four files are left
        ' untouched.
        If DbCur.Rows.Count = 0 Then
            Msg("조건에 맞는 검색자료가 없습니다.!!")
            DbCur = Nothing
            DbCur = Nothing
            Exit Sub
        End If

        ' The earlier check guarantees this count is nonzero, so it is safe as the divisor for the
        ' progress percentage.
        M0201RecordCount = DbCur.Rows.Count
        ' All four detail files are opened together and overwritten, and each stays open until
        ' the claim loop ends.
        M020_1_StreamWriter = New System.IO.StreamWriter(M020_1, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        M020_2_StreamWriter = New System.IO.StreamWriter(M020_2, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        M020_3_StreamWriter = New System.IO.StreamWriter(M020_3, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))
        M020_4_StreamWriter = New System.IO.StreamWriter(M020_4, False, System.Text.Encoding.GetEncoding("ks_c_5601-1987"))

        MyIlyun = 0
        ' Every Exit Sub inside this Try still runs the Finally block, which closes all four files
        ' with whatever records were written so far. The completion message after the block is
        ' shown only when the loop runs to its end.
        Try
        For Each CRow As DataRow In DbCur.Rows
            Call Application.DoEvents()
            If frmChungGu.subFormEnd Then Exit Sub

            MyIlyun = MyIlyun + 1

            ' **********************************************
            ' 상병건수
            ' ***********************************************
            WData = ""
            ' The scalar subquery takes sk_kormyung from the sk row with the earliest sk_ymd not
            ' after the diagnosis date. It is read back as the skmyung column.
            sCommand = " SELECT *, (SELECT sk_kormyung FROM " & WSREC.DBDir & ".sk "
            sCommand = sCommand & vbCrLf & " WHERE sk_code = gs_skcode AND sk_ymd <= gs_ymd ORDER BY sk_ymd LIMIT 1) as skmyung "

            sCommand = sCommand & vbCrLf & " FROM gs" & dbGFile & " "
            sCommand = sCommand & vbCrLf & " WHERE gs_saup = '" & EscapeSqlText(Trim(CRow("gi_saup") & "")) & "' "
            sCommand = sCommand & vbCrLf & " AND gs_weibgu = '" & EscapeSqlText(Trim(CRow("gi_weibgu") & "")) & "' "
            sCommand = sCommand & vbCrLf & " AND gs_chart = '" & EscapeSqlText(Trim(CRow("gi_chart") & "")) & "' "
            sCommand = sCommand & vbCrLf & " AND gs_yuhyung = '" & EscapeSqlText(Trim(CRow("gi_yuhyung") & "")) & "' "
            sCommand = sCommand & vbCrLf & " AND gs_ackgubun = '" & EscapeSqlText(Trim(CRow("gi_ackgubun") & "")) & "' "
            ' gi_dup is inserted unquoted, as a numeric literal, unlike the escaped string keys
            ' around it.
            sCommand = sCommand & vbCrLf & " AND gs_gidup = " & CRow("gi_dup") & " "
            sCommand = sCommand & vbCrLf & " ORDER BY gs_dup ASC "

            DbCur1 = My_SELECT(myCon, sCommand, dbGDbName)

            ' A claim with no diagnoses aborts the whole run, not just this claim. Records already
            ' written for earlier claims stay in the files.
            If DbCur1.Rows.Count = 0 Then
                Msg("상병자료가 없습니다. 다시 검색 하세요..!!")
                DbCur1 = Nothing
                DbCur = Nothing
                Exit Sub
            End If

            ' Resetting the array for each claim keeps diagnoses from the previous claim out of
            ' this claim's M020.2 records.
            Erase SangBy
            ReDim Preserve SangBy(0)
            GTCnt = 0
            For Each Srow As DataRow In DbCur1.Rows
                Call Application.DoEvents()
                If frmChungGu.subFormEnd Then Exit Sub

                GTCnt = GTCnt + 1
                ' At most 11 diagnoses are kept per claim. Any further gs rows are ignored.
                If GTCnt > 11 Then Exit For

                ReDim Preserve SangBy(GTCnt)
                ' Dots are removed before the code is cut, so a code such as "S82.1" is stored as
                ' "S821".
                SangBy(GTCnt).skCode = HLeft(Replace(Trim(Srow("gs_skcode") & ""), ".", ""), 6)
                SangBy(GTCnt).Specialcode = Trim(Srow("gs_specialcode") & "")
                SangBy(GTCnt).Sanghae = Trim(Srow("gs_sanghae") & "")
                SangBy(GTCnt).skGubun = Trim(Srow("gs_skgubun") & "")
                SangBy(GTCnt).Susul = Trim(Srow("gs_susul") & "")
                SangBy(GTCnt).Kwamok = Trim(Srow("gs_kwamok") & "")
                SangBy(GTCnt).Skymd = Trim(Srow("gs_ymd") & "")
                SangBy(GTCnt).Fill = ""
                SangBy(GTCnt).Gyungro = Trim(Srow("gs_chakgyungro") & "") & Trim(Srow("gs_ibgyungro") & "")
                SangBy(GTCnt).Result = Trim(Srow("gs_result") & "")
                '질병명
                SangBy(GTCnt).skMyung = GetStr(HLeft(Trim(Srow("skmyung") & ""), 70), 0)

            Next
            DbCur1 = Nothing

            ' *****************************************
            ' 특정내역
            ' *****************************************
            Dim Chamgo1 As String = ""

            ' Only gc rows with spgubun '1' and spcode 'MX999' are read. Their gc_chamgo texts are
            ' joined in gc_dup order, separated by single spaces.
            sCommand = " SELECT * FROM gc" & dbGFile & " "
            sCommand = sCommand & vbCrLf & " WHERE gc_saup = '" & EscapeSqlText(CRow("gi_saup") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gc_weibgu = '" & EscapeSqlText(CRow("gi_weibgu") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gc_chart = '" & EscapeSqlText(CRow("gi_chart") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gc_yuhyung = '" & EscapeSqlText(CRow("gi_yuhyung") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gc_ackgubun = '" & EscapeSqlText(CRow("gi_ackgubun") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gc_gidup = " & CRow("gi_dup") & " "
            sCommand = sCommand & vbCrLf & " AND gc_spgubun = '1' "
            sCommand = sCommand & vbCrLf & " AND gc_spcode = 'MX999' "
            sCommand = sCommand & vbCrLf & " ORDER BY gc_dup ASC "

            DbCur1 = My_SELECT(myCon, sCommand, dbGDbName)

            If DbCur1.Rows.Count > 0 Then
                For Each Trow As DataRow In DbCur1.Rows
                    Application.DoEvents()
                    If frmChungGu.subFormEnd Then Exit Sub


                    If Trim(Chamgo1) = "" Then
                        Chamgo1 = Trim(Trow("gc_chamgo") & "")
                    Else
                        Chamgo1 = Chamgo1 & " " & Trim(Trow("gc_chamgo") & "")
                    End If
                Next
            End If

            DbCur1 = Nothing
            ' Line breaks inside the joined text are turned into spaces before GetStr, so the text
            ' stays on one line inside the 350-wide field.
            Chamgo1 = GetStr(Replace(Chamgo1, vbCrLf, " "), 0)

            ' The M020.1 header starts with KeyNo and the claim's gi_ilyun. Every M020.2, M020.3
            ' and M020.4 record of this claim starts with the same two values.
            m0201.ChungguNO = Trim(KeyNo)
            WData = HLeft(m0201.ChungguNO, 8)
            m0201.Ilyun = Format(Val(CRow("gi_ilyun")), "00000")
            WData = WData & HLeft(m0201.Ilyun, 5)
            m0201.Seosikno = "M020"
            WData = WData & HLeft(m0201.Seosikno, 4)
            m0201.Yoyangkiho = Yoyangkiho
            WData = WData & HLeft(m0201.Yoyangkiho, 7)
            ' With dbWeibgu "1", gi_etc2 values "1", "2" and "3" map to "3", "5" and "7", and
            ' anything else maps to "1". Otherwise they map to "4", "6" and "8", with "2" as the
            ' default.
            If Trim(dbWeibgu) = "1" Then
                Select Case Trim(CRow("gi_etc2") & "")
                    Case "1"
                        m0201.JinryoGu = "3"
                    Case "2"
                        m0201.JinryoGu = "5"
                    Case "3"
                        m0201.JinryoGu = "7"
                    Case Else
                        m0201.JinryoGu = "1"
                End Select
            Else
                Select Case Trim(CRow("gi_etc2") & "")
                    Case "1"
                        m0201.JinryoGu = "4"
                    Case "2"
                        m0201.JinryoGu = "6"
                    Case "3"
                        m0201.JinryoGu = "8"
                    Case Else
                        m0201.JinryoGu = "2"
                End Select
            End If
            WData = WData & HLeft(m0201.JinryoGu, 1)
            m0201.Jupsuno = Trim(CRow("gi_jupsuno") & "")
            WData = WData & HLeft(m0201.Jupsuno, 8)
            m0201.Myungilyun = Format(Val(CRow("gi_beforeilyun")), "00000")
            WData = WData & HLeft(m0201.Myungilyun, 5)
            m0201.Suname = Trim(CRow("gi_suname") & "")
            WData = WData & HLeft(m0201.Suname, 20)
            ' A gi_nextilyun value longer than 10 characters is replaced by ten zeros rather than
            ' cut.
            Dim sungkiho$ = Trim(CRow("gi_nextilyun") & "")
            If Len(sungkiho) > 10 Then
                m0201.SungKiho = "0000000000"
            Else
                m0201.SungKiho = Trim(sungkiho)
            End If
            WData = WData & HLeft(m0201.SungKiho, 10)
            m0201.Upchemyung = Trim(CRow("gi_simsachasu") & "")
            WData = WData & HLeft(m0201.Upchemyung, 35)

            Dim saupKiho$ = Trim(CRow("gi_saupkiho") & "")
            ' A gi_saupkiho value longer than 3 characters is replaced by "000".
            If Len(saupKiho) > 3 Then
                m0201.saupKiho = "000"
            Else
                m0201.saupKiho = HLeft(Trim(saupKiho), 3)
            End If

            WData = WData & HLeft(m0201.saupKiho, 3)

            ' The gijumin column is the decrypted alias added by Decryptsql in the gi query. It is
            ' passed through DecryptValue with the row's gi_enctype, and hyphens are removed
            ' before it goes into the 13-wide field.
            Jumin = Replace(DecryptValue(Trim(CRow("gijumin") & ""), Trim(CRow("gi_enctype") & "")), "-", "")
            m0201.Jumin = Jumin
            WData = WData & HLeft(m0201.Jumin, 13)
            ' SangBy(1) always exists here, because a claim without gs rows has already ended the
            ' routine.
            m0201.Kyulkwa = SangBy(1).Result
            WData = WData & HLeft(m0201.Kyulkwa, 1)
            m0201.Gaesiil = HLeft(Trim(CRow("gi_ibymd") & ""), 3, True)
            WData = WData & HLeft(m0201.Gaesiil, 6)


            ' The period field is the start date followed by the end date, each shortened by
            ' HLeft, in a 12-wide field.
            m0201.JinryoGigan = HLeft(Trim(CRow("gi_chymd") & ""), 3, True) & HLeft(Trim(CRow("gi_teymd") & ""), 3, True)
            WData = WData & HLeft(m0201.JinryoGigan, 12)
            m0201.Ilsu = Format(Val(CRow("gi_ilsu")), "00000")
            WData = WData & HLeft(m0201.Ilsu, 5)
            m0201.ToyakIlsu = Format(Val(CRow("gi_kigan")), "00000")
            WData = WData & HLeft(m0201.ToyakIlsu, 5)
            m0201.Chohaesu = Format(Val(CRow("gi_chohaesu")), "000")
            WData = WData & HLeft(m0201.Chohaesu, 3)
            m0201.Jaehaesu = Format(Val(CRow("gi_jaehaesu")), "000")
            WData = WData & HLeft(m0201.Jaehaesu, 3)
            m0201.Balhanghaesu = Format(Val(CRow("gi_balhanghaesu")), "000")
            WData = WData & HLeft(m0201.Balhanghaesu, 3)
            m0201.Hap1 = Format(Val(CRow("gi_1hap")), "0000000000")
            WData = WData & HLeft(m0201.Hap1, 10)
            m0201.Hap2 = Format(Val(CRow("gi_2hap")), "0000000000")
            WData = WData & HLeft(m0201.Hap2, 10)
            m0201.Gasankum = Format(Val(CRow("gi_gasankum")), "0000000000")
            WData = WData & HLeft(m0201.Gasankum, 10)
            m0201.Chung = Format(Val(CRow("gi_chung")), "0000000000")
            WData = WData & HLeft(m0201.Chung, 10)
            m0201.gasanYul = Format(Val(CRow("gi_gasanyul")), "000")
            WData = WData & HLeft(m0201.gasanYul, 3)

            m0201.Chamgo = GetStr(HLeft(Chamgo1, 350), 0)
            WData = WData & HLeft(m0201.Chamgo, 350)

            M020_1_StreamWriter.Write(WData)
            WData = ""
            ' One M020.2 record is written per diagnosis kept, so there are 1 to 11 per claim.
            For GTCnt = 1 To UBound(SangBy)
                WData = ""
                m0202.ChungguNO = Trim(KeyNo)
                WData = HLeft(m0202.ChungguNO, 8)
                m0202.Ilyun = Format(Val(CRow("gi_ilyun")), "00000")
                WData = WData & HLeft(m0202.Ilyun, 5)
                m0202.skCode = Trim(SangBy(GTCnt).skCode)
                WData = WData & HLeft(m0202.skCode, 5)
                m0202.skMyung = GetStr(Trim(SangBy(GTCnt).skMyung), 0)
                WData = WData & HLeft(m0202.skMyung, 70)
                M020_2_StreamWriter.Write(WData)
            Next

            '****************************************************************************************************
            ' 진료비명세내역
            ' 1.비급여

            WData = ""
            sCommand = " SELECT * FROM gn" & dbGFile & " "
            sCommand = sCommand & vbCrLf & " WHERE gn_saup = '" & EscapeSqlText(CRow("gi_saup") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gn_weibgu = '" & EscapeSqlText(CRow("gi_weibgu") & "") & "'  "
            sCommand = sCommand & vbCrLf & " AND gn_chart = '" & EscapeSqlText(CRow("gi_chart") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gn_yuhyung = '" & EscapeSqlText(CRow("gi_yuhyung") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gn_ackgubun = '" & EscapeSqlText(CRow("gi_ackgubun") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gn_gidup = " & CRow("gi_dup") & " "
            ' Rows with gn_yakgu '0' go to M020.3. The next query takes every other gn_yakgu value
            ' for M020.4, so each gn row of the claim lands in exactly one of the two files.
            sCommand = sCommand & vbCrLf & " AND gn_yakgu = '0' "
            sCommand = sCommand & vbCrLf & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_yakgu ASC, gn_dup ASC "
            DbCur1 = My_SELECT(myCon, sCommand, dbGDbName)

            If DbCur1.Rows.Count > 0 Then
                For Each SRow1 As DataRow In DbCur1.Rows

                    Application.DoEvents()
                    If frmChungGu.subFormEnd Then Exit Sub

                    WData = ""
                    m0203.ChungguNO = Trim(KeyNo)
                    WData = HLeft(m0203.ChungguNO, 8)
                    m0203.Ilyun = Format(Val(CRow("gi_ilyun")), "00000")
                    WData = WData & HLeft(m0203.Ilyun, 5)
                    m0203.hCode = Trim(SRow1("gn_hcode") & "")
                    m0203.mCode = Trim(SRow1("gn_mcode") & "")
                    ' The values written are those held in hCode and mCode after SanjaeHangMok has
                    ' been called with them.
                    Call SanjaeHangMok(m0203.hCode, m0203.mCode)
                    WData = WData & HLeft(m0203.hCode, 3)
                    WData = WData & HLeft(m0203.mCode, 3)
                    m0203.Kumak1 = Format(Val(SRow1("gn_kumak1")), "0000000000")
                    WData = WData & HLeft(m0203.Kumak1, 10)
                    m0203.Kumak2 = Format(Val(SRow1("gn_kumak2")), "0000000000")
                    WData = WData & HLeft(m0203.Kumak2, 10)
                    M020_3_StreamWriter.Write(WData)
                Next
            End If

            DbCur1 = Nothing

            sCommand = " SELECT * FROM gn" & dbGFile & " "
            sCommand = sCommand & vbCrLf & " WHERE gn_saup = '" & EscapeSqlText(CRow("gi_saup") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gn_weibgu = '" & EscapeSqlText(CRow("gi_weibgu") & "") & "'  "
            sCommand = sCommand & vbCrLf & " AND gn_chart = '" & EscapeSqlText(CRow("gi_chart") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gn_yuhyung = '" & EscapeSqlText(CRow("gi_yuhyung") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gn_ackgubun = '" & EscapeSqlText(CRow("gi_ackgubun") & "") & "' "
            sCommand = sCommand & vbCrLf & " AND gn_gidup = " & CRow("gi_dup") & " "
            sCommand = sCommand & vbCrLf & " AND gn_yakgu <> '0' "
            sCommand = sCommand & vbCrLf & " ORDER BY gn_hcode ASC, gn_mcode ASC, gn_dup ASC "
            DbCur1 = My_SELECT(myCon, sCommand, dbGDbName)

            If DbCur1.Rows.Count > 0 Then
                For Each SRow1 As DataRow In DbCur1.Rows
                    Application.DoEvents()
                    If frmChungGu.subFormEnd Then Exit Sub

                    WData = ""
                    m0204.ChungguNO = Trim(KeyNo)
                    WData = HLeft(m0204.ChungguNO, 8)
                    m0204.Ilyun = Format(Val(CRow("gi_ilyun")), "00000")
                    WData = WData & HLeft(m0204.Ilyun, 5)
                    m0204.hCode = Trim(SRow1("gn_hcode") & "")
                    m0204.mCode = Trim(SRow1("gn_mcode") & "")
                    Call SanjaeHangMok(m0204.hCode, m0204.mCode)
                    WData = WData & HLeft(m0204.hCode, 3)
                    WData = WData & HLeft(m0204.mCode, 3)
                    m0204.LineNO = Format(Val(SRow1("gn_dup")), "000")
                    WData = WData & HLeft(m0204.LineNO, 3)
                    m0204.Yakgu = Trim(SRow1("gn_yakgu") & "")
                    ' As with SanjaeHangMok, the value written is whatever Yakgu holds after this
                    ' call.
                    Call SanjaeYakgu(m0204.Yakgu)

                    WData = WData & HLeft(m0204.Yakgu, 3)
                    m0204.Gasan = Trim(SRow1("gn_gasangu") & "")
                    ' Only a gn_gasangu of "2" gives "7I2". Every other value, including empty,
                    ' gives "7I1".
                    If Trim(m0204.Gasan) = "2" Then
                        m0204.Gasan = "7I2"
                    Else
                        m0204.Gasan = "7I1"
                    End If

                    WData = WData & HLeft(m0204.Gasan, 3)
                    m0204.yCode = Trim(SRow1("gn_ycode") & "")
                    WData = WData & HLeft(m0204.yCode, 9)
                    m0204.Myung = HLeft(Trim(SRow1("gn_myung") & ""), 70)
                    m0204.Myung = GetStr(m0204.Myung, Len(m0204.Myung))
                    WData = WData & HLeft(m0204.Myung, 70)
                    m0204.Extend = Trim(SRow1("gn_whakcode") & "")
                    WData = WData & HLeft(m0204.Extend, 50)
                    m0204.Gigan = HLeft(Trim(SRow1("gn_symd") & ""), 3, True) & HLeft(Trim(SRow1("gn_eymd") & ""), 3, True)
                    WData = WData & HLeft(m0204.Gigan, 12)
                    m0204.Chongto = Format(Val(SRow1("gn_chongto")), "000")
                    WData = WData & HLeft(m0204.Chongto, 3)
                    ' The decimal point is removed after formatting, keeping three implied
                    ' decimals. Example: 1.5 becomes "0001.500", then "0001500".
                    m0204.Ilto = Replace(Format(Val(SRow1("gn_ilto")), "0000.000"), ".", "")
                    WData = WData & HLeft(m0204.Ilto, 7)
                    m0204.Kumak = Format(Val(SRow1("gn_kumak")), "0000000000")
                    WData = WData & HLeft(m0204.Kumak, 10)
                    ' Same technique with two implied decimals. Example: 1234.5 becomes
                    ' "00001234.50", then "0000123450".
                    m0204.Danga = Replace(Format(Val(SRow1("gn_danga")), "00000000.00"), ".", "")
                    WData = WData & HLeft(m0204.Danga, 10)
                    M020_4_StreamWriter.Write(WData)
                Next
            End If

            DbCur1 = Nothing

            ' CLng rounds the ratio. Example: after 2 of 3 claims, 66.67 is shown as "67%".
            cBar.ProgressText = CLng(MyIlyun / M0201RecordCount * 100) & "%"
        Next

        DbCur = Nothing
        ' The progress bar is hidden only when every claim has been processed.
        cBar.Visible = False

        Finally
        M020_1_StreamWriter.Close()
        M020_2_StreamWriter.Close()
        M020_3_StreamWriter.Close()
        M020_4_StreamWriter.Close()
        End Try

        Msg("EDI 준비작업이 완료되었습니다.!!!")

    End Sub

    ''' <summary>
    ''' Wraps MySqlHelper.EscapeString. Callers put the result inside single quotes and append ""
    ''' first, so a Nothing value arrives as an empty string.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

End Class
