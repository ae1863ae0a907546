' Reads fixed-width EDI text files from the accept directory and stores each record line as a row
' in MySQL tables through REPLACE INTO statements. The file-read routines pass each numbered file,
' with a key string, to samFileLoad. The Save routines each take one line, cut it into fields by
' column position with HLeft/HMid, and turn non-numeric number fields into 0. They escape text
' fields through EdiSqlText and run the statement on the shared myCon connection. F040VersionCheck
' reads back a stored f0401 row to report its version and claim-number field.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.VisualBasic.FileIO
Imports MySql.Data.MySqlClient
Imports cspModCommon

Partial Public Class frmEDI
    ''' <summary>
    ''' Turns Nothing into an empty string, then escapes quotes and backslashes with
    ''' MySqlHelper.EscapeString so the value can sit inside single quotes in the SQL, e.g. O'Neil
    ''' becomes O\'Neil.
    ''' </summary>
    Private Shared Function EdiSqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

#Region "0612 관련"
    Private Sub F0612Save(ByVal LineRec As String)

        ' Blank or all-space lines, such as a trailing empty line, are skipped so no empty row is
        ' written.
        If Trim(LineRec) = "" Then Exit Sub

        ' Fields are contiguous, 1-based, fixed-width slices: each start is the previous start
        ' plus its width (1+8=9, 9+7=16, …), and the last field ends at 164+35-1=198.
        Dim strJChasu As String = Trim(HLeft(LineRec, 8, False))
        Dim strSchoolCode As String = Trim(HMid(LineRec, 9, 7, False))
        Dim strNum1 As String = Trim(HMid(LineRec, 16, 5, False))
        Dim strBarCode As String = Trim(HMid(LineRec, 21, 8, False))
        Dim strSaupNo As String = Trim(HMid(LineRec, 29, 9, False))
        Dim strCnt As String = Trim(HMid(LineRec, 38, 13, False))
        Dim strAmt As String = Trim(HMid(LineRec, 51, 13, False))
        Dim strAmtU1 As String = Trim(HMid(LineRec, 64, 13, False))
        Dim strAmtU2 As String = Trim(HMid(LineRec, 77, 13, False))
        Dim strAmtU3 As String = Trim(HMid(LineRec, 90, 13, False))
        Dim strAmtU4 As String = Trim(HMid(LineRec, 103, 13, False))
        Dim strAmtU5 As String = Trim(HMid(LineRec, 116, 13, False))
        Dim strAmtU6 As String = Trim(HMid(LineRec, 129, 13, False))
        Dim strSNum As String = Trim(HMid(LineRec, 142, 9, False))
        Dim strENum As String = Trim(HMid(LineRec, 151, 13, False))
        Dim strSujub As String = Trim(HMid(LineRec, 164, 35, False))

        ' A blank or non-numeric number field becomes 0 (held as the string "0" under Option
        ' Strict Off). The value is inserted unquoted, so an empty slot would break the SQL; e.g.
        ' a count field of spaces trims to "" and is written as 0.
        If Not IsNumeric(strSaupNo) Then strSaupNo = 0
        If Not IsNumeric(strCnt) Then strCnt = 0
        If Not IsNumeric(strAmt) Then strAmt = 0
        If Not IsNumeric(strAmtU1) Then strAmtU1 = 0
        If Not IsNumeric(strAmtU2) Then strAmtU2 = 0
        If Not IsNumeric(strAmtU3) Then strAmtU3 = 0
        If Not IsNumeric(strAmtU4) Then strAmtU4 = 0
        If Not IsNumeric(strAmtU5) Then strAmtU5 = 0
        If Not IsNumeric(strAmtU6) Then strAmtU6 = 0
        If Not IsNumeric(strSNum) Then strSNum = 0
        If Not IsNumeric(strENum) Then strENum = 0


        Dim strSql As String = ""
        ' No column list is given, so the 16 values (4 quoted text, 11 numbers, 1 quoted text)
        ' must match the table's column order exactly. REPLACE overwrites any existing row with
        ' the same primary or unique key, so re-importing a file does not duplicate rows.
        strSql = " REPLACE INTO f0612 VALUES ( "
        strSql = strSql & " '" & EdiSqlText(strJChasu) & "', '" & EdiSqlText(strSchoolCode) & "', '" & EdiSqlText(strNum1) & "', '" & EdiSqlText(strBarCode) & "', "
        strSql = strSql & " " & strSaupNo & ", " & strCnt & ", " & strAmt & ", " & strAmtU1 & ", "
        strSql = strSql & " " & strAmtU2 & ", " & strAmtU3 & ", " & strAmtU4 & ", " & strAmtU5 & ", "
        strSql = strSql & " " & strAmtU6 & ", " & strSNum & ", " & strENum & ", '" & EdiSqlText(GetStr(strSujub, 0)) & "' ) "

        ' Runs on the shared connection myCon with WSREC.DBDir.
        My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub
#End Region

#Region "교육청 대체학교 제출명부 확정서"

    ''' <summary>
    ''' Only a failed load of F110.1 stops the method. The results for F110.2 and F110.3 are
    ''' ignored, so a failure on .2 still lets .3 load. File names are appended directly to the
    ''' trimmed EDIAcceptDIR, so that setting must already end with a path separator.
    ''' </summary>
    Private Sub F110FileRead()
        Dim strFileName As String
        Dim blnOK As Boolean


        strFileName = Trim(edR.EDIAcceptDIR) & "F110.1"
        blnOK = samFileLoad(strFileName, "F1101")
        If blnOK = False Then Exit Sub

        strFileName = Trim(edR.EDIAcceptDIR) & "F110.2"
        blnOK = samFileLoad(strFileName, "F1102")

        strFileName = Trim(edR.EDIAcceptDIR) & "F110.3"
        blnOK = samFileLoad(strFileName, "F1103")


    End Sub

    ''' <summary>
    ''' The layout is a 1-position type code, then 12 positions from 2, 4 from 14, 8 from 18, 4 from
    ''' 26, and up to 1750 from 30. The insert order differs from the parse order: strChasu is
    ''' written first, then strYangsikNo and strTypeCode.
    ''' </summary>
    Private Sub F1101Save(ByVal LineRec As String)
        If Trim(LineRec) = "" Then Exit Sub

        Dim strYangsikNo As String
        Dim strTypeCode As String = Trim(HLeft(LineRec, 1, False))
        strYangsikNo = Trim(HMid(LineRec, 2, 12, False))

        Dim strChasu As String = Trim(HMid(LineRec, 14, 4, False))
        Dim strTymd As String = Trim(HMid(LineRec, 18, 8, False))
        Dim strChIlyun As String = Trim(HMid(LineRec, 26, 4, False))

        Dim strFiller As String = Trim(HMid(LineRec, 30, 1750, False))

        Dim strSql As String
        strSql = " REPLACE INTO f1101 VALUES ( "
        strSql = strSql & " '" & EdiSqlText(strChasu) & "', '" & EdiSqlText(strYangsikNo) & "', '" & EdiSqlText(strTypeCode) & "', '" & EdiSqlText(strTymd) & "', "
        strSql = strSql & " '" & EdiSqlText(strChIlyun) & "', '" & EdiSqlText(GetStr(strFiller, 0)) & "' ) "


        My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Here the type code is 12 positions wide, unlike F1101, so every later field starts 11
    ''' positions further on. The layout runs contiguously to 879+7-1=885.
    ''' </summary>
    Private Sub F1102Save(ByVal LineRec As String)
        If Trim(LineRec) = "" Then Exit Sub


        Dim strYangsikNo As String
        Dim strTypeCode As String = Trim(HLeft(LineRec, 12, False))
        strYangsikNo = Trim(HMid(LineRec, 13, 12, False))
        Dim strChasu As String = Trim(HMid(LineRec, 25, 1, False))
        Dim strJChasu As String = Trim(HMid(LineRec, 26, 3, False))
        Dim strCancelCode As String = Trim(HMid(LineRec, 29, 1, False))
        Dim strSucode As String = Trim(HMid(LineRec, 30, 1, False))

        Dim strTymd As String = Trim(HMid(LineRec, 31, 8, False))
        Dim strLunchIsul As String = Trim(HMid(LineRec, 39, 140, False))
        Dim strDinnerIsul As String = Trim(HMid(LineRec, 179, 350, False))

        Dim strLunchTot As String = Trim(HMid(LineRec, 529, 350, False))

        Dim strGongjaeNum As String = Trim(HMid(LineRec, 879, 7, False))

        ' These two go into the SQL unquoted, so anything non-numeric is replaced by 0.
        If Not IsNumeric(strJChasu) Then strJChasu = 0
        If Not IsNumeric(strGongjaeNum) Then strGongjaeNum = 0

        Dim strSql As String

        ' Eleven values in table column order. Only strJChasu and strGongjaeNum are bare numbers;
        ' the rest are quoted and escaped.
        strSql = " REPLACE INTO f1102 VALUES ( "
        strSql = strSql & " '" & EdiSqlText(strTypeCode) & "', '" & EdiSqlText(strYangsikNo) & "', '" & EdiSqlText(strChasu) & "', " & strJChasu & ", "
        strSql = strSql & " '" & EdiSqlText(strCancelCode) & "', '" & EdiSqlText(strSucode) & "', '" & EdiSqlText(strTymd) & "', '" & EdiSqlText(strLunchIsul) & "', "
        strSql = strSql & " '" & EdiSqlText(strDinnerIsul) & "', '" & EdiSqlText(strLunchTot) & "', " & strGongjaeNum & " ) "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Uses the same first 28 positions as F1102 (12-position type code, 12-position strYangsikNo,
    ''' 1-position strChasu, 3-position strJChasu), followed by a 3-position strKubun at 29. Five
    ''' values are written.
    ''' </summary>
    Private Sub F1103Save(ByVal LineRec As String)
        If Trim(LineRec) = "" Then Exit Sub


        Dim strYangsikNo As String
        Dim strTypeCode As String = Trim(HLeft(LineRec, 12, False))
        strYangsikNo = Trim(HMid(LineRec, 13, 12, False))
        Dim strChasu As String = Trim(HMid(LineRec, 25, 1, False))
        Dim strJChasu As String = Trim(HMid(LineRec, 26, 3, False))
        Dim strKubun As String = Trim(HMid(LineRec, 29, 3, False))

        If Not IsNumeric(strJChasu) Then strJChasu = 0

        Dim strSql As String

        strSql = " REPLACE INTO f1103 VALUES ( "
        strSql = strSql & " '" & EdiSqlText(strTypeCode) & "', '" & EdiSqlText(strYangsikNo) & "', '" & EdiSqlText(strChasu) & "', " & strJChasu & ", "
        strSql = strSql & " '" & EdiSqlText(strKubun) & "' ) "


        My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub

