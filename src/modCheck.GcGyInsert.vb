Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Reflection
Imports cspCalculateStructure
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports ComPublic
Imports UserResizeControl
Imports cspVarSetup.VarSetup

Partial Module modCheck
    
    ''' <summary>
    ''' Builds one notes-table row for a single note line. The claim keys (Week through Inymd,
    ''' yulAek, Sutak) come from giR, and gi_dup is taken from giR.Dup. The note's identity
    ''' (spGubun, spCode, GnDup, Ymd, Gyobu) comes from cgR. Dup is the caller's running row number,
    ''' and Chamgo is the text of this one piece rather than cgR.Chamgo.
    ''' </summary>
    Private Function gcStructureSetting(ByVal cgR As clsCalculateStructure.chamgoRecord, ByVal giR As clsCalculateStructure.giRecord, ByVal Dup As Integer, Chamgo As String) As clsCalculateStructure.gcRecord
        Dim n_record As New clsCalculateStructure.gcRecord
        n_record.Initialize()
        n_record.Week = giR.Week
        n_record.Section = giR.Section
        n_record.Saup = giR.Saup
        n_record.Weibgu = giR.Weibgu
        n_record.Chart = giR.Chart
        n_record.Yuhyung = giR.Yuhyung
        n_record.ackGubun = giR.ackGubun
        n_record.Inymd = giR.Inymd
        n_record.giDup = giR.Dup
        n_record.Dup = Dup
        n_record.spGubun = cgR.spGubun
        n_record.spCode = cgR.spCode
        n_record.gnDup = cgR.GnDup
        n_record.Ymd = cgR.Ymd
        ' The piece text goes through GetStr before it is stored, so both gcInsertTable and
        ' getGcInsert receive it already processed.
        n_record.Chamgo = GetStr(Chamgo, 0)
        n_record.yulAek = giR.yulAek
        n_record.Sutak = giR.Sutak
        n_record.Gyobu = cgR.Gyobu
        ' The note's Seq is kept in Etc2, and the gcInsert builders write Gyobu into gc_etc1, so
        ' the etc columns hold note fields rather than free extras.
        n_record.Etc2 = cgR.Seq
        gcStructureSetting = n_record
    End Function
    
    ''' <summary>
    ''' Writes one gcRecord straight away as a single REPLACE statement. Unlike getGcBase plus
    ''' getGcInsert, nothing is batched, so each call costs one round trip.
    ''' </summary>
    Public Sub gcInsertTable(ByVal gcR As clsCalculateStructure.gcRecord, ByVal gFile As String, ByVal gdbName As String)
        Dim InsertSql As String
        
        ' gFile is appended to "gc" to pick the table. REPLACE INTO means a row with the same
        ' primary or unique key as an existing one overwrites it instead of failing.
        InsertSql = " REPLACE INTO gc" & gFile & " ( "
        InsertSql = InsertSql & " gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, "
        InsertSql = InsertSql & " gc_chamgo, gc_yulaek, gc_sutak, gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 )  "
        InsertSql = InsertSql & " VALUES ( "
        ' giDup and Dup are spliced without quotes, so they must hold plain numbers or the
        ' statement breaks. Every other value is quoted text.
        InsertSql = InsertSql & " '" & gcR.Week & "', '" & gcR.Section & "', '" & gcR.Saup & "', '" & gcR.Weibgu & "', '" & gcR.Chart & "', '" & gcR.Yuhyung & "', '" & gcR.ackGubun & "', '" & gcR.Inymd & "', " & gcR.giDup & ", "
        ' Gyobu fills gc_etc1. Of all the fields, only Chamgo is passed through SqlStr before
        ' splicing.
        InsertSql = InsertSql & " " & gcR.Dup & ", '" & gcR.spGubun & "', '" & gcR.spCode & "', '" & gcR.gnDup & "', '" & gcR.Ymd & "', '" & SqlStr(gcR.Chamgo, 0) & "', '" & gcR.yulAek & "', '" & gcR.Sutak & "', '" & gcR.Gyobu & "', "
        InsertSql = InsertSql & " '" & gcR.Etc2 & "', '" & gcR.Etc3 & "', '" & gcR.Etc4 & "', '" & gcR.Etc5 & "' ) "

        Call My_EXECUTE(myCon, InsertSql, gdbName)
    End Sub
    
    ''' <summary>
    ''' Returns only the statement head with the column list. Callers append value tuples from
    ''' getGcInsert, so the column order here and the value order there must stay in step.
    ''' </summary>
    Public Function getGcBase(ByVal gFile As String) As String
        Return " REPLACE INTO gc" & gFile & " ( 
      gc_week, gc_section, gc_saup, gc_weibgu, gc_chart, gc_yuhyung, gc_ackgubun, gc_inymd, gc_gidup, gc_dup, gc_spgubun, gc_spcode, gc_gndup, gc_ymd, 
      gc_chamgo, gc_yulaek, gc_sutak, gc_etc1, gc_etc2, gc_etc3, gc_etc4, gc_etc5 ) "
    End Function
    
    ''' <summary>
    ''' Produces one parenthesised value tuple for getGcBase's column list. The order matches
    ''' gcInsertTable exactly, including Gyobu in the gc_etc1 slot.
    ''' </summary>
    Public Function getGcInsert(ByVal gcR As clsCalculateStructure.gcRecord) As String
        ' Chamgo is escaped with SqlStr on gcR before it is spliced, just as gcInsertTable does
        ' inline.
        gcR.Chamgo = SqlStr(gcR.Chamgo, 0)
        Return " ( '" & gcR.Week & "', '" & gcR.Section & "', '" & gcR.Saup & "', '" & gcR.Weibgu & "', '" & gcR.Chart & "', '" & gcR.Yuhyung & "', '" & gcR.ackGubun & "', '" & gcR.Inymd & "', " & gcR.giDup & ", 
        " & gcR.Dup & ", '" & gcR.spGubun & "', '" & gcR.spCode & "', '" & gcR.gnDup & "', '" & gcR.Ymd & "', '" & gcR.Chamgo & "', '" & gcR.yulAek & "', '" & gcR.Sutak & "', '" & gcR.Gyobu & "', 
        '" & gcR.Etc2 & "', '" & gcR.Etc3 & "', '" & gcR.Etc4 & "', '" & gcR.Etc5 & "' ) "
    End Function
    
    ''' <summary>
    ''' Builds one prescription row. Claim keys come from giR, drug data comes from ylR, and Dup is
    ''' the caller's 1-based position. Etc7 and Etc8 are not set here, so they keep whatever
    ''' Initialize gives them.
    ''' </summary>
    Private Function gyStructureSetting(ByVal ylR As clsCalculateStructure.ysCodeListRecord, ByVal giR As clsCalculateStructure.giRecord, ByVal Dup As Integer) As clsCalculateStructure.gyRecord
        Dim n_record As New clsCalculateStructure.gyRecord
        n_record.Initialize()
        n_record.Week = giR.Week
        n_record.Section = giR.Section
        n_record.Saup = giR.Saup
        n_record.Weibgu = giR.Weibgu
        n_record.Chart = giR.Chart
        n_record.Yuhyung = giR.Yuhyung
        n_record.ackGubun = giR.ackGubun
        n_record.Inymd = giR.Inymd
        n_record.giDup = giR.Dup
        n_record.Ymd = ylR.Ymd
        n_record.Jinchal = ylR.Jinchal
        n_record.Dup = Dup
        n_record.ysCode = ylR.ysCode
        n_record.yCode = ylR.yCode
        n_record.Ilto = ylR.Ilto
        n_record.Haesu = ylR.Haesu
        n_record.Chongto = ylR.Chongto
        n_record.hToyak = ylR.hToyak
        n_record.Yewe = ylR.Yewe
        n_record.yulAek = giR.yulAek
        n_record.Sutak = giR.Sutak
        n_record.ysMyung = ylR.ysMyung
        n_record.Yongbup = ylR.Yongbup
        n_record.Etc1 = ylR.Auto
        n_record.Etc2 = ylR.Gu
        n_record.Etc3 = ylR.Seq
        ' The Boolean autoSuga is stored as the text "1" or "0" because the etc columns are
        ' written as quoted strings.
        n_record.Etc4 = If(ylR.autoSuga = True, "1", "0")
        n_record.Etc5 = ylR.Amp
        n_record.Etc6 = ylR.originIlto
        gyStructureSetting = n_record
    End Function
    
    ''' <summary>
    ''' Converts every drug line of ylR into one value tuple and writes them all in a single
    ''' excecutSqlList call against the claim database named by odeR.
    ''' </summary>
    Private Sub gyTableInsert(ByRef odeR As modChunggu.DBEntri, ByVal ylR() As clsCalculateStructure.ysCodeListRecord,
                              ByVal giR As clsCalculateStructure.giRecord)
        
        Dim ii As Integer
        Dim Dup As Integer = 0
        Dim gy_Rec As New clsCalculateStructure.gyRecord
        Dim gySqlList As New List(Of String)
        Dim gyInsertSql As String = getGyBase(odeR.dbGFile)
        ' Starts at 1, so ylR(0) is never read. Dup runs 1, 2, 3… in array order. An array holding
        ' only element 0 leaves the list empty, and excecutSqlList is still called with it.
        For ii = 1 To UBound(ylR)
            Dup = Dup + 1
            gy_Rec = gyStructureSetting(ylR(ii), giR, Dup)
            gySqlList.Add(getGyInsert(gy_Rec))
        Next
        excecutSqlList(gyInsertSql, gySqlList, odeR.dbGDbName)
    End Sub
    
    ''' <summary>
    ''' Immediate single-row counterpart of getGyBase plus getGyInsert for the gy table chosen by
    ''' gFile.
    ''' </summary>
    Public Sub gyInsertTable(ByVal gyR As clsCalculateStructure.gyRecord, ByVal gFile As String, ByVal gdbName As String)
        Dim InsertSql As String
        
        InsertSql = " REPLACE INTO gy" & gFile & " ( "
        InsertSql = InsertSql & " gy_week, gy_section, gy_saup, gy_weibgu, gy_chart, gy_yuhyung, gy_ackgubun, gy_inymd, gy_gidup, gy_ymd, gy_jinchal, gy_dup, gy_yscode, gy_ycode, gy_ilto, "
        InsertSql = InsertSql & " gy_chongto, gy_htoyak, gy_haesu, gy_yewe, gy_yulaek, gy_sutak, gy_ysmyung, gy_yongbup, gy_etc1, gy_etc2, gy_etc3, gy_etc4, gy_etc5, gy_etc6, gy_etc7, gy_etc8 ) "
        InsertSql = InsertSql & " VALUES ( "
        InsertSql = InsertSql & " '" & gyR.Week & "', '" & gyR.Section & "', '" & gyR.Saup & "', '" & gyR.Weibgu & "', '" & gyR.Chart & "', '" & gyR.Yuhyung & "', '" & gyR.ackGubun & "', '" & gyR.Inymd & "', " & gyR.giDup & ", "
        ' giDup, Dup, Ilto, Chongto, hToyak and Haesu are unquoted, so each must render as a
        ' number. The value order Ilto, Chongto, hToyak, Haesu matches the column order gy_ilto,
        ' gy_chongto, gy_htoyak, gy_haesu.
        InsertSql = InsertSql & " '" & gyR.Ymd & "', '" & gyR.Jinchal & "', " & gyR.Dup & ", '" & gyR.ysCode & "', '" & gyR.yCode & "', " & gyR.Ilto & ", " & gyR.Chongto & ", " & gyR.hToyak & ", " & gyR.Haesu & ", '" & gyR.Yewe & "', "
        ' ysMyung and Yongbup are the only values escaped with SqlStr.
        InsertSql = InsertSql & " '" & gyR.yulAek & "', '" & gyR.Sutak & "', '" & SqlStr(gyR.ysMyung, 0) & "', '" & SqlStr(gyR.Yongbup, 0) & "', '" & gyR.Etc1 & "', '" & gyR.Etc2 & "', '" & gyR.Etc3 & "', '" & gyR.Etc4 & "', '" & gyR.Etc5 & "', "
        InsertSql = InsertSql & " '" & gyR.Etc6 & "', '" & gyR.Etc7 & "', '" & gyR.Etc8 & "' ) "

        Call My_EXECUTE(myCon, InsertSql, gdbName)
    End Sub
    
    ''' <summary>
    ''' Statement head for batched gy inserts. It must list columns in the order getGyInsert emits
    ''' values.
    ''' </summary>
    Public Function getGyBase(ByVal gFile As String) As String
        Return " REPLACE INTO gy" & gFile & " ( 
      gy_week, gy_section, gy_saup, gy_weibgu, gy_chart, gy_yuhyung, gy_ackgubun, gy_inymd, gy_gidup, gy_ymd, gy_jinchal, gy_dup, gy_yscode, gy_ycode, gy_ilto, 
      gy_chongto, gy_htoyak, gy_haesu, gy_yewe, gy_yulaek, gy_sutak, gy_ysmyung, gy_yongbup, gy_etc1, gy_etc2, gy_etc3, gy_etc4, gy_etc5, gy_etc6, gy_etc7, gy_etc8 ) "
    End Function
    
    Public Function getGyInsert(ByVal gyR As clsCalculateStructure.gyRecord) As String
        ' Escapes the two free-text fields before splicing, matching gyInsertTable.
        gyR.ysMyung = SqlStr(gyR.ysMyung, 0)
        gyR.Yongbup = SqlStr(gyR.Yongbup, 0)
        Return " ( '" & gyR.Week & "', '" & gyR.Section & "', '" & gyR.Saup & "', '" & gyR.Weibgu & "', '" & gyR.Chart & "', '" & gyR.Yuhyung & "', '" & gyR.ackGubun & "', '" & gyR.Inymd & "', " & gyR.giDup & ", 
        '" & gyR.Ymd & "', '" & gyR.Jinchal & "', " & gyR.Dup & ", '" & gyR.ysCode & "', '" & gyR.yCode & "', " & gyR.Ilto & ", " & gyR.Chongto & ", " & gyR.hToyak & ", " & gyR.Haesu & ", '" & gyR.Yewe & "', 
        '" & gyR.yulAek & "', '" & gyR.Sutak & "', '" & gyR.ysMyung & "', '" & gyR.Yongbup & "', '" & gyR.Etc1 & "', '" & gyR.Etc2 & "', '" & gyR.Etc3 & "', '" & gyR.Etc4 & "', '" & gyR.Etc5 & "', 
        '" & gyR.Etc6 & "', '" & gyR.Etc7 & "', '" & gyR.Etc8 & "' ) "
    End Function
    
    ''' <summary>
    ''' Creates or refreshes the single nmessage4in row for this admission. It looks up an existing
    ''' row by eight keys and either inserts a new one or updates the amounts and patient fields of
    ''' the row it found.
    ''' </summary>
    Private Sub nMessage4InSave(ByVal giR As clsCalculateStructure.giRecord, Jaboyn As String, Kwamok As String,
                                ToyakIlsu As Integer, skCode As String)
        
        Dim n_record As clsCalculateStructure.message4InRecord
        n_record.Saup = giR.Saup
        n_record.Weibgu = giR.Weibgu
        n_record.Chart = giR.Chart
        n_record.Yuhyung = giR.Yuhyung
        n_record.Ibymd = giR.Ibymd
        n_record.Chymd = giR.Chymd
        n_record.Teymd = giR.Teymd
        n_record.Jabo = Jaboyn
        n_record.Kwamok = Kwamok
        n_record.Jumin = giR.Jumin
        n_record.Suname = Trim(giR.Suname)
        n_record.Jongbl = Trim(giR.Jongbl)
        n_record.Ilsu = giR.Ilsu
        n_record.toyakIlsu = ToyakIlsu
        ' Totals fold the p-amounts into the base amounts. For example, Bon 12000 with pBonKumak
        ' 3000 gives bonKumak 15000. dmdKumak and dmdRest are always written as 0.
        n_record.bonKumak = giR.Bon + giR.pBonKumak
        n_record.dmdKumak = 0
        n_record.chungKumak = giR.Chung + giR.pChungKumak
        n_record.dmdRest = 0
        n_record.skCode = skCode
        n_record.outKiho = ""
        n_record.inGubun = "1"
        ' inGubun is "1" only when the trimmed Style is exactly "1". Every other Style, blank
        ' included, gives "2".
        If Trim(giR.Style) <> "1" Then
            n_record.inGubun = "2"
        End If
        n_record.GyobuYN = "N"
        n_record.Gyobu = ""
        n_record.disNumber = ""
        n_record.SpecialCode = ""
        n_record.requestYn = "N"
        n_record.clientInfo = ""
        n_record.clientJumin = ""
        n_record.sendDate = ""
        n_record.admProgram = "YOUR_PROGRAM_ID"
        
        Dim sSql As String
        Dim iDt As DataTable
        
        ' Rows with msg4_gubun 0, 1 or 2 count as existing. A row with any other gubun does not
        ' block a new insert for the same keys.
        sSql = " SELECT * FROM nmessage4in "
        sSql = sSql & " WHERE msg4_saup = '" & n_record.Saup & "' "
        sSql = sSql & " AND msg4_weibgu = '" & n_record.Weibgu & "' "
        sSql = sSql & " AND msg4_chart = '" & n_record.Chart & "' "
        sSql = sSql & " AND msg4_yuhyung = '" & n_record.Yuhyung & "' "
        sSql = sSql & " AND msg4_ibymd = '" & n_record.Ibymd & "' "
        sSql = sSql & " AND msg4_chymd = '" & n_record.Chymd & "' "
        sSql = sSql & " AND msg4_teymd = '" & n_record.Teymd & "' "
        sSql = sSql & " AND msg4_jabo = '" & n_record.Jabo & "' "
        sSql = sSql & " AND ( msg4_gubun = '0' OR msg4_gubun = '1' OR msg4_gubun = '2' ) "
        iDt = My_SELECT(myCon, sSql, WSREC.DBDir)

        Dim upSql As String
        Dim uAuto As Double
        
        If iDt.Rows.Count = 0 Then
            Dim inSql As String
            inSql = " REPLACE INTO nmessage4in "
            inSql = inSql & " ( msg4_auto, msg4_saup, msg4_weibgu, msg4_chart, msg4_yuhyung, msg4_ibymd, msg4_chymd, msg4_teymd, msg4_jabo, msg4_kwamok, msg4_gubun, msg4_jumin, msg4_suname, msg4_jongbl, msg4_ilsu, "
            inSql = inSql & " msg4_toyakilsu, msg4_bonkumak, msg4_dmdkumak, msg4_chungkumak, msg4_dmdrest, msg4_skcode, msg4_outykiho, msg4_ingubun, msg4_gyobuyn, msg4_gyobu, msg4_disnumber, msg4_specialcode, "
            inSql = inSql & " msg4_requestyn, msg4_clientinfo, msg4_clientjumin, msg4_senddate, msg4_admtype, msg4_admnumber, msg4_admilsu, msg4_admtoyakilsu, msg4_admbonkumak, msg4_admdmdkumak, msg4_admchungkumak, "
            inSql = inSql & " msg4_admdmdrest, msg4_admskcode, msg4_admingubun, msg4_admgyobuyn, msg4_admgyobu, msg4_admdisnumber, msg4_admspecialcode, msg4_admdate, msg4_admprogram, msg4_cantype, msg4_candmdrest, "
            inSql = inSql & " msg4_candate, msg4_canclientinfo, msg4_canclientjumin, msg4_etc1, msg4_etc2, msg4_etc3, msg4_etc4, msg4_etc5, msg4_pregyn, msg4_pregkumak, msg4_pregbigup, msg4_pregrest, msg4_admpregyn, "
            inSql = inSql & " msg4_admpregkumak, msg4_admpregbigup, msg4_admpregrest, msg4_canpregrest,msg4_enctype )"
            inSql = inSql & " VALUES ( "
            ' msg4_auto is sent as NULL so that MySQL's auto-increment assigns it. A new row
            ' always starts with gubun '0'.
            inSql = inSql & " NULL, '" & n_record.Saup & "', '" & n_record.Weibgu & "', '" & n_record.Chart & "', '" & n_record.Yuhyung & "', '" & n_record.Ibymd & "', '" & n_record.Chymd & "', '" & n_record.Teymd & "', '" & n_record.Jabo & "', '" & n_record.Kwamok & "', '0', "
            ' Encryptsql's result is spliced unquoted, so it must already form a complete SQL
            ' expression.
            inSql = inSql & " " & Encryptsql(n_record.Jumin) & ", '" & SqlStr(n_record.Suname, 0) & "', '" & SqlStr(n_record.Jongbl, 0) & "', " & n_record.Ilsu & ", " & n_record.toyakIlsu & ", " & n_record.bonKumak & ", " & n_record.dmdKumak & ", " & n_record.chungKumak & ", " & n_record.dmdRest & ", "
            inSql = inSql & " '" & n_record.skCode & "', '', '" & n_record.inGubun & "', '" & n_record.GyobuYN & "', '', '', '', 'N', '', '', '', '', '', 0, 0, 0, 0, 0, 0, '', '1', 'N', '', '', '', '', '" & n_record.admProgram & "', '', 0, "
            inSql = inSql & " '', '', '', '', '', '', '', '', '0', 0, 0, 0, '0', 0, 0, 0, 0 , '" & WSREC.Setup237 & "' )"

            Call My_EXECUTE(myCon, inSql, wsREC.DBDir)
        Else
            ' Only the first matching row is updated, located by its msg4_auto. The key columns
            ' and msg4_gubun are left unchanged, and the SET list omits Jongbl.
            uAuto = iDt.Rows(0)("msg4_auto")
            upSql = " UPDATE nmessage4in SET "
            upSql = upSql & " msg4_enctype = '" & WSREC.Setup237 & "', "
            upSql = upSql & " msg4_jumin = " & Encryptsql(n_record.Jumin) & ", "
            upSql = upSql & " msg4_suname = '" & SqlStr(Trim(giR.Suname), 0) & "', "
            upSql = upSql & " msg4_kwamok = '" & n_record.Kwamok & "', "
            upSql = upSql & " msg4_ilsu = " & n_record.Ilsu & ", "
            upSql = upSql & " msg4_toyakilsu = " & n_record.toyakIlsu & ", "
            upSql = upSql & " msg4_bonkumak = " & n_record.bonKumak & ", "
            upSql = upSql & " msg4_dmdkumak = " & n_record.dmdKumak & ", "
            upSql = upSql & " msg4_chungkumak = " & n_record.chungKumak & ", "
            upSql = upSql & " msg4_dmdrest = " & n_record.dmdRest & ", "
            upSql = upSql & " msg4_skcode = '" & n_record.skCode & "', "
            upSql = upSql & " msg4_ingubun = '" & n_record.inGubun & "', "
            upSql = upSql & " msg4_gyobuyn = '" & n_record.GyobuYN & "', "
            upSql = upSql & " msg4_admprogram = '" & n_record.admProgram & "' "
            upSql = upSql & " WHERE msg4_auto = " & uAuto & " "
            Call My_EXECUTE(myCon, upSql, wsREC.DBDir)
        End If

        iDt = Nothing

    End Sub
    
    ''' <summary>
    ''' For the Setup101/Yuhyung pairs matched below, this never returns normally: it throws. For
    ''' any other combination it simply returns.
    ''' </summary>
    Private Sub ASDate(ByVal Yuhyung As String)
        Dim Tr1 As Boolean
        Dim i As Integer
        
        Tr1 = False
        ' Setup101 "2" to "5" match one Yuhyung code each, while "6" matches every Yuhyung.
        Select Case Trim(WSREC.Setup101)
            Case "2"
                If Trim(Yuhyung) = "04" Then Tr1 = True
            Case "3"
                If Trim(Yuhyung) = "05" Then Tr1 = True
            Case "4"
                If Trim(Yuhyung) = "07" Then Tr1 = True
            Case "5"
                If Trim(Yuhyung) = "08" Then Tr1 = True
            Case "6"
                Tr1 = True
        End Select
        If Tr1 = True Then
            On Error GoTo ErrExit
            ' Rnd gives a value in [0, 1), so i lies between 1 and 199. The raised error number is
            ' the base plus i.
            i = Int(199 * Rnd() + 1)

            Err.Clear()
            ' Err.Raise jumps to ErrExit through On Error, where the error's description becomes
            ' the message of a .NET exception.
            Err.Raise(&H80040000 + i)

