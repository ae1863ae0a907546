Option Strict Off
Option Explicit On

Imports ComPublic.modCStr
Imports ComPublic.ComLibrary
Imports System.Data
Imports System.Data.SqlClient
Imports braneTec.modChunggu
Imports braneTec.frmEDI

Imports ComPublic
Imports cspCalculateStructure
Imports cspModCommon

Partial Public Class frmEDI
    Inherits Form
	
	''' <summary>
	''' Builds each path by appending a fixed name to the trimmed accept directory. The .1 file is
	''' loaded under the "N1101" tag. The .2 and .3 files are read only when that first samFileLoad
	''' call returns True. This order matters because N1102Save and N1103Save store a line only when
	''' an n1101 row with the same transmission number already exists.
	''' </summary>
	Private Sub N110FileRead()
		Dim asFile As String
		
        asFile = Trim(edR.HIRAAcceptDIR) & "n110.1"
		
		' When the header load returns False, the .2 and .3 files are never opened, so no detail
		' rows from this set are saved.
		If samFileLoad(asFile, "N1101") Then
			asFile = Trim(edR.HIRAAcceptDIR) & "N110.2"
            samFileLoad(asFile, "N1102")
			asFile = Trim(edR.HIRAAcceptDIR) & "N110.3"
            samFileLoad(asFile, "N1103")
		End If
		
	End Sub
	
	''' <summary>
	''' Parses one fixed-width header line and stores it in n1101. The first three characters hold
	''' the version. A line is stored only when that version compares as a string at or above "010":
	''' for example "010" and "020" pass, while "009" and a blank field do not.
	''' </summary>
	Private Sub N1101Save(LineRec As String)
		Dim sSql As String
        Dim Version As String
        Dim tNumber As String
        Dim Seosik As String
        Dim Yoyangkiho As String
        Dim Buseo As String
        Dim Chamgo As String
		
		
		Version = Trim(HLeft(LineRec, 3))
        If Trim(Version) >= "010" Then
            ' Column layout: tNumber is columns 4 to 15, Seosik 16 to 19, Yoyangkiho 20 to 27,
            ' Buseo 28 to 31, and Chamgo starts at column 32 and runs up to 1750 wide.
            tNumber = Trim(HMid(LineRec, 4, 12))
            Seosik = Trim(HMid(LineRec, 16, 4))
            Yoyangkiho = Trim(HMid(LineRec, 20, 8))
            Buseo = Trim(HMid(LineRec, 28, 4))
            ' Chamgo goes through GetStr here, which is why the VALUES line inserts it directly
            ' while the other fields are wrapped there.
            Chamgo = GetStr(Trim(HMid(LineRec, 32, 1750)), 0)
			
			' REPLACE INTO replaces a row that clashes on a primary or unique key instead of
			' failing. Reading the same header again therefore overwrites the stored row.
			sSql = " REPLACE INTO n1101 "
			sSql = sSql & " ( n1101_version, n1101_tnumber, n1101_seosik, n1101_yoyangkiho, n1101_buseo, n1101_chamgo ) "
			sSql = sSql & " VALUES ( "
            sSql = sSql & " '" & GetStr(Version, 0) & "', '" & GetStr(tNumber, 0) & "', '" & GetStr(Seosik, 0) & "', '" & GetStr(Yoyangkiho, 0) & "', '" & GetStr(Buseo, 0) & "', '" & Chamgo & "' ) "
            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        End If
	End Sub
	
	''' <summary>
	''' Returns the trimmed n1101_version of the header stored under tNumber, or "" when no header
	''' exists. Yoyangkiho is passed by value, so the value assigned to it below stays inside this
	''' function.
	''' </summary>
	Private Function N110VersionCheck(tNumber As String, Optional Yoyangkiho As String = "") As String
		Dim sSql As String
		Dim dt As DataTable
        Dim dRow() As DataRow
        Dim Version As String
		
        sSql = " SELECT * FROM n1101 "
        sSql = sSql & vbNewLine & " WHERE n1101_tnumber = '" & GetStr(tNumber, 0) & "' "
		
		dt = My_SELECT(myCon, sSql, "")
		
		' An empty result gives "". That fails the ">= "010"" test in both callers, so detail
		' lines whose header was never stored are dropped.
		If dt.Rows.Count = 0 Then
            Version = ""
			Yoyangkiho = ""
		Else
			' Select with no filter returns every row, and only the first is read. The query has
			' no ORDER BY, so if several headers share a tNumber, which one is used is not fixed
			' by this code.
			dRow = dt.Select
            Version = Trim(dRow(0)("n1101_version") & "")
			Yoyangkiho = Trim(dRow(0)("n1101_yoyangkiho") & "")
		End If
		
		dt = Nothing
        N110VersionCheck = Version
	End Function
	
	''' <summary>
	''' Stores one line of the .2 file in n1102. Its first 12 characters are the transmission
	''' number, which is used to find the header's version. The rest of the line is parsed only when
	''' that version is at or above "010".
	''' </summary>
	Private Sub N1102Save(LineRec As String)
		Dim sSql As String
        Dim tNumber As String
        Dim tSNumber As String
        Dim tGubun As String
        Dim lineNo As String
        Dim jGubun As String
        Dim iGubun As String
        Dim yCode As String
        Dim iName As String
        Dim info1 As String
        Dim info2 As String
        Dim Version As String
        ' cnt is a String, so the CLng result below is kept as text. It is placed in the SQL
        ' without quotes as a numeric column.
        Dim cnt As String = 0
		
		
        tNumber = Trim(HLeft(LineRec, 12))
        Version = N110VersionCheck(tNumber)
		If Trim(Version) >= "010" Then
            tSNumber = Trim(HMid(LineRec, 13, 12))
            tGubun = Trim(HMid(LineRec, 25, 1))
            lineNo = Trim(HMid(LineRec, 26, 3))
            jGubun = Trim(HMid(LineRec, 29, 1))
            iGubun = Trim(HMid(LineRec, 30, 1))
            yCode = Trim(HMid(LineRec, 31, 9))
            ' iName, info1 and info2 are passed through GetStr as they are read, and the insert
            ' uses them as they are.
            iName = GetStr(Trim(HMid(LineRec, 40, 140)), 0)
            info1 = GetStr(Trim(HMid(LineRec, 180, 350)), 0)
            info2 = GetStr(Trim(HMid(LineRec, 530, 350)), 0)
            ' Count field at columns 880 to 886. A value such as "  12" is trimmed to "12" and
            ' stored as 12, while a blank or non-numeric field such as "AB" becomes 0.
            cnt = Trim(HMid(LineRec, 880, 7))
            If IsNumeric(cnt) Then
                cnt = CLng(cnt)
            Else
                cnt = 0
            End If
			
			sSql = " REPLACE INTO n1102 "
			sSql = sSql & " ( n1102_tnumber, n1102_tsnumber, n1102_tgubun, n1102_lineno, n1102_jgubun, n1102_igubun, n1102_ycode, n1102_name, n1102_info1, n1102_info2, n1102_cnt ) "
			sSql = sSql & " VALUES ( "
            sSql = sSql & " '" & GetStr(tNumber, 0) & "', '" & GetStr(tSNumber, 0) & "', '" & GetStr(tGubun, 0) & "', '" & GetStr(lineNo, 0) & "', '" & GetStr(jGubun, 0) & "', '" & GetStr(iGubun, 0) & "', '" & GetStr(yCode, 0) & "', '" & iName & "', "
            sSql = sSql & " '" & info1 & "', '" & info2 & "', " & cnt & " ) "
            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        End If
    End Sub
	
	''' <summary>
	''' Stores one line of the .3 file in n1103, using the same header lookup and version gate as
	''' N1102Save.
	''' </summary>
	Private Sub N1103Save(LineRec As String)
		Dim sSql As String
        Dim tNumber As String
        Dim tSNumber As String
        Dim tGubun As String
        Dim lineNo As String
        Dim jGubun As String
        Dim Version As String
		
		
        tNumber = Trim(HLeft(LineRec, 12))
        Version = Trim(N110VersionCheck(tNumber))
		If Version >= "010" Then
            tSNumber = Trim(HMid(LineRec, 13, 12))
            tGubun = Trim(HMid(LineRec, 25, 1))
            lineNo = Trim(HMid(LineRec, 26, 3))
            ' Here jGubun is three columns wide (29 to 31), whereas in the .2 layout it is a
            ' single column.
            jGubun = Trim(HMid(LineRec, 29, 3))
			
			sSql = " REPLACE INTO n1103 "
			sSql = sSql & " ( n1103_tnumber, n1103_tsnumber, n1103_tgubun, n1103_lineno, n1103_jgubun )  "
			sSql = sSql & " VALUES ( "
            sSql = sSql & " '" & GetStr(tNumber, 0) & "', '" & GetStr(tSNumber, 0) & "', '" & GetStr(tGubun, 0) & "', '" & GetStr(lineNo, 0) & "', '" & GetStr(jGubun, 0) & "' ) "
            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        End If
    End Sub
	
	''' <summary>
	''' Same three-file sequence as N110FileRead, but both the file names and the tags come from
	''' Seosik. For Seosik "N130", the files are N130.1, N130.2 and N130.3, with tags "N1301",
	''' "N1302" and "N1303".
	''' </summary>
	Private Sub N130FileRead(Seosik As String)
		Dim asFile As String
		
        asFile = Trim(edR.HIRAAcceptDIR) & Seosik & ".1"
		
		If samFileLoad(asFile, Seosik & "1") Then
			asFile = Trim(edR.HIRAAcceptDIR) & Seosik & ".2"
            samFileLoad(asFile, Seosik & "2")
			asFile = Trim(edR.HIRAAcceptDIR) & Seosik & ".3"
            samFileLoad(asFile, Seosik & "3")
		End If
		
	End Sub
	
	''' <summary>
	''' Stores one header line of the Seosik group in n1301, again only for versions at or above
	''' "010". Later lines find this header through five values: jChasu, tDate, Seosik, acNumber and
	''' cIlyun.
	''' </summary>
	Private Sub N1301Save(LineRec As String)
		Dim sSql As String
        Dim Version As String
        Dim jaboKiho As String
        Dim jChasu As String
        Dim tDate As String
        Dim Seosik As String
        Dim acNumber As String
        Dim cIlyun As String
        Dim Yoyangkiho As String
        Dim Yoyangname As String
        Dim sChasu As String
        Dim chunggunO As String
        Dim boGubun As String
        Dim tName As String
        Dim Chamgo As String
		
		
        Version = Trim(HLeft(LineRec, 3))
        If Trim(Version) >= "010" Then
            jaboKiho = Trim(HMid(LineRec, 4, 30))
            jChasu = Trim(HMid(LineRec, 34, 8))
            tDate = Trim(HMid(LineRec, 42, 8))
            Seosik = Trim(HMid(LineRec, 50, 4))
            acNumber = Trim(HMid(LineRec, 54, 7))
            cIlyun = Trim(HMid(LineRec, 61, 3))
            Yoyangkiho = Trim(HMid(LineRec, 64, 8))
            Yoyangname = Trim(HMid(LineRec, 72, 50))
            sChasu = Trim(HMid(LineRec, 122, 8))
            chunggunO = Trim(HMid(LineRec, 130, 10))
            boGubun = Trim(HMid(LineRec, 140, 1))
            ' tName and Chamgo are passed through GetStr as they are read. The insert therefore
            ' concatenates them without a further call.
            tName = GetStr(Trim(HMid(LineRec, 141, 35)), 0)
            Chamgo = GetStr(Trim(HMid(LineRec, 176, 350)), 0)
			
			sSql = " REPLACE INTO n1301 "
			sSql = sSql & " ( n1301_version, n1301_jabokiho, n1301_jchasu, n1301_tdate, n1301_seosik, n1301_acnumber, n1301_cilyun, n1301_yoyangkiho, n1301_yoyangname, n1301_schasu, "
            sSql = sSql & " n1301_chungguno, n1301_bogubun, n1301_tname, n1301_chamgo ) "
            sSql = sSql & " VALUES ( "
            sSql = sSql & " '" & GetStr(Version, 0) & "', '" & GetStr(jaboKiho, 0) & "', '" & GetStr(jChasu, 0) & "', '" & GetStr(tDate, 0) & "', '" & GetStr(Seosik, 0) & "', '" & GetStr(acNumber, 0) & "', '" & GetStr(cIlyun, 0) & "', '" & GetStr(Yoyangkiho, 0) & "', "
            sSql = sSql & " '" & GetStr(Yoyangname, 0) & "', '" & GetStr(sChasu, 0) & "', '" & GetStr(chunggunO, 0) & "', '" & GetStr(boGubun, 0) & "', '" & tName & "', '" & Chamgo & "' ) "
            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        End If
    End Sub
	
	''' <summary>
	''' Finds the n1301 header matching all five key values. It returns that header's version and
	''' also passes back its jaboKiho and Yoyangkiho through the ByRef parameters. When nothing
	''' matches, the version and both parameters are set to "", so the caller never keeps stale
	''' values.
	''' </summary>
	Private Function N130VersionCheck(jChasu As String, tDate As String, Seosik As String, acNumber As String, cIlyun As String, Optional ByRef jaboKiho As String = "", Optional ByRef Yoyangkiho As String = "") As String
		Dim sSql As String
		Dim dt As DataTable
		Dim dRow() As DataRow
        Dim Version As String
		
        sSql = " SELECT * FROM n1301 "
        sSql = sSql & vbNewLine & " WHERE n1301_jchasu = '" & GetStr(jChasu, 0) & "' "
        sSql = sSql & vbNewLine & " AND n1301_tdate = '" & GetStr(tDate, 0) & "' "
        sSql = sSql & vbNewLine & " AND n1301_seosik = '" & GetStr(Seosik, 0) & "' "
        sSql = sSql & vbNewLine & " AND n1301_acnumber = '" & GetStr(acNumber, 0) & "' "
        sSql = sSql & vbNewLine & " AND n1301_cilyun = '" & GetStr(cIlyun, 0) & "' "
		
		dt = My_SELECT(myCon, sSql, "")
		
		If dt.Rows.Count = 0 Then
            Version = ""
			jaboKiho = ""
			Yoyangkiho = ""
		Else
			dRow = dt.Select
            Version = Trim(dRow(0)("n1301_version") & "")
            jaboKiho = Trim(dRow(0)("n1301_jabokiho") & "")
			Yoyangkiho = Trim(dRow(0)("n1301_yoyangkiho") & "")
		End If
		
		dt = Nothing
        N130VersionCheck = Version
	End Function
	
	''' <summary>
	''' Stores one line of the second file in n1302. The five key values come from the first 30
	''' columns. jaboKiho is filled from the matching header by N130VersionCheck, because this line
	''' does not carry it.
	''' </summary>
	Private Sub N1302Save(LineRec As String)
		Dim sSql As String = ""
		Dim jaboKiho As String = ""
		Dim jChasu As String = ""
		Dim tDate As String = ""
        Dim Seosik As String = ""
        Dim acNumber As String = ""
        Dim cIlyun As String = ""
        Dim jsNumber As String = ""
        Dim docNumber As String = ""
        Dim docEdate As String = ""
        Dim Buseo As String = ""
        Dim damdang As String = ""
        Dim Tel As String = ""
        Dim jChongkumak As String = ""
        Dim jBonkumak As String = ""
        Dim jChakumak As String = ""
        Dim Reason As String = ""
        Dim bigo As String = ""
        Dim Version As String
		
		jChasu = Trim(HLeft(LineRec, 8))
		tDate = Trim(HMid(LineRec, 9, 8))
		Seosik = Trim(HMid(LineRec, 17, 4))
        acNumber = Trim(HMid(LineRec, 21, 7))
        cIlyun = Trim(HMid(LineRec, 28, 3))
        ' Passing jaboKiho ByRef is how the header's value reaches the insert below.
        Version = N130VersionCheck(jChasu, tDate, Seosik, acNumber, cIlyun, jaboKiho)
		jChongkumak = 0
		jBonkumak = 0
		jChakumak = 0
		
		If Trim(Version) >= "010" Then
            jsNumber = Trim(HMid(LineRec, 31, 10))
            docNumber = Trim(HMid(LineRec, 41, 60))
            docEdate = Trim(HMid(LineRec, 101, 8))
            Buseo = GetStr(Trim(HMid(LineRec, 109, 35)), 0)
            damdang = GetStr(Trim(HMid(LineRec, 144, 35)), 0)
            Tel = GetStr(Trim(HMid(LineRec, 179, 20)), 0)
            jChongkumak = Trim(HMid(LineRec, 199, 12))
            jBonkumak = Trim(HMid(LineRec, 211, 12))
            jChakumak = Trim(HMid(LineRec, 223, 12))
            Reason = GetStr(Trim(HMid(LineRec, 235, 350)), 0)
            bigo = GetStr(Trim(HMid(LineRec, 585, 1750)), 0)
			
            ' Each amount is normalised so that the unquoted numeric columns always get a number.
            ' For example, "  1500" becomes 1500 and a blank field becomes 0. The CDec result is
            ' stored back into a String variable.
            If IsNumeric(jChongkumak) Then
                jChongkumak = CDec(jChongkumak)
            Else
                jChongkumak = 0
            End If
            If IsNumeric(jBonkumak) Then
                jBonkumak = CDec(jBonkumak)
            Else
                jBonkumak = 0
            End If
            If IsNumeric(jChakumak) Then
                jChakumak = CDec(jChakumak)
            Else
                jChakumak = 0
            End If
			
			sSql = " REPLACE INTO n1302 "
			sSql = sSql & " ( n1302_jabokiho, n1302_jchasu, n1302_tdate, n1302_seosik, n1302_acnumber, n1302_cilyun, n1302_jsnumber, n1302_docnumber, n1302_docedate, n1302_buseo, n1302_damdang, "
            sSql = sSql & " n1302_tel, n1302_jchongkumak, n1302_jbonkumak, n1302_jchakumak, n1302_reason, n1302_bigo ) "
            sSql = sSql & " VALUES ( "
            sSql = sSql & " '" & GetStr(jaboKiho, 0) & "', '" & GetStr(jChasu, 0) & "', '" & GetStr(tDate, 0) & "', '" & GetStr(Seosik, 0) & "', '" & GetStr(acNumber, 0) & "', '" & GetStr(cIlyun, 0) & "', '" & GetStr(jsNumber, 0) & "', '" & GetStr(docNumber, 0) & "', "
            sSql = sSql & " '" & GetStr(docEdate, 0) & "', '" & Buseo & "', '" & damdang & "', '" & Tel & "', " & jChongkumak & ", " & jBonkumak & ", " & jChakumak & ", '" & Reason & "', "
            sSql = sSql & " '" & bigo & "' ) "
            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        End If
    End Sub
	
	''' <summary>
	''' Stores one line of the third file in n1303, and the line's layout depends on the header
	''' version. For "020" and above, the line also carries a two-character jaboKiho, which is
	''' copied back onto the header and detail rows. For exactly "010", the same columns are read
	''' and jaboKiho stays as read from the header. Any other version, such as "015" or a missing
	''' header (""), exits without saving.
	''' </summary>
	Private Sub N1303Save(LineRec As String)
        Dim sSql As String = ""
        Dim jaboKiho As String = ""
		Dim jChasu As String = ""
		Dim tDate As String = ""
        Dim Seosik As String = ""
        Dim acNumber As String = ""
        Dim cIlyun As String = ""
        Dim jsNumber As String = ""
        Dim milYun As String = ""
        Dim acceptNo As String = ""
        Dim suName As String = ""
        Dim jChongkumak As String = ""
        Dim jBonkumak As String = ""
        Dim jChakumak As String = ""
        Dim jKumak1 As String = ""
        Dim jKumak2 As String = ""
        Dim Reason As String = ""
        Dim Version As String
		
		jChasu = Trim(HLeft(LineRec, 8))
		tDate = Trim(HMid(LineRec, 9, 8))
		Seosik = Trim(HMid(LineRec, 17, 4))
        acNumber = Trim(HMid(LineRec, 21, 7))
        cIlyun = Trim(HMid(LineRec, 28, 3))
        ' For version "010", this header value is the one that ends up in n1303.
        Version = N130VersionCheck(jChasu, tDate, Seosik, acNumber, cIlyun, jaboKiho)
		jChongkumak = 0
		jBonkumak = 0
		jChakumak = 0
		jKumak1 = 0
		jKumak2 = 0
		
		Select Case Trim(Version)
			' The case is a string comparison, so "020", "021" and "030" all land here.
			Case Is >= "020"
				jsNumber = Trim(HMid(LineRec, 31, 10))
				milYun = Trim(HMid(LineRec, 41, 5))
				acceptNo = Trim(HMid(LineRec, 46, 30))
				suName = GetStr(Trim(HMid(LineRec, 76, 20)), 0)
				jChongkumak = Trim(HMid(LineRec, 96, 10))
				jBonkumak = Trim(HMid(LineRec, 106, 10))
				jChakumak = Trim(HMid(LineRec, 116, 10))
				jKumak1 = Trim(HMid(LineRec, 126, 10))
				jKumak2 = Trim(HMid(LineRec, 136, 10))
				Reason = GetStr(Trim(HMid(LineRec, 146, 1750)), 0)
				' Replaces the header-derived jaboKiho with the two characters at columns 1896 and
				' 1897 of this line.
				jaboKiho = Trim(HMid(LineRec, 1896, 2))
				' From here until On Error GoTo 0, an error in either UPDATE is skipped and the
				' n1303 insert still runs.
				On Error Resume Next
				sSql = " UPDATE n1301 SET "
				sSql = sSql & vbNewLine & " n1301_jabokiho = '" & GetStr(jaboKiho, 0) & "' "
				sSql = sSql & vbNewLine & " WHERE n1301_seosik = '" & GetStr(Seosik, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1301_jchasu = '" & GetStr(jChasu, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1301_tdate = '" & GetStr(tDate, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1301_acnumber = '" & GetStr(acNumber, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1301_cilyun = '" & GetStr(cIlyun, 0) & "' "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)
				
				' Unlike the n1301 update, this one also matches on jsNumber. Only the n1302 rows
				' for this line's jsNumber receive the new jaboKiho.
				sSql = " UPDATE n1302 SET "
				sSql = sSql & vbNewLine & " n1302_jabokiho = '" & GetStr(jaboKiho, 0) & "' "
				sSql = sSql & vbNewLine & " WHERE n1302_seosik = '" & GetStr(Seosik, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1302_jchasu = '" & GetStr(jChasu, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1302_tdate = '" & GetStr(tDate, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1302_acnumber = '" & GetStr(acNumber, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1302_cilyun = '" & GetStr(cIlyun, 0) & "' "
				sSql = sSql & vbNewLine & " AND n1302_jsnumber = '" & GetStr(jsNumber, 0) & "' "
                My_EXECUTE(myCon, sSql, WSREC.DBDir)
				On Error GoTo 0
			Case "010"
                jsNumber = Trim(HMid(LineRec, 31, 10))
                milYun = Trim(HMid(LineRec, 41, 5))
                acceptNo = Trim(HMid(LineRec, 46, 30))
                suName = GetStr(Trim(HMid(LineRec, 76, 20)), 0)
                jChongkumak = Trim(HMid(LineRec, 96, 10))
                jBonkumak = Trim(HMid(LineRec, 106, 10))
                jChakumak = Trim(HMid(LineRec, 116, 10))
                jKumak1 = Trim(HMid(LineRec, 126, 10))
                jKumak2 = Trim(HMid(LineRec, 136, 10))
                Reason = GetStr(Trim(HMid(LineRec, 146, 1750)), 0)
			Case Else
				Exit Sub
		End Select
		
		' All five amounts get the same numeric-or-zero treatment, which both version branches
		' share.
		If IsNumeric(jChongkumak) Then
			jChongkumak = CDec(jChongkumak)
		Else
            jChongkumak = 0
        End If
		If IsNumeric(jBonkumak) Then
			jBonkumak = CDec(jBonkumak)
		Else
            jBonkumak = 0
        End If
		If IsNumeric(jChakumak) Then
			jChakumak = CDec(jChakumak)
		Else
            jChakumak = 0
        End If
		If IsNumeric(jKumak1) Then
			jKumak1 = CDec(jKumak1)
		Else
            jKumak1 = 0
        End If
		If IsNumeric(jKumak2) Then
			jKumak2 = CDec(jKumak2)
		Else
            jKumak2 = 0
        End If
		
        ' Both accepted versions reach this single insert. For version "010", jaboKiho is still
        ' the value taken from the header.
        sSql = " REPLACE INTO n1303 "
        sSql = sSql & vbNewLine & " ( n1303_jabokiho, n1303_jchasu, n1303_tdate, n1303_seosik, n1303_acnumber, n1303_cilyun, n1303_jsnumber, n1303_milyun, n1303_acceptno, n1303_suname, n1303_jchongkumak, "
		sSql = sSql & vbNewLine & " n1303_jbonkumak, n1303_jchakumak, n1303_jkumak1, n1303_jkumak2, n1303_reason )  "
        sSql = sSql & vbNewLine & " VALUES ( "
        sSql = sSql & vbNewLine & " '" & GetStr(jaboKiho, 0) & "', '" & GetStr(jChasu, 0) & "', '" & GetStr(tDate, 0) & "', '" & GetStr(Seosik, 0) & "', '" & GetStr(acNumber, 0) & "', '" & GetStr(cIlyun, 0) & "', '" & GetStr(jsNumber, 0) & "', '" & GetStr(milYun, 0) & "', "
        sSql = sSql & vbNewLine & " '" & GetStr(acceptNo, 0) & "', '" & suName & "', " & jChongkumak & ", " & jBonkumak & ", " & jChakumak & ", " & jKumak1 & ", " & jKumak2 & ", '" & Reason & "' ) "
        My_EXECUTE(myCon, sSql, WSREC.DBDir)
    End Sub
End Class
