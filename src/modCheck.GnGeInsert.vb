' Builds rows for two tables named by a prefix, gn or ge, plus the caller's gFile suffix, and
' writes them with MySQL REPLACE INTO, so a row whose key matches an existing row overwrites it.
' The StructureSetting functions copy header fields from a giRecord and line fields from a
' treatment or prescription record, and take the row's Dup number as an argument. A record is
' written either alone, through an InsertTable sub that calls My_EXECUTE, or in bulk, where a Base
' header and many Insert value tuples go to excecutSqlList together, as geTableInsert does. On
' both paths, text fields pass through SqlStr before they are quoted, and numeric fields go in
' unquoted.
Option Explicit On

Imports cspChungGu.modChunggu
Imports ComPublic.clsRtn
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspCalculateStructure.clsCalculateStructure
Imports cspCalculate.clsCommon
Imports cspVarSetup.varSetupModule
Partial Module modCheck

    ''' <summary>
    ''' Merges the giRecord header (week, section, chart, admission date, its own Dup into giDup)
    ''' with one treatment line, and sets Dup to the caller's value. Etc1 to Etc8 copy fields
    ''' already set above, so they must be assigned after those fields. Etc9 holds "1" when
    ''' trR.autoSuga is True and "0" otherwise.
    ''' </summary>
    Private Function gnStructureSetting(ByVal trR As treatmentRecord, ByVal giR As giRecord, ByVal Dup As Integer) As gnRecord
        ' 명세서 마스터 구조체 기본정보 설정 
        Dim gnR As gnRecord = New gnRecord
        gnR.Initialize()
        With gnR
            .Week = giR.Week
            .Section = giR.Section
            .Saup = giR.Saup
            .Weibgu = giR.Weibgu
            .Chart = giR.Chart
            .Yuhyung = giR.Yuhyung
            .ackGubun = giR.ackGubun
            .Inymd = giR.Inymd
            .giDup = giR.Dup
            .Dup = Dup
            .Saupkiho = giR.Saupkiho
            .ysCode = trR.ysCode
            .Myung = trR.ysMyung
            .hCode = trR.hCode
            .mCode = trR.mCode
            .Yakgu = trR.Yakgu
            .Kumak1 = trR.Kumak1
            .Kumak2 = trR.Kumak2
            .yCode = trR.yCode
            .Gasangu = trR.Gasan
            .Danga = trR.Danga
            .Ilto = trR.Ilto
            .Chongto = trR.Chongto
            .Kumak = trR.Kumak
            .Ymd = trR.Symd
            .Wecode = trR.Wecode
            .Toyak = trR.hToyak
            .Haesu = trR.Haesu
            .sutakGu = trR.sutakGu
            .Gumymd = trR.Gumsaymd
            .Yoyangno = trR.Yoyangno
            .Yewe = trR.Yewe
            .whakCode = trR.extendCode
            .Junyong = trR.Junyong
            .yulAek = giR.yulAek
            .Sutak = giR.Sutak
            .Symd = trR.Fymd
            .Eymd = trR.Lymd
            .ohCode = trR.ohCode
            .omCode = trR.omCode
            .shCode = trR.shCode
            .smCode = trR.smCode
            .ehCode = trR.ehCode
            .emCode = trR.emCode
            .docKind = trR.docKind
            .docMeonheo = trR.docMeonheo
            .Gu = trR.Gu
            .mDanga = trR.mDanga
            .drugMargin = trR.drugMargin
            ' These read from .ohCode, .omCode, .docKind and .Gu inside the With, so they pick up
            ' the values assigned a few lines earlier. Moving them above those assignments would
            ' copy the values from Initialize instead.
            .Etc1 = .ohCode
            .Etc2 = .omCode
            .Etc3 = trR.seCode
            .Etc4 = .docKind
            .Etc5 = .docMeonheo
            .Etc6 = .Gu
            .dhCode = trR.dhCode
            .Etc7 = .dhCode
            .dmCode = trR.dmCode
            .Etc8 = .dmCode
            .drgIndex = trR.drgIndex
            .drgNotItem = trR.drgNotItem
            .drgPer = trR.drgPer
            ' autoSuga is a Boolean, and it is stored as a text flag because gn_etc9 is written as
            ' a quoted value.
            .Etc9 = If(trR.autoSuga, "1", "0")
        End With
        gnStructureSetting = gnR

    End Function

    ''' <summary>
    ''' Writes one gn row right away on myCon against database gdbName. The column order here must
    ''' match getGnBase and getGnInsert, because all three describe the same table.
    ''' </summary>
    Public Sub gnInsertTable(ByVal gnR As gnRecord, ByVal gFile As String, ByVal gdbName As String)

        ' Myung, whakCode and Junyong are escaped here, not in gnTextFieldsEscape. Adding them
        ' there would pass them through SqlStr twice.
        gnR.Myung = SqlStr(gnR.Myung, 0)
        gnR.whakCode = SqlStr(gnR.whakCode, 0)
        gnR.Junyong = SqlStr(gnR.Junyong, 0)
        gnTextFieldsEscape(gnR)

        ' The table name is built by plain concatenation, so a gFile of "2301" targets table
        ' gn2301.
        Dim sqls As String = " REPLACE INTO gn" & gFile & " ( "
        sqls &= " gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_saupkiho, gn_yscode, gn_myung, gn_hcode, gn_mcode, "
        sqls &= " gn_yakgu, gn_kumak1, gn_kumak2, gn_ycode, gn_gasangu, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_wecode, gn_toyak, gn_haesu, gn_sutakgu, gn_gumymd, "
        sqls &= " gn_yoyangno, gn_yewe, gn_whakcode, gn_junyong, gn_yulaek, gn_sutak, gn_symd, gn_eymd, gn_etc1, gn_etc2, gn_etc3, gn_shcode, gn_smcode, gn_ehcode, gn_emcode, "
        sqls &= " gn_etc4, gn_etc5, gn_etc6, gn_etc7, gn_etc8, gn_mdanga, gn_drugmargin, gn_drgindex, gn_drgnotitem, gn_drgper, gn_etc9 ) "
        sqls &= " VALUES ( "
        ' Quoted values such as Week hold escaped text. Unquoted values (giDup, Dup, Kumak1,
        ' Kumak2, Danga, Ilto, Chongto, Kumak, Toyak, Haesu, mDanga, drugMargin, drgPer) are
        ' inserted using VB's default string conversion.
        sqls = sqls & " '" & gnR.Week & "', '" & gnR.Section & "', '" & gnR.Saup & "', '" & gnR.Weibgu & "', '" & gnR.Chart & "', '" & gnR.Yuhyung & "', '" & gnR.ackGubun & "', '" & gnR.Inymd & "', "
        sqls = sqls & " " & gnR.giDup & ", " & gnR.Dup & ", '" & gnR.Saupkiho & "', '" & gnR.ysCode & "', '" & gnR.Myung & "', '" & gnR.hCode & "', '" & gnR.mCode & "', '" & gnR.Yakgu & "', " & gnR.Kumak1 & ", "
        sqls = sqls & " " & gnR.Kumak2 & ", '" & gnR.yCode & "', '" & gnR.Gasangu & "',  " & gnR.Danga & ", " & gnR.Ilto & ", " & gnR.Chongto & ",  " & gnR.Kumak & ", '" & gnR.Ymd & "', '" & gnR.Wecode & "', "
        sqls = sqls & " " & gnR.Toyak & ", " & gnR.Haesu & ", '" & gnR.sutakGu & "', '" & gnR.Gumymd & "', '" & gnR.Yoyangno & "', '" & gnR.Yewe & "', '" & gnR.whakCode & "', '" & gnR.Junyong & "', "
        ' gn_etc1 and gn_etc2 receive ohCode and omCode, and gn_etc3 receives Etc3. After
        ' gnStructureSetting, these equal Etc1, Etc2 and seCode.
        sqls = sqls & " '" & gnR.yulAek & "', '" & gnR.Sutak & "', '" & gnR.Symd & "', '" & gnR.Eymd & "', '" & gnR.ohCode & "', '" & gnR.omCode & "', '" & gnR.Etc3 & "', '" & gnR.shCode & "', '" & gnR.smCode & "', "
        ' gn_etc4 to gn_etc6 are filled from docKind, docMeonheo and Gu, the same values that
        ' gnStructureSetting copies into Etc4 to Etc6.
        sqls = sqls & " '" & gnR.ehCode & "', '" & gnR.emCode & "', '" & gnR.docKind & "', '" & gnR.docMeonheo & "', '" & gnR.Gu & "', '" & gnR.Etc7 & "', '" & gnR.Etc8 & "', " & gnR.mDanga & ", "
        sqls = sqls & " " & gnR.drugMargin & ", '" & gnR.drgIndex & "', '" & gnR.drgNotItem & "', " & gnR.drgPer & ", '" & gnR.Etc9 & "' ) "

        My_EXECUTE(myCon, sqls, gdbName)

    End Sub

    ''' <summary>
    ''' Returns only the REPLACE INTO header and column list, with no VALUES keyword. The caller
    ''' adds VALUES and the tuples from getGnInsert, whose order must match this list.
    ''' </summary>
    Public Function getGnBase(ByVal gFile As String) As String
        getGnBase = " REPLACE INTO gn" & gFile & " ( 
      gn_week, gn_section, gn_saup, gn_weibgu, gn_chart, gn_yuhyung, gn_ackgubun, gn_inymd, gn_gidup, gn_dup, gn_saupkiho, gn_yscode, gn_myung, gn_hcode, gn_mcode, 
      gn_yakgu, gn_kumak1, gn_kumak2, gn_ycode, gn_gasangu, gn_danga, gn_ilto, gn_chongto, gn_kumak, gn_ymd, gn_wecode, gn_toyak, gn_haesu, gn_sutakgu, gn_gumymd, 
      gn_yoyangno, gn_yewe, gn_whakcode, gn_junyong, gn_yulaek, gn_sutak, gn_symd, gn_eymd, gn_etc1, gn_etc2, gn_etc3, gn_shcode, gn_smcode, gn_ehcode, gn_emcode, 
      gn_etc4, gn_etc5, gn_etc6, gn_etc7, gn_etc8, gn_mdanga, gn_drugmargin, gn_drgindex, gn_drgnotitem, gn_drgper, gn_etc9 ) "

    End Function

    ''' <summary>
    ''' Returns one parenthesized value tuple for a bulk REPLACE. It escapes fields exactly as
    ''' gnInsertTable does, so both paths store the same text for the same record.
    ''' </summary>
    Public Function getGnInsert(ByVal gnR As gnRecord) As String

        ' The same split as in gnInsertTable applies: these three fields are escaped here and are
        ' left out of gnTextFieldsEscape.
        gnR.Myung = SqlStr(gnR.Myung, 0)
        gnR.whakCode = SqlStr(gnR.whakCode, 0)
        gnR.Junyong = SqlStr(gnR.Junyong, 0)
        gnTextFieldsEscape(gnR)

        ' The multi-line literal puts line breaks inside the SQL, which MySQL treats as
        ' whitespace. The value order matches getGnBase column by column.
        getGnInsert = " ( '" & gnR.Week & "', '" & gnR.Section & "', '" & gnR.Saup & "', '" & gnR.Weibgu & "', '" & gnR.Chart & "', '" & gnR.Yuhyung & "', '" & gnR.ackGubun & "', '" & gnR.Inymd & "', 
        " & gnR.giDup & ", " & gnR.Dup & ", '" & gnR.Saupkiho & "', '" & gnR.ysCode & "', '" & gnR.Myung & "', '" & gnR.hCode & "', '" & gnR.mCode & "', '" & gnR.Yakgu & "', " & gnR.Kumak1 & ", 
        " & gnR.Kumak2 & ", '" & gnR.yCode & "', '" & gnR.Gasangu & "',  " & gnR.Danga & ", " & gnR.Ilto & ", " & gnR.Chongto & ",  " & gnR.Kumak & ", '" & gnR.Ymd & "', '" & gnR.Wecode & "', 
        " & gnR.Toyak & ", " & gnR.Haesu & ", '" & gnR.sutakGu & "', '" & gnR.Gumymd & "', '" & gnR.Yoyangno & "', '" & gnR.Yewe & "', '" & gnR.whakCode & "', '" & gnR.Junyong & "', 
        '" & gnR.yulAek & "', '" & gnR.Sutak & "', '" & gnR.Symd & "', '" & gnR.Eymd & "', '" & gnR.ohCode & "', '" & gnR.omCode & "', '" & gnR.Etc3 & "', '" & gnR.shCode & "', '" & gnR.smCode & "', 
        '" & gnR.ehCode & "', '" & gnR.emCode & "', '" & gnR.docKind & "', '" & gnR.docMeonheo & "', '" & gnR.Gu & "', '" & gnR.Etc7 & "', '" & gnR.Etc8 & "', " & gnR.mDanga & ", 
        " & gnR.drugMargin & ", '" & gnR.drgIndex & "', '" & gnR.drgNotItem & "', " & gnR.drgPer & ", '" & gnR.Etc9 & "' )  "


    End Function

    ''' <summary>
    ''' Takes the record ByRef, so the escaped values replace the fields of the caller's local
    ''' parameter. It covers every quoted gn field except Myung, whakCode and Junyong, and it leaves
    ''' numeric fields untouched.
    ''' </summary>
    Private Sub gnTextFieldsEscape(ByRef gnR As gnRecord)
        gnR.Week = SqlStr(gnR.Week, 0)
        gnR.Section = SqlStr(gnR.Section, 0)
        gnR.Saup = SqlStr(gnR.Saup, 0)
        gnR.Weibgu = SqlStr(gnR.Weibgu, 0)
        gnR.Chart = SqlStr(gnR.Chart, 0)
        gnR.Yuhyung = SqlStr(gnR.Yuhyung, 0)
        gnR.ackGubun = SqlStr(gnR.ackGubun, 0)
        gnR.Inymd = SqlStr(gnR.Inymd, 0)
        gnR.Saupkiho = SqlStr(gnR.Saupkiho, 0)
        gnR.ysCode = SqlStr(gnR.ysCode, 0)
        gnR.hCode = SqlStr(gnR.hCode, 0)
        gnR.mCode = SqlStr(gnR.mCode, 0)
        gnR.Yakgu = SqlStr(gnR.Yakgu, 0)
        gnR.yCode = SqlStr(gnR.yCode, 0)
        gnR.Gasangu = SqlStr(gnR.Gasangu, 0)
        gnR.Ymd = SqlStr(gnR.Ymd, 0)
        gnR.Wecode = SqlStr(gnR.Wecode, 0)
        gnR.sutakGu = SqlStr(gnR.sutakGu, 0)
        gnR.Gumymd = SqlStr(gnR.Gumymd, 0)
        gnR.Yoyangno = SqlStr(gnR.Yoyangno, 0)
        gnR.Yewe = SqlStr(gnR.Yewe, 0)
        gnR.yulAek = SqlStr(gnR.yulAek, 0)
        gnR.Sutak = SqlStr(gnR.Sutak, 0)
        gnR.Symd = SqlStr(gnR.Symd, 0)
        gnR.Eymd = SqlStr(gnR.Eymd, 0)
        gnR.ohCode = SqlStr(gnR.ohCode, 0)
        gnR.omCode = SqlStr(gnR.omCode, 0)
        gnR.Etc3 = SqlStr(gnR.Etc3, 0)
        gnR.shCode = SqlStr(gnR.shCode, 0)
        gnR.smCode = SqlStr(gnR.smCode, 0)
        gnR.ehCode = SqlStr(gnR.ehCode, 0)
        gnR.emCode = SqlStr(gnR.emCode, 0)
        gnR.docKind = SqlStr(gnR.docKind, 0)
        gnR.docMeonheo = SqlStr(gnR.docMeonheo, 0)
        gnR.Gu = SqlStr(gnR.Gu, 0)
        gnR.Etc7 = SqlStr(gnR.Etc7, 0)
        gnR.Etc8 = SqlStr(gnR.Etc8, 0)
        gnR.drgIndex = SqlStr(gnR.drgIndex, 0)
        gnR.drgNotItem = SqlStr(gnR.drgNotItem, 0)
        gnR.Etc9 = SqlStr(gnR.Etc9, 0)
    End Sub

    ''' <summary>
    ''' Turns the prescription lines into ge rows, records their reference notes in cgR, and writes
    ''' all the rows in one excecutSqlList call at the end.
    ''' </summary>
    Private Sub geTableInsert(ByRef odeR As DBEntri, ByVal pcR() As prescriptionCodeRecord, ByVal giR As giRecord, ByRef cgR() As chamgoRecord)

        Dim i As Integer
        Dim cnt As Integer = 0
        Dim geR As geRecord = New geRecord
        Dim ges As List(Of String) = New List(Of String)

        Dim sqls As String = getGeBase(odeR.dbGFile)
        Dim AkeyS As String
        Dim findKey As String = ""

        With odeR

            ' The loop starts at index 1, so element 0 of pcR is never read.
            For i = 1 To UBound(pcR)

                With pcR(i)

                    ' Lines with a blank ysCode are skipped entirely: they get no row and no
                    ' reference note, and they do not advance cnt.
                    If Trim(.ysCode) <> "" Then
                        ' The group key joins the date and Gyobu as text, for example "20240105"
                        ' and "3" give "202401053".
                        AkeyS = .Ymd & .Gyobu

                        ' cnt restarts only when the key differs from the previous kept line. For
                        ' example, keys A, A, B, A give cnt 1, 2, 1, 1, so a key that reappears
                        ' after another key starts again at 1.
                        If Trim(findKey) <> Trim(AkeyS) Then
                            cnt = 0
                            findKey = AkeyS
                        End If

                        ' cnt becomes the row's Dup, and it is also the line number passed to the
                        ' reference-note calls below.
                        cnt += 1

                        ' 참조가 있는 경우 처방 처방 참조사항 참고
                        If Trim(.JT019) <> "" Then
                            ' The last argument sorts notes by date and then Gyobu, padded to five
                            ' digits. For example, Gyobu "12" becomes "00012", and a non-numeric
                            ' Gyobu gives "00000" through Val.
                            gnChamgoAdd(cgR, .JT019, .Ymd, "3", "JT019", .Key, cnt, True, .Ymd & Format(Val(.Gyobu), "00000"))
                        End If

                        ' 참조가 있는 경우 처방 처방 참조사항 참고
                        If .JT007Auto And Trim(.JT007) <> "" Then
                            ' JT007 is recorded only when the line's JT007Auto flag is set. JT019
                            ' needs only a non-blank value.
                            gnChamgoAdd(cgR, .JT007, .Ymd, "3", "JT007", .Key, cnt, True, .Ymd & Format(Val(.Gyobu), "00000"))
                        End If


                        ' Runs for every kept line, whether or not a note was added above. It uses
                        ' the same kind "3", Key and cnt, so it lines up with those notes.
                        chamgoRecordLinCheck(cgR, "3", .Key, cnt, "", "")

                        ' cnt becomes the ge row's Dup. Two lines with the same key in one run
                        ' therefore get 1, 2 and so on.
                        geR = geStructureSetting(pcR(i), giR, cnt)

                        ges.Add(getGeInsert(geR))

                    End If

                End With

            Next i

            ' Runs once after the loop, with the header from getGeBase and every tuple collected
            ' in ges.
            excecutSqlList(sqls, ges, odeR.dbGDbName)

        End With

    End Sub

    ''' <summary>
    ''' Builds a ge row from the giRecord header and one prescription line, and sets Dup to the
    ''' caller's value.
    ''' </summary>
    Private Function geStructureSetting(ByVal pcR As prescriptionCodeRecord, ByVal giR As giRecord, ByVal Dup As Integer) As geRecord
        ' 명세서 마스터 구조체 기본정보 설정 
        Dim geR As geRecord = New geRecord
        geR.Initialize()
        With geR
            .Week = giR.Week
            .Section = giR.Section
            .Saup = giR.Saup
            .Weibgu = giR.Weibgu
            .Chart = giR.Chart
            .Yuhyung = giR.Yuhyung
            .ackGubun = giR.ackGubun
            .Inymd = giR.Inymd
            .giDup = giR.Dup
            .Ymd = pcR.Ymd
            .Gyobu = pcR.Gyobu
            .Dup = Dup
            .ysCode = pcR.ysCode
            .Ilsu = pcR.Ilsu
            .jojeHaesu = pcR.Jojehaesu
            .yCode = pcR.yCode
            .Yewe = pcR.Yewe
            ' The name is passed through HLeft with a limit of 40 and then through GetStr before
            ' it is stored. Escaping happens later, in getGeInsert or geInsertTable.
            .ysMyung = GetStr(HLeft(pcR.Myung, 40, False), 0)
            .Yakgu = pcR.Yakgu
            ' Ilto is filled from the line's hToyak, not from a field of the same name.
            .Ilto = pcR.hToyak
            .Haesu = pcR.Haesu
            .Chongto = pcR.Chongto
            .yulAek = giR.yulAek
            .Sutak = giR.Sutak
            .Gu = pcR.Gu
            .bonGubun = pcR.bonGubun
            .seCode = pcR.seCode
            ' Etc3 copies seCode after seCode has been set. Neither writer uses Etc3: both put
            ' seCode into ge_etc3.
            .Etc3 = .seCode
        End With
        geStructureSetting = geR

    End Function
    ''' <summary>
    ''' Writes one ge row immediately. Its column list and value order must stay in step with
    ''' getGeBase and getGeInsert.
    ''' </summary>
    Public Sub geInsertTable(ByVal geR As geRecord, ByVal gFile As String, ByVal gdbName As String)

        ' ysMyung is escaped here and left out of geTextFieldsEscape, so it goes through SqlStr
        ' only once.
        geR.ysMyung = SqlStr(geR.ysMyung, 0)
        geTextFieldsEscape(geR)

        Dim sqls As String = " REPLACE INTO ge" & gFile & " ( "
        sqls &= " ge_week, ge_section, ge_saup, ge_weibgu, ge_chart, ge_yuhyung, ge_ackgubun, ge_inymd, ge_gidup, ge_ymd, ge_gyobu, ge_dup, ge_yscode, ge_ilsu, ge_jojehaesu, "
        sqls &= " ge_ycode, ge_yewe, ge_ysmyung, ge_yakgu, ge_ilto, ge_haesu, ge_chongto, ge_yulaek, ge_sutak, ge_etc1, ge_etc2, ge_etc3, ge_etc4, ge_etc5 ) "
        sqls &= " VALUES ( "
        ' giDup, Gyobu and Dup are unquoted and are not passed to geTextFieldsEscape, so they are
        ' treated as numbers. Ilsu, jojeHaesu, Ilto, Haesu and Chongto are quoted as text.
        sqls = sqls & " '" & geR.Week & "', '" & geR.Section & "', '" & geR.Saup & "', '" & geR.Weibgu & "', '" & geR.Chart & "', '" & geR.Yuhyung & "', '" & geR.ackGubun & "', '" & geR.Inymd & "', " & geR.giDup & ", "
        sqls = sqls & " '" & geR.Ymd & "', " & geR.Gyobu & " , " & geR.Dup & ", '" & geR.ysCode & "', '" & geR.Ilsu & "', '" & geR.jojeHaesu & "', '" & geR.yCode & "', '" & geR.Yewe & "', '" & geR.ysMyung & "', "
        ' ge_etc1, ge_etc2 and ge_etc3 receive Gu, bonGubun and seCode.
        sqls = sqls & " '" & geR.Yakgu & "', '" & geR.Ilto & "', '" & geR.Haesu & "', '" & geR.Chongto & "', '" & geR.yulAek & "', '" & geR.Sutak & "', '" & geR.Gu & "', '" & geR.bonGubun & "', '" & geR.seCode & "', "
        sqls = sqls & " '" & geR.Etc4 & "', '" & geR.Etc5 & "' ) "
        My_EXECUTE(myCon, sqls, gdbName)
    End Sub

    ''' <summary>
    ''' Returns the bulk header for the ge table, with no VALUES keyword. The tuples from
    ''' getGeInsert must follow this column order.
    ''' </summary>
    Public Function getGeBase(ByVal gFile As String) As String
        getGeBase = " REPLACE INTO ge" & gFile & " ( 
      ge_week, ge_section, ge_saup, ge_weibgu, ge_chart, ge_yuhyung, ge_ackgubun, ge_inymd, ge_gidup, ge_ymd, ge_gyobu, ge_dup, ge_yscode, ge_ilsu, ge_jojehaesu, 
      ge_ycode, ge_yewe, ge_ysmyung, ge_yakgu, ge_ilto, ge_haesu, ge_chongto, ge_yulaek, ge_sutak, ge_etc1, ge_etc2, ge_etc3, ge_etc4, ge_etc5 )  "

    End Function

    ''' <summary>
    ''' Builds one ge value tuple for the bulk path, escaping fields the same way as geInsertTable.
    ''' </summary>
    Public Function getGeInsert(ByVal geR As geRecord) As String

        geR.ysMyung = SqlStr(geR.ysMyung, 0)
        geTextFieldsEscape(geR)

        ' The tuple mirrors the VALUES clause in geInsertTable field for field, so a change to one
        ' must be repeated in the other and in getGeBase.
        getGeInsert = " ( '" & geR.Week & "', '" & geR.Section & "', '" & geR.Saup & "', '" & geR.Weibgu & "', '" & geR.Chart & "', '" & geR.Yuhyung & "', '" & geR.ackGubun & "', '" & geR.Inymd & "', " & geR.giDup & ", 
        '" & geR.Ymd & "', " & geR.Gyobu & " , " & geR.Dup & ", '" & geR.ysCode & "', '" & geR.Ilsu & "', '" & geR.jojeHaesu & "', '" & geR.yCode & "', '" & geR.Yewe & "', '" & geR.ysMyung & "', 
        '" & geR.Yakgu & "', '" & geR.Ilto & "', '" & geR.Haesu & "', '" & geR.Chongto & "', '" & geR.yulAek & "', '" & geR.Sutak & "', '" & geR.Gu & "', '" & geR.bonGubun & "', '" & geR.seCode & "', 
        '" & geR.Etc4 & "', '" & geR.Etc5 & "' )  "

    End Function

    ''' <summary>
    ''' Escapes every quoted ge field except ysMyung, which its callers escape themselves. giDup,
    ''' Gyobu and Dup are left out because they are written unquoted.
    ''' </summary>
    Private Sub geTextFieldsEscape(ByRef geR As geRecord)
        geR.Week = SqlStr(geR.Week, 0)
        geR.Section = SqlStr(geR.Section, 0)
        geR.Saup = SqlStr(geR.Saup, 0)
        geR.Weibgu = SqlStr(geR.Weibgu, 0)
        geR.Chart = SqlStr(geR.Chart, 0)
        geR.Yuhyung = SqlStr(geR.Yuhyung, 0)
        geR.ackGubun = SqlStr(geR.ackGubun, 0)
        geR.Inymd = SqlStr(geR.Inymd, 0)
        geR.Ymd = SqlStr(geR.Ymd, 0)
        geR.ysCode = SqlStr(geR.ysCode, 0)
        geR.Ilsu = SqlStr(geR.Ilsu, 0)
        geR.jojeHaesu = SqlStr(geR.jojeHaesu, 0)
        geR.yCode = SqlStr(geR.yCode, 0)
        geR.Yewe = SqlStr(geR.Yewe, 0)
        geR.Yakgu = SqlStr(geR.Yakgu, 0)
        geR.Ilto = SqlStr(geR.Ilto, 0)
        geR.Haesu = SqlStr(geR.Haesu, 0)
        geR.Chongto = SqlStr(geR.Chongto, 0)
        geR.yulAek = SqlStr(geR.yulAek, 0)
        geR.Sutak = SqlStr(geR.Sutak, 0)
        geR.Gu = SqlStr(geR.Gu, 0)
        geR.bonGubun = SqlStr(geR.bonGubun, 0)
        geR.seCode = SqlStr(geR.seCode, 0)
        geR.Etc4 = SqlStr(geR.Etc4, 0)
        geR.Etc5 = SqlStr(geR.Etc5, 0)
    End Sub

End Module