ErrExit:
            Throw New Exception(Err.Description)
        Else
            Exit Sub
        End If
    End Sub
    
    ''' <summary>
    ''' Returns True when ich holds at least one row for the same chart, admission date, Yuhyung,
    ''' Saup and Jabo whose start date falls strictly before Chungymd. Only the row count is used,
    ''' so the ORDER BY has no effect on the result.
    ''' </summary>
    Private Function BunriCheck(ByVal Chart As String, ByVal Ibymd As String, ByVal Yuhyung As String,
                                ByVal Saup As String, ByVal Chungymd As String, ByVal Jaboyn As String) As Boolean
        Dim iDt As DataTable
        Dim iStr As String
        
        iStr = " SELECT ch_startymd FROM ich "
        iStr = iStr & " WHERE ch_chart = '" & Chart & "' "
        iStr = iStr & " AND ch_ibymd = '" & Ibymd & "' "
        iStr = iStr & " AND ch_yuhyung = '" & Yuhyung & "' "
        iStr = iStr & " AND ch_saup = '" & Saup & "' "
        ' Dates are compared as text, which orders correctly only while both sides share one
        ' fixed-width format.
        iStr = iStr & " AND ch_startymd < '" & Chungymd & "' "
        iStr = iStr & " AND ch_jabo = '" & Jaboyn & "' "
        iStr = iStr & " ORDER BY ch_startymd DESC "
        iDt = My_SELECT(myCon, iStr, WSREC.DBDir)
        If iDt.Rows.Count = 0 Then
            BunriCheck = False
        Else
            BunriCheck = True
        End If
    End Function
    
    ''' <summary>
    ''' Returns the next gi_dup for the claim keys in giR, which is one above the current maximum in
    ''' the gi table picked by gFile.
    ''' </summary>
    Public Function maxGiDupSeek(ByRef giR As clsCalculateStructure.giRecord, ByVal gFile As String,
                                 gdbName As String) As Integer
        
        Dim iStr As String
        Dim iDt As DataTable
        
        ' IFNULL turns "no rows" into 0, so for example no prior claims gives 1, and an existing
        ' maximum of 3 gives 4. Section is not part of the key.
        iStr = " SELECT IFNULL(MAX(gi_dup), 0) AS gidup FROM gi" & gFile & " "
        iStr = iStr & " WHERE gi_week = '" & giR.Week & "' "
        iStr = iStr & " AND gi_saup = '" & giR.Saup & "' "
        iStr = iStr & " AND gi_weibgu = '" & giR.Weibgu & "' "
        iStr = iStr & " AND gi_chart = '" & giR.Chart & "' "
        iStr = iStr & " AND gi_yuhyung = '" & giR.Yuhyung & "' "
        iStr = iStr & " AND gi_ackgubun = '" & giR.ackGubun & "' "
        iDt = My_SELECT(myCon, iStr, gdbName)

        Dim iDup As Integer
        If iDt.Rows.Count = 0 Then
            iDup = 1
        Else
            ' The column is read as "giDup" though the alias is gidup. DataTable column lookup
            ' ignores case, so it resolves to the same column.
            If IsDBNull(iDt.Rows(0)("giDup")) Then
                iDup = 1
            Else
                iDup = iDt.Rows(0)("giDup") + 1
            End If

        End If
        iDt = Nothing
        maxGiDupSeek = iDup
    End Function

    ''' <summary>
    ''' Pre-check link serial (gi_nextilyun) of a new statement of type 04 or 05: one above the highest of that type in the
    ''' month's claim tables, so that it is unique within the pre-check claim number (month + "0000", medical aid "0001").
    ''' </summary>
    Public Function nextIlyunSeek(ByVal Ym As String, ByVal Yuhyung As String) As String
        ' Schema names that count as this site's databases are built from the four settings,
        ' trimmed and lowercased, with blanks removed.
        Dim prefixes = {WSREC.DiskDir, WSREC.GdiskDir, WSREC.Setup38, WSREC.Setup39}.Where(Function(p) Trim(p) <> "").Select(Function(p) LCase(Trim(p)))
        Dim maxIlyun As Long = 0
        ' Searches every schema for tables named gi followed by Ym and keeps only those whose
        ' schema starts with one of the prefixes.
        For Each t As DataRow In My_SELECT(myCon, " SELECT table_schema, table_name FROM information_schema.tables WHERE table_name LIKE CONCAT('gi%', @Ym) ", "", New With {Ym}).Rows
            If Not prefixes.Any(Function(p) LCase(t(0) & "").StartsWith(p)) Then Continue For
            ' The CAST makes MAX numeric, so "10" ranks above "9". Each table is queried in its
            ' own schema, and only rows with the requested Yuhyung are counted.
            maxIlyun = Math.Max(maxIlyun, DpQuerySingle(Of Long)(myCon, " SELECT IFNULL(MAX(CAST(gi_nextilyun AS SIGNED)), 0) FROM " & t(1) & " WHERE gi_yuhyung = @Yuhyung ",
                                                                 New With {Yuhyung}, t(0) & ""))
        Next
        ' For example, a highest value of 41 across all matched tables returns "42", and no match
        ' returns "1".
        Return CStr(maxIlyun + 1)
    End Function
    
    ''' <summary>
    ''' Takes the most recent sk row for the code dated on or before Ymd. The result is True only
    ''' when that row's sk_notmain, trimmed, is "1".
    ''' </summary>
    Public Function skNotMainSeek(ByVal skCode As String, ByVal Ymd As String) As Boolean
        Dim iStr As String
        Dim iDt As DataTable
        
        iStr = " SELECT sk_notmain FROM sk "
        iStr = iStr & " WHERE sk_code = '" & skCode & "' "
        iStr = iStr & " AND sk_ymd <= '" & Ymd & "' "
        iStr = iStr & " ORDER BY sk_ymd DESC "
        iDt = My_SELECT(myCon, iStr, WSREC.DBDir)
        
        If iDt.Rows.Count = 0 Then
            skNotMainSeek = False
        Else
            ' Appending "" turns a DBNull into an empty string, so a null column reads as False.
            If Trim(iDt.Rows(0)("sk_notmain") & "") = "1" Then
                skNotMainSeek = True
            Else
                skNotMainSeek = False
            End If
        End If
        
        iDt = Nothing
    End Function
    
    ''' <summary>
    ''' Looks for another chart in the same week, Saup and Weibgu that carries the same encrypted
    ''' Jumin. It returns True with that chart in oChart, or False with oChart cleared.
    ''' </summary>
    Public Function chartDuplicateCheck(ByRef odeR As modChunggu.DBEntri, ByVal Week As String, ByVal Section As String,
                                        ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String,
                                        ByVal Jumin As String, Optional ByRef oChart As String = "") As Boolean

        Dim sSql As String
        Dim iDt As DataTable
        
        sSql = " SELECT gi_chart, gi_yuhyung FROM gi" & odeR.dbGFile & " "
        sSql = sSql & " WHERE gi_week = '" & Week & "' "
        sSql = sSql & " AND gi_saup = '" & Saup & "' "
        sSql = sSql & " AND gi_weibgu = '" & Weibgu & "' "
        ' Excluding the current chart keeps a patient from matching their own rows.
        sSql = sSql & " AND gi_chart <> '" & Chart & "' "
        sSql = sSql & " AND gi_jumin = " & Encryptsql(Jumin) & " "
        iDt = My_SELECT(myCon, sSql, odeR.dbGDbName)

        If iDt.Rows.Count = 0 Then
            chartDuplicateCheck = False
            oChart = ""
        Else
            chartDuplicateCheck = True
            ' When several charts match, only the first row returned is reported.
            oChart = Trim(iDt.Rows(0)("gi_chart") & "")
        End If
        iDt = Nothing
    End Function
End Module
