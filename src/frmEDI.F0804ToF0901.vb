Imports cspModCommon.modCommon
Imports cspCalculateStructure.csCalculateStructure
Imports Newtonsoft.Json
Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Parses one fixed-width line into an f0804 row. The version is looked up from the first four
    ''' fields, and its layout is chosen by that version. Dup and svKey are ByRef, so the caller
    ''' keeps them between lines of one file. A run of consecutive lines with the same key gets Dup
    ''' 1, 2, 3 and so on.
    ''' </summary>
    Private Sub F0804Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        Dim Simsa_Chasu As String = ""
        Dim Tymd As String = ""
        Dim JupsuNo As String = ""
        Dim ChilYun As String = ""
        Dim YeonNo As String = ""
        Dim JiLyun As String = ""
        Dim MiLyun As String = ""
        Dim Gyobu As String = ""
        Dim Julno As String = ""


        Dim Sayu As String = ""
        Dim Ycode As String = ""

        Dim ilto As String = ""
        Dim htoyak_kumac As String = ""
        Dim sebu_sayu As String = ""
        Dim chongto As String = ""
        Dim addkumac As String = ""
        Dim Phkiho As String = ""
        Dim Phmyung As String = ""
        Dim Phjupsuno As String = ""
        Dim Phjupsuyear As String = ""
        Dim Phmilyun As String = ""
        Dim bigo As String = ""

        ' These four key fields sit at the same columns in every layout, so they can be read
        ' before the version is known. The version lookup needs them.
        Simsa_Chasu = Trim(HLeft(LineRec, 8))
        Tymd = Trim(HMid(LineRec, 9, 8))
        JupsuNo = Trim(HMid(LineRec, 17, 7))
        ChilYun = Trim(HMid(LineRec, 24, 3))
        Dim cVer As String = F080VersionCheck(Simsa_Chasu, Tymd, JupsuNo, ChilYun)
        ' With no version found, nothing is written, and Dup and svKey stay as they were.
        If Trim(cVer) = "" Then
        Else
            ' Only the 067 and later layouts carry sebu_sayu. Older lines therefore store it as an
            ' empty string.
            sebu_sayu = ""
            ' A version that matches no Case, such as "070", leaves every field past column 26
            ' empty. Julno then becomes "0000", the amounts become 0, and the row is still
            ' written.
            Select Case Trim(cVer)
                ' This is a string comparison, so it holds only for three-digit, zero-padded
                ' codes: "090" and "100" both pass. It must stay first, because the later Cases
                ' list exact codes below "082". The "082" code itself is handled here.
                Case Is >= "082"
                    Tymd = Trim(HMid(LineRec, 9, 8))
                    JupsuNo = Trim(HMid(LineRec, 17, 7))
                    ChilYun = Trim(HMid(LineRec, 24, 3))
                    YeonNo = Trim(HMid(LineRec, 27, 10))
                    JiLyun = Trim(HMid(LineRec, 37, 6))
                    MiLyun = Trim(HMid(LineRec, 43, 5))
                    Gyobu = Trim(HMid(LineRec, 48, 13))
                    Phkiho = Trim(HMid(LineRec, 61, 8))
                    Phmyung = Trim(HMid(LineRec, 69, 50))
                    Phjupsuno = Trim(HMid(LineRec, 119, 7))
                    Phjupsuyear = Trim(HMid(LineRec, 126, 4))
                    Phmilyun = Trim(HMid(LineRec, 130, 5))
                    Julno = Trim(HMid(LineRec, 135, 4))
                    Sayu = Trim(HMid(LineRec, 139, 2))
                    sebu_sayu = Trim(HMid(LineRec, 141, 2))
                    Ycode = Trim(HMid(LineRec, 143, 9))
                    ' From 082 htoyak_kumac is 9 columns wide instead of 8. Every later field
                    ' therefore sits one column right of the 067 to 081 layout, e.g. ilto moves
                    ' from 160 to 161 and bigo from 180 to 181.
                    htoyak_kumac = Trim(HMid(LineRec, 152, 9))
                    ilto = Trim(HMid(LineRec, 161, 7))
                    chongto = Trim(HMid(LineRec, 168, 3))
                    addkumac = Trim(HMid(LineRec, 171, 10))
                    bigo = Trim(HMid(LineRec, 181, 1750))
                Case "067", "068", "081"
                    Tymd = Trim(HMid(LineRec, 9, 8))
                    JupsuNo = Trim(HMid(LineRec, 17, 7))
                    ChilYun = Trim(HMid(LineRec, 24, 3))
                    YeonNo = Trim(HMid(LineRec, 27, 10))
                    JiLyun = Trim(HMid(LineRec, 37, 6))
                    MiLyun = Trim(HMid(LineRec, 43, 5))
                    Gyobu = Trim(HMid(LineRec, 48, 13))
                    Phkiho = Trim(HMid(LineRec, 61, 8))
                    Phmyung = Trim(HMid(LineRec, 69, 50))
                    Phjupsuno = Trim(HMid(LineRec, 119, 7))
                    Phjupsuyear = Trim(HMid(LineRec, 126, 4))
                    Phmilyun = Trim(HMid(LineRec, 130, 5))
                    Julno = Trim(HMid(LineRec, 135, 4))
                    Sayu = Trim(HMid(LineRec, 139, 2))
                    ' Versions 067, 068 and 081 add a 2-column sebu_sayu at 141. This moves Ycode
                    ' from 141 to 143 and every later field 2 columns right of the 065/066 layout,
                    ' e.g. bigo 178 becomes 180.
                    sebu_sayu = Trim(HMid(LineRec, 141, 2))
                    Ycode = Trim(HMid(LineRec, 143, 9))
                    htoyak_kumac = Trim(HMid(LineRec, 152, 8))
                    ilto = Trim(HMid(LineRec, 160, 7))
                    chongto = Trim(HMid(LineRec, 167, 3))
                    addkumac = Trim(HMid(LineRec, 170, 10))
                    bigo = Trim(HMid(LineRec, 180, 1750))
                Case "065", "066"
                    Tymd = Trim(HMid(LineRec, 9, 8))
                    JupsuNo = Trim(HMid(LineRec, 17, 7))
                    ChilYun = Trim(HMid(LineRec, 24, 3))
                    YeonNo = Trim(HMid(LineRec, 27, 10))
                    JiLyun = Trim(HMid(LineRec, 37, 6))
                    MiLyun = Trim(HMid(LineRec, 43, 5))
                    Gyobu = Trim(HMid(LineRec, 48, 13))
                    Phkiho = Trim(HMid(LineRec, 61, 8))
                    Phmyung = Trim(HMid(LineRec, 69, 50))
                    Phjupsuno = Trim(HMid(LineRec, 119, 7))
                    Phjupsuyear = Trim(HMid(LineRec, 126, 4))
                    Phmilyun = Trim(HMid(LineRec, 130, 5))
                    Julno = Trim(HMid(LineRec, 135, 4))
                    Sayu = Trim(HMid(LineRec, 139, 2))
                    Ycode = Trim(HMid(LineRec, 141, 9))
                    htoyak_kumac = Trim(HMid(LineRec, 150, 8))
                    ilto = Trim(HMid(LineRec, 158, 7))
                    chongto = Trim(HMid(LineRec, 165, 3))
                    addkumac = Trim(HMid(LineRec, 168, 10))
                    bigo = Trim(HMid(LineRec, 178, 1750))
                ' Versions 063 and 064 put Julno right after Gyobu and the five Ph fields after
                ' addkumac, at 104 to 177. Bigo still starts at 178, as in 065/066; only the order
                ' of the fields differs.
                Case "063", "064"
                    Tymd = Trim(HMid(LineRec, 9, 8))
                    JupsuNo = Trim(HMid(LineRec, 17, 7))
                    ChilYun = Trim(HMid(LineRec, 24, 3))
                    YeonNo = Trim(HMid(LineRec, 27, 10))
                    JiLyun = Trim(HMid(LineRec, 37, 6))
                    MiLyun = Trim(HMid(LineRec, 43, 5))
                    Gyobu = Trim(HMid(LineRec, 48, 13))
                    Julno = Trim(HMid(LineRec, 61, 4))
                    Sayu = Trim(HMid(LineRec, 65, 2))
                    Ycode = Trim(HMid(LineRec, 67, 9))
                    htoyak_kumac = Trim(HMid(LineRec, 76, 8))
                    ilto = Trim(HMid(LineRec, 84, 7))
                    chongto = Trim(HMid(LineRec, 91, 3))
                    addkumac = Trim(HMid(LineRec, 94, 10))
                    Phkiho = Trim(HMid(LineRec, 104, 8))
                    Phmyung = Trim(HMid(LineRec, 112, 50))
                    Phjupsuno = Trim(HMid(LineRec, 162, 7))
                    Phjupsuyear = Trim(HMid(LineRec, 169, 4))
                    Phmilyun = Trim(HMid(LineRec, 173, 5))
                    bigo = Trim(HMid(LineRec, 178, 1750))
            End Select
            ' Val turns a blank or non-numeric Julno into 0, so it is stored as "0000", and "12"
            ' becomes "0012". The padded form goes into both cKey and the row, so keys always
            ' match in width.
            Julno = Format(Val(Julno), "0000")

            ' These amounts go into the SQL unquoted, so a non-numeric value is replaced by 0. A
            ' numeric value is passed through SosuGaesan with 5 and 4, or with 5 and 2 for ilto,
            ' and that result is also placed unquoted.
            If IsNumeric(htoyak_kumac) Then
                htoyak_kumac = SosuGaesan(htoyak_kumac, 5, 4)
            Else
                htoyak_kumac = 0
            End If
            If IsNumeric(ilto) Then
                ilto = SosuGaesan(ilto, 5, 2)
            Else
                ilto = 0
            End If
            ' A numeric chongto or addkumac is kept as the text read from the line. Only a blank
            ' or non-numeric one becomes "0", so the VALUES list never has a gap.
            If IsNumeric(chongto) Then
            Else
                chongto = 0
            End If
            If IsNumeric(addkumac) Then
            Else
                addkumac = 0
            End If
            bigo = GetStr(bigo, 0)


            ' The key fields are joined with no separator, up to the padded Julno. Because Julno
            ' always has four digits, cKey is never blank, so the first call with an empty svKey
            ' always starts at Dup 1.
            Dim cKey As String = Simsa_Chasu & Tymd & JupsuNo & ChilYun & YeonNo & JiLyun & MiLyun & Gyobu & Julno
            ' Only adjacent repeats are counted. For keys A, A, B, A the Dup values are 1, 2, 1,
            ' 1, so the last A gets 1 again.
            If Trim(svKey) <> Trim(cKey) Then
                Dup = 0
                svKey = cKey
            End If
            Dup += 1
            Dim SQL As String = ""
            SQL = " REPLACE INTO f0804 "
            SQL &= " ( f0804_jchasu, f0804_tymd, f0804_jupsuno, f0804_chilyun, f0804_yeonno, f0804_jilyun, f0804_milyun, f0804_gyobu, f0804_julno, f0804_dup, f0804_sayu, f0804_ycode, "
            SQL &= " f0804_htoyak, f0804_ilto, f0804_chongto, f0804_addkumak, f0804_phamkiho, f0804_phammyung, f0804_phamjupsuno, f0804_phamjupsuyear, f0804_phammilyun, f0804_bigo, "
            SQL &= " f0804_sebusayu ) "
            SQL &= " VALUES ( "
            ' Julno is written without SqlStr, because Format leaves only digits in it. Dup is
            ' written unquoted as a number.
            SQL &= " '" & SqlStr(Simsa_Chasu) & "', '" & SqlStr(Tymd) & "', '" & SqlStr(JupsuNo) & "', '" & SqlStr(ChilYun) & "', '" & SqlStr(YeonNo) & "', '" & SqlStr(JiLyun) & "', '" & SqlStr(MiLyun) & "', '" & SqlStr(Gyobu) & "', '" & Julno & "', "
            SQL &= " " & Dup & ", '" & SqlStr(Sayu) & "', '" & SqlStr(Ycode) & "', " & htoyak_kumac & ", " & ilto & ", " & chongto & ", " & addkumac & ", '" & SqlStr(Phkiho) & "', '" & SqlStr(Phmyung) & "', "
            SQL &= " '" & SqlStr(Phjupsuno) & "', '" & SqlStr(Phjupsuyear) & "', '" & SqlStr(Phmilyun) & "', '" & bigo & "', '" & SqlStr(sebu_sayu) & "' ) "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        End If
    End Sub
    ''' <summary>
    ''' Parses an f0805 line in the same way as F0804Save, with the same Dup and svKey counting.
    ''' There is only one layout, for versions "088" and above. A line with a lower version, or with
    ''' none found, writes nothing and leaves Dup and svKey as they were.
    ''' </summary>
    Private Sub F0805Save(LineRec As String, ByRef Dup As Long, ByRef svKey As String)
        Dim Simsa_Chasu As String = Trim(HLeft(LineRec, 8))
        Dim Tymd As String = Trim(HMid(LineRec, 9, 8))
        Dim Jupsu_NO As String = Trim(HMid(LineRec, 17, 7))
        Dim ChilYun As String = Trim(HMid(LineRec, 24, 3))
        Dim YeonNo As String
        Dim JiLyun As String
        Dim MiLyun As String
        Dim Gyobu As String
        Dim Julno As String
        Dim Phkiho As String
        Dim Phmyung As String
        Dim Phjupsuno As String
        Dim Phjupsuyear As String
        Dim Phmilyun As String
        Dim Sayu As String
        Dim Ycode As String
        Dim Haetoyak_ku As String
        Dim Hai_ilto As String
        Dim chongto As String
        Dim kumak As String
        Dim bigo As String


        Dim cVer As String = F080VersionCheck(Simsa_Chasu, Tymd, Jupsu_NO, ChilYun)
        If Trim(cVer) = "" Then Exit Sub

        Haetoyak_ku = 0
        Hai_ilto = 0
        chongto = 0
        kumak = 0
        ' This is a string comparison, like the Case tests in F0804Save. "090" and "100" pass;
        ' "085" does not.
        If Trim(cVer) >= "088" Then
            Tymd = Trim(HMid(LineRec, 9, 8))
            Jupsu_NO = Trim(HMid(LineRec, 17, 7))
            ChilYun = Trim(HMid(LineRec, 24, 3))
            YeonNo = Trim(HMid(LineRec, 27, 10))
            JiLyun = Trim(HMid(LineRec, 37, 6))
            MiLyun = Trim(HMid(LineRec, 43, 5))
            Gyobu = Trim(HMid(LineRec, 48, 13))
            Phkiho = Trim(HMid(LineRec, 61, 8))
            Phmyung = Trim(HMid(LineRec, 69, 50))
            Phjupsuno = Trim(HMid(LineRec, 119, 7))
            Phjupsuyear = Trim(HMid(LineRec, 126, 4))
            Phmilyun = Trim(HMid(LineRec, 130, 5))
            Julno = Trim(HMid(LineRec, 135, 4))
            ' Here Sayu is 3 columns wide at 139, against 2 in f0804, and there is no sebu_sayu.
            ' Ycode therefore starts at 142, and the amount fields follow from 151.
            Sayu = Trim(HMid(LineRec, 139, 3))
            Ycode = Trim(HMid(LineRec, 142, 9))
            Haetoyak_ku = Trim(HMid(LineRec, 151, 9))
            Hai_ilto = Trim(HMid(LineRec, 160, 7))
            chongto = Trim(HMid(LineRec, 167, 3))
            kumak = Trim(HMid(LineRec, 170, 10))
            bigo = Trim(HMid(LineRec, 180, 1750))

            Julno = Format(Val(Julno), "0000")

            If IsNumeric(Haetoyak_ku) Then
                Haetoyak_ku = SosuGaesan(Haetoyak_ku, 5, 4)
            Else
                Haetoyak_ku = 0
            End If
            If IsNumeric(Hai_ilto) Then
                Hai_ilto = SosuGaesan(Hai_ilto, 5, 2)
            Else
                Hai_ilto = 0
            End If
            If IsNumeric(chongto) Then
            Else
                chongto = 0
            End If
            If IsNumeric(kumak) Then
            Else
                kumak = 0
            End If

            bigo = GetStr(bigo, 0)

            ' This uses the same key and counter rule as F0804Save: a change of key resets Dup,
            ' and each line then adds one.
            Dim cKey As String = Simsa_Chasu & Tymd & Jupsu_NO & ChilYun & YeonNo & JiLyun & MiLyun & Gyobu & Julno
            If Trim(svKey) <> Trim(cKey) Then
                Dup = 0
                svKey = cKey
            End If
            Dup += 1
            Dim SQL As String = ""
            SQL = " REPLACE INTO f0805 "
            SQL &= " ( f0805_jchasu, f0805_tymd, f0805_jupsuno, f0805_chilyun, f0805_yeonno, f0805_jilyun, f0805_milyun, f0805_gyobu, f0805_julno, f0805_dup, f0805_phamkiho, f0805_phammyung, "
            SQL &= " f0805_phamjupsuno, f0805_phamjupsuyear, f0805_phammilyun, f0805_sayu, f0805_ycode, f0805_htoyak, f0805_ilto, f0805_chongto, f0805_kumak, f0805_bigo ) "
            SQL &= " VALUES ( "
            SQL &= " '" & SqlStr(Simsa_Chasu) & "', '" & SqlStr(Tymd) & "', '" & SqlStr(Jupsu_NO) & "', '" & SqlStr(ChilYun) & "', '" & SqlStr(YeonNo) & "', '" & SqlStr(JiLyun) & "', '" & SqlStr(MiLyun) & "', '" & SqlStr(Gyobu) & "', '" & Julno & "', "
            SQL &= " " & Dup & ", '" & SqlStr(Phkiho) & "', '" & SqlStr(Phmyung) & "', '" & SqlStr(Phjupsuno) & "', '" & SqlStr(Phjupsuyear) & "', '" & SqlStr(Phmilyun) & "', '" & SqlStr(Sayu) & "', '" & SqlStr(Ycode) & "', "
            SQL &= " " & Haetoyak_ku & ", " & Hai_ilto & ", " & chongto & ", " & kumak & ", '" & bigo & "' ) "
            My_EXECUTE(myCon, SQL, WSREC.DBDir)
        End If

    End Sub
    ''' <summary>
    ''' Builds each path by appending the file name directly to the trimmed EDIAcceptDIR, so that
    ''' setting must end with a path separator. F090.2 to F090.5 are passed to samFileLoad only when
    ''' the call for F090.1 returns True, and their results are ignored.
    ''' </summary>
    Private Sub F090FileRead()
        Dim FullPath As String = Trim(edR.EDIAcceptDIR) & "F090.1"
        If samFileLoad(FullPath, "F0901") Then
            FullPath = Trim(edR.EDIAcceptDIR) & "F090.2"
            samFileLoad(FullPath, "F0902")
            FullPath = Trim(edR.EDIAcceptDIR) & "F090.3"
            samFileLoad(FullPath, "F0903")
            FullPath = Trim(edR.EDIAcceptDIR) & "F090.4"
            samFileLoad(FullPath, "F0904")
            FullPath = Trim(edR.EDIAcceptDIR) & "F090.5"
            samFileLoad(FullPath, "F0905")
        End If

    End Sub
    ''' <summary>
    ''' Stores one header line as an f0901 row. Unlike the F080 lines, the three-character version
    ''' is carried in the line itself, in columns 1 to 3. Every other field is therefore 3 columns
    ''' right of the F080 key layout, e.g. Simsa_Chasu starts at 4.
    ''' </summary>
    Private Sub F0901Save(LineRec As String)
        Dim Simsa_Chasu As String = ""
        Dim Tymd As String = ""
        Dim JupsuNo As String = ""
        Dim ChilYun As String = ""
        Dim Version As String = ""
        Dim Seosik As String = ""
        Dim Yoyang_Kiho As String = ""
        Dim Jiwon_Code As String = ""
        Dim Mc_Number As String = ""
        Dim Chungou_No As String = ""
        Dim Jupsu_Yyyy As String = ""
        Dim Bogub_Gbn As String = ""

        Dim Damdang_Buseo As String = ""
        Dim Damdang_Jo As String = ""
        Dim Damdang_Janame As String = ""
        Dim Damdang_Tel As String = ""
        Dim Chamgo As String = ""


        Version = Trim(HLeft(LineRec, 3))
        ' This is a string comparison on the three-digit code. A blank version, or one below
        ' "063", leaves every field empty except Version, and the row is still written.
        If Trim(Version) >= "063" Then
            Simsa_Chasu = Trim(HMid(LineRec, 4, 8))
            Tymd = Trim(HMid(LineRec, 12, 8))
            JupsuNo = Trim(HMid(LineRec, 20, 7))
            ChilYun = Trim(HMid(LineRec, 27, 3))
            Seosik = Trim(HMid(LineRec, 30, 4))
            Yoyang_Kiho = Trim(HMid(LineRec, 34, 8))
            Jiwon_Code = Trim(HMid(LineRec, 42, 2))
            Mc_Number = Trim(HMid(LineRec, 44, 5))
            Chungou_No = Trim(HMid(LineRec, 49, 10))
            Jupsu_Yyyy = Trim(HMid(LineRec, 59, 4))
            Bogub_Gbn = Trim(HMid(LineRec, 63, 1))

            Damdang_Buseo = Trim(HMid(LineRec, 64, 35))
            Damdang_Jo = Trim(HMid(LineRec, 99, 35))
            Damdang_Janame = Trim(HMid(LineRec, 134, 35))
            Damdang_Tel = Trim(HMid(LineRec, 169, 20))
            Chamgo = Trim(HMid(LineRec, 189, 1750))
        End If
        Chamgo = GetStr(Chamgo, 0)

        Dim SQL As String = ""
        ' f0901_version is the column F090VersionCheck reads back. A lookup for a record finds a
        ' version only after its header line has been stored here.
        SQL = " REPLACE INTO f0901 "
        SQL &= " ( f0901_simsachasu, f0901_tymd, f0901_jupsuno, f0901_chilyun, f0901_version, f0901_seosik, f0901_yoyangkiho, f0901_jiwoncode, f0901_mcnumber, f0901_chungguno, "
        SQL &= " f0901_jupsuyear, f0901_bogubun, f0901_damdangbuseo, f0901_damdangjo, f0901_damdangja, f0901_damdangtel, f0901_chamgo ) "
        SQL &= " VALUES ( "
        SQL &= " '" & SqlStr(Simsa_Chasu) & "', '" & SqlStr(Tymd) & "', '" & SqlStr(JupsuNo) & "', '" & SqlStr(ChilYun) & "', '" & SqlStr(Version) & "', '" & SqlStr(Seosik) & "', '" & SqlStr(Yoyang_Kiho) & "', '" & SqlStr(Jiwon_Code) & "', "
        SQL &= " '" & SqlStr(Mc_Number) & "', '" & SqlStr(Chungou_No) & "', '" & SqlStr(Jupsu_Yyyy) & "', '" & SqlStr(Bogub_Gbn) & "', '" & SqlStr(Damdang_Buseo) & "', '" & SqlStr(Damdang_Jo) & "', '" & SqlStr(Damdang_Janame) & "', '" & SqlStr(Damdang_Tel) & "', "
        SQL &= " '" & Chamgo & "' ) "
        My_EXECUTE(myCon, SQL, WSREC.DBDir)
    End Sub
    ''' <summary>
    ''' Looks up the version stored in f0901 for the four key fields. It returns "" when no row
    ''' matches, and callers treat "" as a line to skip.
    ''' </summary>
    Private Function F090VersionCheck(SimsaChasu As String, Tymd As String, JupsuNO As String, chIlyun As String) As String
        Dim ReturnVal As String
        Dim SQL As String
        Dim dt As DataTable

        SQL = " SELECT * FROM f0901 "
        SQL &= vbCrLf & " WHERE f0901_simsachasu = '" & SqlStr(SimsaChasu) & "' "
        SQL &= vbCrLf & " AND f0901_tymd = '" & SqlStr(Tymd) & "' "
        SQL &= vbCrLf & " AND f0901_jupsuno = '" & SqlStr(JupsuNO) & "' "
        SQL &= vbCrLf & " AND f0901_chilyun = '" & SqlStr(chIlyun) & "' "
        dt = My_SELECT(myCon, SQL, "")
        If dt.Rows.Count = 0 Then
            ReturnVal = ""
        Else
            ' Concatenating with "" turns a NULL version into "". The query has no ORDER BY, so if
            ' several rows match, which one comes first is up to the server.
            ReturnVal = Trim(dt.Select()(0)("f0901_version") & "")
        End If
        dt = Nothing
        Return ReturnVal
    End Function
End Class
