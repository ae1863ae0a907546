' Builds one giRecord from a single DataRow whose columns carry a gi_ prefix. It creates the
' record, runs its Initialize, then copies each column into a field. Text columns pass through &
' "" and Trim, numeric columns are assigned as raw Object values, and the Jumin column is
' decrypted on the way in. Many Etc columns are also copied into a named alias field on the same
' record. Option Strict Off is what lets the raw Object values be assigned to typed fields
' implicitly.
Option Strict Off
Option Explicit On

Imports cspModCommon
Imports cspCalculateStructure.clsCalculateStructure
Imports cspCalculateStructure.modCalculateHung

Partial Module modCheck

    ''' <summary>
    ''' The result is built up through the function-name variable. The row must contain every column
    ''' named below, because indexing a DataRow by a column name it lacks throws an
    ''' ArgumentException.
    ''' </summary>
    Public Function giReadFromRs(dR As DataRow) As cspCalculateStructure.clsCalculateStructure.giRecord
        
        giReadFromRs = New cspCalculateStructure.clsCalculateStructure.giRecord
        ' Initialize runs before any field is set, so every assignment below overwrites what
        ' Initialize left rather than the other way round.
        Call giReadFromRs.Initialize()

        ' Concatenating "" turns a DBNull value into an empty string, and Trim then strips
        ' padding, so "  3 " becomes "3". Every text column below uses this pattern.
        giReadFromRs.Week = Trim(dR("gi_week") & "")
        giReadFromRs.Section = Trim(dR("gi_section") & "")
        giReadFromRs.Saup = Trim(dR("gi_saup") & "")
        giReadFromRs.Weibgu = Trim(dR("gi_weibgu") & "")
        giReadFromRs.Chart = Trim(dR("gi_chart") & "")
        giReadFromRs.Yuhyung = Trim(dR("gi_yuhyung") & "")
        giReadFromRs.ackGubun = Trim(dR("gi_ackgubun") & "")
        giReadFromRs.Inymd = Trim(dR("gi_inymd") & "")
        ' Numeric columns like this one get no & "" guard, so they must hold a value that converts
        ' implicitly to the field's type; DBNull is not turned into zero here.
        giReadFromRs.Dup = dR("gi_dup")
        giReadFromRs.Jy = Trim(dR("gi_jy") & "")
        giReadFromRs.yulAek = Trim(dR("gi_yulaek") & "")
        giReadFromRs.Sutak = Trim(dR("gi_sutak") & "")
        giReadFromRs.Saupkiho = Trim(dR("gi_saupkiho") & "")
        giReadFromRs.Jungno = Trim(dR("gi_jungno") & "")
        giReadFromRs.Piboname = Trim(dR("gi_piboname") & "")
        giReadFromRs.Suname = Trim(dR("gi_suname") & "")
        ' The stored value is decrypted with the scheme named in gi_enctype before it is kept.
        ' Note that the column read is gijumin, with no underscore.
        giReadFromRs.Jumin = modCommon.DecryptValue(Trim(dR("gijumin") & ""), Trim(dR("gi_enctype") & ""))
        giReadFromRs.machiNo = Trim(dR("gi_machino") & "")
        giReadFromRs.Ilsu = dR("gi_ilsu")
        giReadFromRs.Kigan = dR("gi_kigan")
        giReadFromRs.Naewonil = Trim(dR("gi_naewonil") & "")
        giReadFromRs.Hap1 = dR("gi_1hap")
        giReadFromRs.Hap2 = dR("gi_2hap")
        giReadFromRs.Gasanyul = dR("gi_gasanyul")
        giReadFromRs.Gasankum = dR("gi_gasankum")
        giReadFromRs.Chong = dR("gi_chong")
        giReadFromRs.Bon = dR("gi_bon")
        giReadFromRs.Chung = dR("gi_chung")
        giReadFromRs.Gongsangchk = Trim(dR("gi_gongsangchk") & "")
        giReadFromRs.choHaesu = dR("gi_chohaesu")
        giReadFromRs.choSimHaesu = dR("gi_chosimhaesu")
        giReadFromRs.jaeHaesu = dR("gi_jaehaesu")
        giReadFromRs.jaeSimHaesu = dR("gi_jaesimhaesu")
        giReadFromRs.balhangHaesu = dR("gi_balhanghaesu")
        giReadFromRs.ctChong = dR("gi_ctchong")
        giReadFromRs.mriChong = dR("gi_mrichong")
        giReadFromRs.Jongbl = Trim(dR("gi_jongbl") & "")
        giReadFromRs.Jangkikum = dR("gi_jangkikum")
        giReadFromRs.Daebulkum = dR("gi_daebulkum")
        giReadFromRs.machiName = Trim(dR("gi_machiname") & "")
        giReadFromRs.machiJumin = Trim(dR("gi_machijumin") & "")
        giReadFromRs.Ibymd = Trim(dR("gi_ibymd") & "")
        giReadFromRs.Chymd = Trim(dR("gi_chymd") & "")
        giReadFromRs.Teymd = Trim(dR("gi_teymd") & "")
        giReadFromRs.chojinTime = Trim(dR("gi_chojintime") & "")
        giReadFromRs.teTime = Trim(dR("gi_tetime") & "")
        giReadFromRs.Gongjechk = Trim(dR("gi_gongjechk") & "")
        giReadFromRs.Gongjeno = Trim(dR("gi_gongjeno") & "")
        giReadFromRs.Ilyun = Trim(dR("gi_ilyun") & "")
        giReadFromRs.beforeIlyun = Trim(dR("gi_beforeilyun") & "")
        giReadFromRs.Chunggu = Trim(dR("gi_chunggu") & "")
        giReadFromRs.simsaChasu = Trim(dR("gi_simsachasu") & "")
        giReadFromRs.Jupsuno = Trim(dR("gi_jupsuno") & "")
        giReadFromRs.nextIlyun = Trim(dR("gi_nextilyun") & "")
        giReadFromRs.Sayu = Trim(dR("gi_sayu") & "")
        giReadFromRs.Style = Trim(dR("gi_style") & "")
        giReadFromRs.jinchalHaesu = dR("gi_jinchalhaesu")
        giReadFromRs.jinChongkum = dR("gi_jinchongkum")
        giReadFromRs.chaChungkum = dR("gi_chachungkum")
        giReadFromRs.okChk = Trim(dR("gi_okchk") & "")
        giReadFromRs.Username = Trim(dR("gi_username") & "")
        giReadFromRs.chongKumak = dR("gi_chongkumak")
        giReadFromRs.bChung = dR("gi_bchung")
        giReadFromRs.bChong = dR("gi_bchong")
        giReadFromRs.aChong = dR("gi_achong")
        giReadFromRs.Etc1 = Trim(dR("gi_etc1") & "")
        ' From here on, each Etc field keeps the trimmed column text and an alias field receives
        ' that same string. Either name can be read, but assigning one later does not update the
        ' other.
        giReadFromRs.itJabo = giReadFromRs.Etc1
        giReadFromRs.Etc2 = Trim(dR("gi_etc2") & "")
        giReadFromRs.sjGubun = giReadFromRs.Etc2
        giReadFromRs.Etc3 = Trim(dR("gi_etc3") & "")
        giReadFromRs.prevJupsuNO = giReadFromRs.Etc3
        giReadFromRs.Etc4 = Trim(dR("gi_etc4") & "")
        giReadFromRs.FIbymd = giReadFromRs.Etc4
        giReadFromRs.Etc5 = Trim(dR("gi_etc5") & "")
        ' Etc5 stays as text while hChongKumak takes the result of passing it through myVal. Etc8
        ' and bohunKumak follow the same split.
        giReadFromRs.hChongKumak = myVal(giReadFromRs.Etc5)
        giReadFromRs.Etc6 = Trim(dR("gi_etc6") & "")
        giReadFromRs.Bohun = giReadFromRs.Etc6
        giReadFromRs.Etc7 = Trim(dR("gi_etc7") & "")
        giReadFromRs.bohunNO = giReadFromRs.Etc7
        giReadFromRs.Etc8 = Trim(dR("gi_etc8") & "")
        giReadFromRs.bohunKumak = myVal(giReadFromRs.Etc8)
        giReadFromRs.Etc9 = Trim(dR("gi_etc9") & "")
        giReadFromRs.drgCode = giReadFromRs.Etc9
        giReadFromRs.Etc10 = Trim(dR("gi_etc10") & "")
        giReadFromRs.drgSebu = giReadFromRs.Etc10
        ' Jiwon and the counts and amounts that follow are raw numeric assignments with the same
        ' non-null requirement as Dup.
        giReadFromRs.Jiwon = dR("gi_jiwon")
        giReadFromRs.disChoSimHaesu = dR("gi_dischosimhaesu")
        giReadFromRs.disJaeSimHaesu = dR("gi_disjaesimhaesu")
        giReadFromRs.disJinchalHaesu = dR("gi_disjinchalhaesu")
        giReadFromRs.disJinChongkum = dR("gi_disjinchongkum")
        giReadFromRs.sChong = dR("gi_schong")
        giReadFromRs.drugMargin = dR("gi_drugmargin")
        giReadFromRs.achongKumak = dR("gi_achongkumak")
        giReadFromRs.bhbonKumak = dR("gi_bhbonkumak")
        giReadFromRs.acceptNO = Trim(dR("gi_acceptno") & "")
        giReadFromRs.vouchNO = Trim(dR("gi_vouchno") & "")
        giReadFromRs.jaboKiho = Trim(dR("gi_jabokiho") & "")
        giReadFromRs.pChongKumak = dR("gi_pchongkumak")
        giReadFromRs.pBonKumak = dR("gi_pbonkumak")
        giReadFromRs.pChungKumak = dR("gi_pchungkumak")
        giReadFromRs.pbChungKumak = dR("gi_pbchungkumak")
        giReadFromRs.wfIbymd = Trim(dR("gi_wfibymd") & "")
        ' Etc11 through Etc13 are stored with no alias field.
        giReadFromRs.Etc11 = Trim(dR("gi_etc11") & "")
        giReadFromRs.Etc12 = Trim(dR("gi_etc12") & "")
        giReadFromRs.Etc13 = Trim(dR("gi_etc13") & "")
        giReadFromRs.Etc14 = Trim(dR("gi_etc14") & "")
        ' gajungIndex mirrors Etc14 as text.
        giReadFromRs.gajungIndex = giReadFromRs.Etc14
        giReadFromRs.Etc15 = Trim(dR("gi_etc15") & "")
        ' A purely numeric Etc15 is blanked before it reaches itVcode, so itVcode only ever
        ' receives non-numeric text. For example, "123" becomes "", "A01" stays "A01", and an
        ' empty value stays empty because IsNumeric("") is False.
        If IsNumeric(giReadFromRs.Etc15) Then
            giReadFromRs.Etc15 = ""
        End If
        ' Because the blanking happens first, Etc15 and itVcode always end up holding the same
        ' string.
        giReadFromRs.itVcode = giReadFromRs.Etc15
        giReadFromRs.Etc16 = Trim(dR("gi_etc16") & "")
        giReadFromRs.Sex = giReadFromRs.Etc16
        giReadFromRs.Etc17 = Trim(dR("gi_etc17") & "")
        giReadFromRs.Age = giReadFromRs.Etc17
        giReadFromRs.Etc18 = Trim(dR("gi_etc18") & "")
        giReadFromRs.Jinchal = giReadFromRs.Etc18
        giReadFromRs.Etc19 = Trim(dR("gi_etc19") & "")
        giReadFromRs.jinchalName = giReadFromRs.Etc19
        giReadFromRs.Etc20 = Trim(dR("gi_etc20") & "")
        giReadFromRs.Category = giReadFromRs.Etc20
        ' itSanghae is read from its own column rather than from an Etc slot.
        giReadFromRs.itSanghae = Trim(dR("gi_itsanghae") & "")
        ' Etc21 has no alias. Etc22 feeds lastRoom, and Etc23 through Etc30 are stored only under
        ' their Etc names.
        giReadFromRs.Etc21 = Trim(dR("gi_etc21") & "")
        giReadFromRs.Etc22 = Trim(dR("gi_etc22") & "")
        giReadFromRs.lastRoom = giReadFromRs.Etc22
        giReadFromRs.Etc23 = Trim(dR("gi_etc23") & "")
        giReadFromRs.Etc24 = Trim(dR("gi_etc24") & "")
        giReadFromRs.Etc25 = Trim(dR("gi_etc25") & "")
        giReadFromRs.Etc26 = Trim(dR("gi_etc26") & "")
        giReadFromRs.Etc27 = Trim(dR("gi_etc27") & "")
        giReadFromRs.Etc28 = Trim(dR("gi_etc28") & "")
        giReadFromRs.Etc29 = Trim(dR("gi_etc29") & "")
        giReadFromRs.Etc30 = Trim(dR("gi_etc30") & "")
    End Function
End Module