#End Region

#Region "교육각청 결식학생 명부 제출 확정서"

    ''' <summary>
    ''' Same pattern as F110FileRead over six files. Only a failure on F040.1 aborts; the later
    ''' results are not checked.
    ''' </summary>
    Private Sub F040FileRead()
        Dim strFileName As String
        Dim blnOK As Boolean


        strFileName = Trim(edR.EDIAcceptDIR) & "F040.1"
        blnOK = samFileLoad(strFileName, "F0401")
        If blnOK = False Then Exit Sub

        strFileName = Trim(edR.EDIAcceptDIR) & "F040.2"
        blnOK = samFileLoad(strFileName, "F0402")


        strFileName = Trim(edR.EDIAcceptDIR) & "F040.3"
        blnOK = samFileLoad(strFileName, "F0403")

        strFileName = Trim(edR.EDIAcceptDIR) & "F040.4"
        blnOK = samFileLoad(strFileName, "F0404")


        strFileName = Trim(edR.EDIAcceptDIR) & "F040.5"
        blnOK = samFileLoad(strFileName, "F0405")

        strFileName = Trim(edR.EDIAcceptDIR) & "F040.6"
        blnOK = samFileLoad(strFileName, "F0406")

    End Sub

    ''' <summary>
    ''' The first 3 positions hold a version that picks the field layout. Unlike the other Save
    ''' routines, there is no blank-line check. A version matching none of the branches leaves every
    ''' field except the version empty, and the row is still written.
    ''' </summary>
    Private Sub F0401Save(ByVal LineRec As String)
        Dim strJchasu As String = ""
        Dim strTymd As String = ""
        Dim strJupsuNO As String = ""
        Dim strChilyun As String = ""
        Dim strVersion As String
        Dim strSeosik As String = ""
        Dim strYoyangKiho As String = ""
        Dim strJiwonCode As String = ""
        Dim strSimsachasu As String = ""
        Dim strMCNumber As String = ""
        Dim strChungdanwi As String = ""
        Dim strBojonggubun As String = ""
        Dim strChungguNo As String = ""

        strVersion = Trim(HLeft(LineRec, 3, False))

        Dim strVersionTmp As String = Trim(strVersion)
        ' This is a string comparison, so it works on the 3-digit codes: "066", "067" and "100"
        ' take this branch, while "065" falls through to the next test.
        If strVersionTmp >= "066" Then
            strJchasu = Trim(HMid(LineRec, 4, 8, False))
            strTymd = Trim(HMid(LineRec, 12, 8, False))
            strJupsuNO = Trim(HMid(LineRec, 20, 7, False))
            strChilyun = Trim(HMid(LineRec, 27, 3, False))
            strSeosik = Trim(HMid(LineRec, 30, 4, False))
            strYoyangKiho = Trim(HMid(LineRec, 34, 8, False))
            strJiwonCode = Trim(HMid(LineRec, 42, 2, False))
            strSimsachasu = Trim(HMid(LineRec, 44, 8, False))
            ' In this layout strChungguNo is 10 positions at 52, so strMCNumber starts at 62 and
            ' the two 1-position codes at 67 and 68.
            strChungguNo = Trim(HMid(LineRec, 52, 10, False))
            strMCNumber = Trim(HMid(LineRec, 62, 5, False))
            strChungdanwi = Trim(HMid(LineRec, 67, 1, False))
            strBojonggubun = Trim(HMid(LineRec, 68, 1, False))
        ElseIf strVersionTmp = "064" OrElse strVersionTmp = "065" Then
            strJchasu = Trim(HMid(LineRec, 4, 8, False))
            strTymd = Trim(HMid(LineRec, 12, 8, False))
            strJupsuNO = Trim(HMid(LineRec, 20, 7, False))
            strChilyun = Trim(HMid(LineRec, 27, 3, False))
            strSeosik = Trim(HMid(LineRec, 30, 4, False))
            strYoyangKiho = Trim(HMid(LineRec, 34, 8, False))
            strJiwonCode = Trim(HMid(LineRec, 42, 2, False))
            strSimsachasu = Trim(HMid(LineRec, 44, 8, False))
            ' For 064 and 065, strChungguNo is 12 positions wide, which shifts strMCNumber to 64
            ' and the two 1-position codes to 69 and 70.
            strChungguNo = Trim(HMid(LineRec, 52, 12, False))
            strMCNumber = Trim(HMid(LineRec, 64, 5, False))
            strChungdanwi = Trim(HMid(LineRec, 69, 1, False))
            strBojonggubun = Trim(HMid(LineRec, 70, 1, False))
        ElseIf strVersionTmp = "063" Then
            strJchasu = Trim(HMid(LineRec, 4, 8, False))
            strTymd = Trim(HMid(LineRec, 12, 8, False))
            strJupsuNO = Trim(HMid(LineRec, 20, 7, False))
            strChilyun = Trim(HMid(LineRec, 27, 3, False))
            strSeosik = Trim(HMid(LineRec, 30, 4, False))
            strYoyangKiho = Trim(HMid(LineRec, 34, 8, False))
            strJiwonCode = Trim(HMid(LineRec, 42, 2, False))
            strSimsachasu = Trim(HMid(LineRec, 44, 8, False))
            ' The 063 layout has no claim-number field, so strMCNumber follows strSimsachasu
            ' directly at 52.
            strMCNumber = Trim(HMid(LineRec, 52, 5, False))
            strChungdanwi = Trim(HMid(LineRec, 57, 1, False))
            strBojonggubun = Trim(HMid(LineRec, 58, 1, False))
            ' The claim number for 063 comes from ChungguNORead, given the parsed strJupsuNO.
            strChungguNo = ChungguNORead(strJupsuNO)
        End If

        Dim strSql As String
        ' This statement lists its 13 columns by name, unlike the other tables, so the table's
        ' column order does not matter here. The version is stored as read, which is what
        ' F040VersionCheck returns.
        strSql = " REPLACE INTO f0401 "
        strSql = strSql & " ( f0401_jchasu, f0401_tymd, f0401_jupsuno, f0401_chilyun, f0401_version, f0401_seosik, f0401_yoyangkiho, f0401_jiwoncode, f0401_simsachasu, f0401_mcnumber, "
        strSql = strSql & " f0401_chungdanwi, f0401_bojonggubun, f0401_chungguno ) "
        strSql = strSql & " VALUES ( "
        strSql = strSql & " '" & EdiSqlText(strJchasu) & "', '" & EdiSqlText(strTymd) & "', '" & EdiSqlText(strJupsuNO) & "', '" & EdiSqlText(strChilyun) & "', '" & EdiSqlText(strVersion) & "', '" & EdiSqlText(strSeosik) & "', '" & EdiSqlText(strYoyangKiho) & "', '" & EdiSqlText(strJiwonCode) & "', '" & EdiSqlText(strSimsachasu) & "', "
        strSql = strSql & " '" & EdiSqlText(strMCNumber) & "', '" & EdiSqlText(strChungdanwi) & "', '" & EdiSqlText(strBojonggubun) & "', '" & EdiSqlText(strChungguNo) & "' ) "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub


    ''' <summary>
    ''' Selects f0401 rows matching all four keys. With no match, it returns "" and sets ChungguNO
    ''' to "". Otherwise it returns the first row's stored version and passes back its claim number
    ''' through the ByRef argument.
    ''' </summary>
    Private Function F040VersionCheck(jChasu As String, Tymd As String, JupsuNO As String, chIlyun As String, Optional ByRef ChungguNO As String = "") As String
        Dim strSql As String

        strSql = " SELECT * FROM f0401 "
        strSql = strSql & vbCrLf & " WHERE f0401_jchasu = '" & EdiSqlText(jChasu) & "' "
        strSql = strSql & vbCrLf & " AND f0401_tymd = '" & EdiSqlText(Tymd) & "' "
        strSql = strSql & vbCrLf & " AND f0401_jupsuno = '" & EdiSqlText(JupsuNO) & "' "
        strSql = strSql & vbCrLf & " AND f0401_chilyun = '" & EdiSqlText(chIlyun) & "' "

        Dim RecList As DataTable

        RecList = My_SELECT(myCon, strSql, "")

        If RecList.Rows.Count = 0 Then
            F040VersionCheck = ""
            ChungguNO = ""
        Else
            ' Select with no filter returns every row. The query has no ORDER BY, so if several
            ' rows match, the one used is whichever the server returns first. Appending "" turns a
            ' DBNull column into an empty string before Trim.
            Dim Rows() As DataRow = RecList.Select
            ChungguNO = Trim(Rows(0)("f0401_chungguno") & "")

            F040VersionCheck = Trim(Rows(0)("f0401_version") & "")
        End If

        RecList = Nothing

    End Function

#End Region


End Class
