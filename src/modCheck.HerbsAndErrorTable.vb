' Turns the prescription lines of a HerbsRxModel into jyRecord entries, and from those into
' code-list and prescription-code rows that are appended to a checkDateRecord. Each array here is
' grown with ReDim Preserve from UBound + 1, so slot 0 is never filled by these routines and
' entries start at 1. The error routines follow the same rule. Lookup helpers query the hhy, hysk
' and hjk tables to resolve codes. errorTableCreate must run before erorrTableInsert, because it
' sets odeR.errorTable and builds the table that the inserts target.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon

Partial Module modCheck
	
	''' <summary>
	''' Copies the fields of jyR into a new ysCodeListRecord and appends it to cdR.ylR; Seq takes
	''' CInt(jyR.mIlto), so a fractional value is rounded with banker's rounding, e.g. 2.5 becomes
	''' 2.
	''' </summary>
	Private Sub ylRecordInsert(ByRef cdR As checkDateRecord, ByVal jyR As jyRecord)
		
		Dim kwR As ysCodeListRecord
		Dim Rcnt As Integer
		
		kwR = New ysCodeListRecord
		
		Rcnt = 0
		kwR.Initialize()
		kwR.ysCode = jyR.ysCode
		kwR.Ymd = jyR.Ymd
		kwR.Dup = jyR.Dup
		kwR.yCode = jyR.yCode
		kwR.Danga = jyR.Danga
		kwR.Ilto = jyR.Ilto
		kwR.Chongto = jyR.Chongto
		kwR.hToyak = jyR.Htoyak
		kwR.Haesu = jyR.Haesu
		kwR.Yewe = jyR.Wecode
		kwR.Jinchal = jyR.Jinchal
		kwR.ysMyung = jyR.Myung
		kwR.Yongbup = jyR.Yongbup
		kwR.Auto = jyR.Auto
		kwR.Gu = jyR.Gu
		kwR.Seq = CInt(jyR.mIlto)
        kwR.autoSuga = jyR.autoSuga
        kwR.Amp = jyR.Amp
		kwR.originIlto = jyR.originIlto
		
		' cdR.ylR must already be dimensioned, since UBound throws on Nothing; with only slot 0
		' present, UBound is 0 and the new record lands in slot 1.
		Rcnt = UBound(cdR.ylR)
		Rcnt = Rcnt + 1
		ReDim Preserve cdR.ylR(Rcnt)
		cdR.ylR(Rcnt) = kwR
		
	End Sub
	
	''' <summary>
	''' Stops at the first line whose Gagam, compared case-insensitively through UCase, is N, P, M
	''' or O; an empty Rxls collection falls through to False.
	''' </summary>
	Private Function herbsPlusMinusExist(ByVal rx As HerbsRxModel) As Boolean
		
		For Each rxl In rx.Rxls
			Select Case UCase(rxl.Gagam)
				Case "N", "P", "M", "O"
					Return True
			End Select
		Next
		
		Return False
	End Function
	
	''' <summary>
	''' Both branches set Ilto to Amount * 2 with Haesu 2 and Htoyak = Amount, e.g. Amount 1.5 gives
	''' Ilto 3. Gubun "03" takes its code and name from Hmb.Sungbun and Hmb.Medname, uses Yakgu "6"
	''' and fills kbGyobu and kbChongto; any other Gubun uses Rxl.Code and Hmb.Name with Yakgu "5".
	''' </summary>
	Private Function herbsRxlSetting(ByVal rx As HerbsRxModel, ByVal Rxl As HerbsRxlModel, ByVal Hmb As HerbsMedBasisModel, Optional ByVal plusMinusExist As Boolean = False, Optional ByVal rxCode As String = "") As jyRecord
		
		Dim jyR As jyRecord
		
		jyR = New jyRecord
		jyR.Initialize()
		
		Select Case Trim(rx.Gubun)
			Case "03"
				jyR.ysCode = Trim(Hmb.Sungbun)
				jyR.yCode = Trim(Hmb.Sungbun)
				jyR.Myung = Trim(Hmb.Medname)
				jyR.Jkymd = Trim(Hmb.Symd)
				jyR.Gu = rx.Gu
				jyR.Danga = Rxl.Danga
				jyR.Kumak = Rxl.Kumak
				jyR.Ilto = Rxl.Amount * 2
				jyR.Haesu = 2
				jyR.Htoyak = Rxl.Amount
				jyR.Chongto = 1
				jyR.Yongbup = ""
				jyR.Yakgu = "6"
				jyR.Gasan = "1"
				jyR.hCode = "03"
				jyR.mCode = "12"
				jyR.ohCode = jyR.hCode
				jyR.omCode = jyR.mCode
				jyR.Kumak1 = Rxl.Kumak
				jyR.Sungbun = Hmb.Sungbun
                ' seCode joins the upper-cased Gagam with rxCode, e.g. Gagam "p" and rxCode "A1"
                ' give "PA1".
                jyR.seCode = UCase(Rxl.Gagam) + rxCode
                jyR.kbGyobu = rx.Num
                jyR.kbChongto = rx.Chongto
            Case Else
                jyR.ysCode = Trim(Rxl.Code)
                jyR.yCode = Trim(Rxl.Code)
                jyR.Myung = Trim(Hmb.Name)
                jyR.Jkymd = Trim(Hmb.Symd)
                jyR.Gu = rx.Gu
                jyR.Danga = Rxl.Danga
                jyR.Kumak = Rxl.Kumak
                jyR.Ilto = Rxl.Amount * 2
                jyR.Haesu = 2
                jyR.Htoyak = Rxl.Amount
                jyR.Chongto = 1
                jyR.Yongbup = ""
                jyR.Yakgu = "5"
                jyR.Gasan = "1"
                jyR.hCode = "03"
                jyR.mCode = "12"
                jyR.ohCode = jyR.hCode
                jyR.omCode = jyR.mCode
                jyR.Kumak1 = Rxl.Kumak
                jyR.Sungbun = Hmb.Sungbun
                jyR.seCode = UCase(Rxl.Gagam) + rxCode
        End Select

        jyR.Kind = "1"
		
		Return jyR
		
	End Function
	
	''' <summary>
	''' Builds a prescriptionCodeRecord from jyR and appends it to cdR.pcR; Dup is computed before
	''' the ReDim as UBound + 1, so it equals the slot the record ends up in.
	''' </summary>
	Private Function prescriptionCodeInsertH(ByRef odeR As DBEntri, ByRef cdR As checkDateRecord, ByVal jyR As jyRecord, ByVal adR As calculateDateRecord, ByVal clsCalculate As Object, ByVal dbName As String, ByVal jcTbl As String, ByRef errorCodes As String) As Boolean
		
        Dim insCount As Integer
        Dim pcR As prescriptionCodeRecord

        pcR = New prescriptionCodeRecord
		pcR.Initialize()
		
		
		pcR.Ymd = adR.jrR.Ymd
		pcR.Dup = UBound(cdR.pcR) + 1
		pcR.Gyobu = CStr(jyR.kbGyobu)
		pcR.ysCode = jyR.ysCode
		pcR.yCode = jyR.yCode
		pcR.Myung = jyR.Myung
		pcR.hToyak = jyR.Htoyak
		pcR.Haesu = jyR.Haesu
		pcR.Chongto = jyR.Chongto
		pcR.Ilsu = jyR.kbChongto
		pcR.Jojehaesu = 0
		pcR.Yakgu = jyR.Yakgu
		pcR.Yewe = jyR.Yewe
		pcR.hCode = jyR.hCode
		pcR.mCode = jyR.mCode
		pcR.Gu = jyR.Gu
		
		' Only a trimmed Gu of "3" yields bonGubun "U"; every other value gives "0".
		If Trim(pcR.Gu) = "3" Then
			pcR.bonGubun = "U"
		Else
			pcR.bonGubun = "0"
		End If
		
		pcR.seCode = jyR.seCode
		
		' The key pads Gyobu to five digits through Val, e.g. "12" becomes "00012"; a non-numeric
		' Gyobu gives Val 0, which becomes "00000".
		pcR.Key = adR.jrR.Ymd & Format(Val(pcR.Gyobu), "00000") & pcR.yCode & pcR.hCode & pcR.mCode & pcR.hToyak & pcR.Haesu & pcR.Yakgu & jyR.Dup
		
		insCount = UBound(cdR.pcR) + 1
		ReDim Preserve cdR.pcR(insCount)
		cdR.pcR(insCount) = pcR
		
		Return True
		
	End Function
	
	''' <summary>
	''' Returns the trimmed hy_index of the first hhy row for hyCode, or an empty string when no row
	''' matches; concatenating with "" turns a DBNull value into an empty string.
	''' </summary>
	Private Function hyIndexSeek(ByVal hyCode As String) As String
		
		Dim SQL As String
		Dim dataTable As DataTable
		
		SQL = " SELECT hy_index FROM hhy "
		SQL = SQL & " WHERE hy_code = '" & escapeSqlValue(hyCode) & "' "
		dataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
		
		If dataTable.Rows.Count < 1 Then
            hyIndexSeek = ""
		Else
			hyIndexSeek = Trim(CStr(dataTable.Rows(0).Item("hy_index") & ""))
		End If
		
		dataTable = Nothing
		
	End Function
	
	''' <summary>
	''' Each hy_skcode is prefixed with a tab, in hy_seq order, so the result always starts with a
	''' tab: codes A and B give vbTab &amp; "A" &amp; vbTab &amp; "B". No matching rows gives "".
	''' </summary>
	Public Function hySkSeek(ByVal hyCode As String) As String
		
		Dim SQL As String
		Dim seekHySkcode As String
		Dim rowHySkcode As String
		Dim dataTable As DataTable
		
		SQL = " SELECT * FROM hysk "
		SQL = SQL & " WHERE hy_code = '" & escapeSqlValue(hyCode) & "' "
		SQL = SQL & " AND hy_index = '1' "
		SQL = SQL & " ORDER BY hy_seq ASC "
		dataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
		
		If dataTable.Rows.Count < 1 Then
            dataTable = Nothing
            hySkSeek = ""
		Else
			seekHySkcode = ""
			For Each recordRow As DataRow In dataTable.Rows
				rowHySkcode = Trim(CStr(recordRow.Item("hy_skcode") & ""))
				seekHySkcode = seekHySkcode & vbTab & rowHySkcode
			Next 
			dataTable = Nothing
			hySkSeek = seekHySkcode
		End If
		
	End Function
	
	''' <summary>
	''' ohyCode is returned unchanged unless its hy_index is "1" and hysk yields at least one code.
	''' hyCode2 is written only when a second code exists; otherwise the caller's value is kept.
	''' </summary>
	Private Function complexHyulSeek(ByVal ohyCode As String, ByRef hyCode2 As String) As String
		
		Dim hyCodeList As String
		Dim hyCodes As String
		Dim codes() As String
		
		complexHyulSeek = ""
		hyCodeList = ""
		codes = Nothing
		
		If hyIndexSeek(ohyCode) <> "1" Then
			complexHyulSeek = ohyCode
			Exit Function
		End If
		
		hyCodeList = hySkSeek(ohyCode)
		If Trim(hyCodeList) = "" Then
			complexHyulSeek = ohyCode
			Exit Function
		End If
		
		' Because of the leading tab, Split puts "" at index 0, e.g. {"", "A", "B"}. This is why
		' the first real code is at index 1 and the second at index 2.
		codes = Split(hyCodeList, vbTab)
		If codes.Count < 2 Then
			complexHyulSeek = ohyCode
			Exit Function
		End If
		
		hyCodes = codes(1)
		If codes.Count > 2 Then hyCode2 = codes(2)
		
		complexHyulSeek = hyCodes
		
	End Function
	
	''' <summary>
	''' Picks the hjk row for seCode with the latest jk_ymd on or before Ymd; this works as a string
	''' comparison on equal-length yyyymmdd values. If no row matches, seCode itself is used.
	''' </summary>
	Private Function seCodeSeek(ByVal seCode As String, ByVal Ymd As String) As String
		
		Dim SQL As String
		Dim seekCode As String
		Dim dataTable As DataTable
		
		SQL = " SELECT jk_ycode FROM hjk "
		SQL = SQL & " WHERE jk_code = '" & escapeSqlValue(seCode) & "' "
		SQL = SQL & " AND jk_ymd <= '" & escapeSqlValue(Ymd) & "' "
		SQL = SQL & " ORDER BY jk_ymd DESC "
		SQL = SQL & " LIMIT 1 "
		dataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
		
		If dataTable.Rows.Count = 0 Then
			seekCode = Trim(seCode)
		Else
			seekCode = Trim(CStr(dataTable.Rows(0).Item("jk_ycode") & ""))
		End If
		
		dataTable = Nothing
		
		' From the threshold date onward, the first 9 characters are kept; before it, 4 characters
		' from position 2. For example, "X12345678Z" gives "X12345678" or "1234".
		If Trim(Ymd) >= "20100101" Then
			seCodeSeek = Left(seekCode, 9)
		Else
			seCodeSeek = Mid(seekCode, 2, 4)
		End If
		
	End Function
	
	Public Sub errorTableCreate(ByRef odeR As DBEntri)
		
		Dim SQL As String
		
		' The table name joins three DBEntri fields with COMNAME, and hyphens are replaced by
		' underscores so the name works as an unquoted identifier.
		odeR.errorTable = odeR.dbSaup & odeR.dbWeibgu & odeR.dbGFile & Replace(COMNAME, "-", "_")
		
        ' Any existing table of that name in the "test" database is dropped first, so each call
        ' starts with an empty table.
        If TableExist(myCon, "", "test", odeR.errorTable, False) Then
            SQL = " DROP TABLE " & odeR.errorTable & " "
            My_EXECUTE(myCon, SQL, "test")
        End If

        SQL = " CREATE TABLE " & odeR.errorTable & " ( "
        SQL = SQL & " err_index VARCHAR(1) NOT NULL, "
        SQL = SQL & " err_saup VARCHAR(2) NOT NULL, "
        SQL = SQL & " err_weibgu VARCHAR(1) NOT NULL, "
        SQL = SQL & " err_chart VARCHAR(8) NOT NULL, "
        SQL = SQL & " err_yuhyung VARCHAR(2) NOT NULL, "
        SQL = SQL & " err_ymd VARCHAR(8) NOT NULL, "
        SQL = SQL & " err_jy VARCHAR(1) NOT NULL, "
        SQL = SQL & " err_errorcode VARCHAR(5) NOT NULL, "
        SQL = SQL & " err_yscode VARCHAR(20) NOT NULL, "
        SQL = SQL & " err_ycode VARCHAR(9) NOT NULL, "
        SQL = SQL & " err_ysmyung VARCHAR(255) DEFAULT '', "
        SQL = SQL & " err_suname VARCHAR(50) DEFAULT '', "
        SQL = SQL & " err_errorname VARCHAR(255) DEFAULT '', "
        SQL = SQL & " err_ibymd VARCHAR(8) DEFAULT '', "
        SQL = SQL & " err_startymd VARCHAR(8) DEFAULT '', "
        SQL = SQL & " err_endymd VARCHAR(8) DEFAULT '', "
        SQL = SQL & " err_extend VARCHAR(255) DEFAULT '', "
        SQL = SQL & " err_jabo VARCHAR(1) DEFAULT '', "
        SQL = SQL & " err_kwamok VARCHAR(2) DEFAULT '', "
        SQL = SQL & " err_itvcode VARCHAR(10) DEFAULT '', "
        SQL = SQL & " err_itsanghae VARCHAR(10) DEFAULT '', "
        ' The ten-column primary key pairs with REPLACE INTO in erorrTableInsert: a second error
        ' with the same key values overwrites the first instead of failing.
        SQL = SQL & " PRIMARY KEY ( err_index, err_saup, err_weibgu, err_chart, err_yuhyung, err_ymd, err_jy, err_errorcode, err_yscode, err_ycode )) "
        My_EXECUTE(myCon, SQL, "test")

    End Sub

    ''' <summary>
    ''' Runs one REPLACE statement per entry from index 1 up to UBound, so slot 0 is skipped and a
    ''' list holding only slot 0 writes nothing. Per-entry fields come from erR; the list-level
    ''' fields repeat on every row.
    ''' </summary>
    Public Sub erorrTableInsert(ByVal errorTable As String, ByVal oelR As errorListRecord)

        Dim SQL As String
        Dim recCnt As Integer
        Dim cnt As Integer

        SQL = ""
        recCnt = 0
        cnt = 0
        recCnt = UBound(oelR.erR)
        If recCnt < 1 Then Exit Sub

        For cnt = 1 To recCnt
            SQL = " REPLACE INTO " & errorTable & " "
            SQL = SQL & " ( err_index, err_saup, err_weibgu, err_chart, err_yuhyung, err_ymd, err_jy, err_errorcode, err_yscode, err_ycode, err_ysmyung, err_suname, err_errorname, err_ibymd, err_startymd, "
            SQL = SQL & " err_endymd, err_extend, err_jabo, err_kwamok, err_itvcode, err_itsanghae ) "
            SQL = SQL & " VALUE ( "
            SQL = SQL & " '" & escapeSqlValue(oelR.erR(cnt).Index) & "', '" & escapeSqlValue(oelR.Saup) & "', '" & escapeSqlValue(oelR.Weibgu) & "', '" & escapeSqlValue(oelR.Chart) & "', '" & escapeSqlValue(oelR.Yuhyung) & "', '" & escapeSqlValue(oelR.erR(cnt).Ymd) & "', '" & escapeSqlValue(oelR.erR(cnt).Jy) & "', '" & escapeSqlValue(oelR.erR(cnt).errorCode) & "', "
            SQL = SQL & " '" & escapeSqlValue(oelR.erR(cnt).ysCode) & "', '" & escapeSqlValue(oelR.erR(cnt).yCode) & "', '" & escapeSqlValue(oelR.erR(cnt).ysMyung) & "', '" & escapeSqlValue(oelR.Suname) & "', '" & escapeSqlValue(oelR.erR(cnt).errorName) & "', '" & escapeSqlValue(oelR.Ibymd) & "', "
            SQL = SQL & " '" & escapeSqlValue(oelR.Startymd) & "', '" & escapeSqlValue(oelR.Endymd) & "', '" & escapeSqlValue(oelR.erR(cnt).Extend) & "', '" & escapeSqlValue(oelR.Jabo) & "', '" & escapeSqlValue(oelR.Kwamok) & "', '" & escapeSqlValue(oelR.itVcode) & "', '" & escapeSqlValue(oelR.itSanghae) & "' ) "
            My_EXECUTE(myCon, SQL, "test")

        Next

    End Sub

    ''' <summary>
    ''' Builds one line per error as "오류번호 :" (error number) plus the code, then "  오류내용 :" (error
    ''' content) plus the name. A CRLF is added only once the text is non-blank, so the first line
    ''' has no leading break.
    ''' </summary>
    Public Function errorMessageMaking(ByVal oelR As errorListRecord) As String

        Dim recordCount As Integer
        Dim cnt As Integer
        Dim errorMessage As String

        errorMessage = ""
        recordCount = 0
        cnt = 0
        recordCount = UBound(oelR.erR)
        If recordCount < 1 Then
            errorMessageMaking = ""
            Exit Function
        End If

        For cnt = 1 To recordCount
            errorMessage = errorMessage & IIf(Trim(errorMessage) <> "", vbCrLf, "") & "오류번호 :" & oelR.erR(cnt).errorCode & "  오류내용 :" & oelR.erR(cnt).errorName
        Next

        errorMessageMaking = errorMessage

    End Function

End Module
