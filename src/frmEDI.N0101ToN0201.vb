Option Strict Off
Option Explicit On

Imports GrapeCity.Win.PluginInputMan
Imports Newtonsoft.Json
Imports DevComponents.DotNetBar
Imports DevExpress.XtraTab
Imports GrapeCity.Spreadsheet
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports AxXtremeSuiteControls
Imports cspControls.cspMsgCls
Imports cspModCommon
Imports cspModComRecord
Imports cspModComSpread

Partial Public Class frmEDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one fixed-width line into n0101. The first three characters hold a layout version, and
    ''' the Select compares them as strings: "011" and any value sorting after it take the first
    ''' layout, exactly "010" takes the second, and any other value writes no row. Rows are written
    ''' with REPLACE INTO, so a row that collides on a unique key is overwritten instead of failing.
    ''' </summary>
    Private Sub N0101Save(ByVal LineRec As String)
        Dim strSql As String
        Dim strVersion As String
        Dim strJaboKiho As String

        Dim vJaboKiho As String
        Dim vAcIndex As String
        Dim vAcDate As String
        Dim vSeosik As String
        Dim vYoyangkiho As String
        Dim vAcNumber As String
        Dim vChamgo As String
        Dim vChunggunos() As String
        Dim vChungguNO As String
        Dim vI As Long

        strVersion = Trim(HLeft(LineRec, 3))

        Select Case Trim(strVersion)
            ' The 011 layout carries a claim number at 32-43 and has no jabokiho field, so the
            ' value stored in n0101_jabokiho comes from N0101JaboKihoSeek, using the index, date,
            ' number and claim number just read.
            Case Is >= "011"
                strJaboKiho = ""
                vAcIndex = Trim(HMid(LineRec, 4, 1))
                vAcDate = Trim(HMid(LineRec, 5, 8))
                vSeosik = Trim(HMid(LineRec, 13, 4))
                vYoyangkiho = Trim(HMid(LineRec, 17, 8))
                vAcNumber = Trim(HMid(LineRec, 25, 7))
                vChungguNO = Trim(HMid(LineRec, 32, 12))
                ' vChamgo goes through GetStr here, so the insert below uses it as it stands,
                ' while every other field gets GetStr as it is inserted.
                vChamgo = GetStr(Trim(HMid(LineRec, 44, 3500)))
                strJaboKiho = N0101JaboKihoSeek(vAcIndex, vAcDate, vAcNumber, vChungguNO)

                strSql = " REPLACE INTO n0101 "
                strSql = strSql & " ( n0101_version, n0101_jabokiho, n0101_acindex, n0101_acdate, n0101_seosik, n0101_yoyangkiho, n0101_acnumber, n0101_chamgo, n0101_chungguno ) "
                strSql = strSql & " VALUES ( "
                strSql = strSql & " '" & GetStr(strVersion) & "', '" & GetStr(strJaboKiho) & "', '" & GetStr(vAcIndex) & "', '" & GetStr(vAcDate) & "', '" & GetStr(vSeosik) & "', '" & GetStr(vYoyangkiho) & "', '" & GetStr(vAcNumber) & "', '" & vChamgo & "', "
                strSql = strSql & " '" & GetStr(vChungguNO) & "' ) "
                Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
            ' The 010 layout has jabokiho at 4-5, which pushes every later field two positions
            ' right of its 011 place; for example, the index is at 6 instead of 4. This layout has
            ' no number field of its own, so the numbers are taken from the remarks text below.
            Case Is = "010"
                strJaboKiho = Trim(HMid(LineRec, 4, 2))
                vAcIndex = Trim(HMid(LineRec, 6, 1))
                vAcDate = Trim(HMid(LineRec, 7, 8))
                vSeosik = Trim(HMid(LineRec, 15, 4))
                vYoyangkiho = Trim(HMid(LineRec, 19, 8))
                vChamgo = GetStr(Trim(HMid(LineRec, 27, 3500)))
                ' Each "(" in the remarks starts one candidate. For remarks "x(1234567)y(7654321)"
                ' the pieces after the first are "1234567)y" and "7654321)". The first seven
                ' characters of each are numeric, so two rows are written, one per number, and
                ' each row carries the whole remarks text.
                vChunggunos = Split(vChamgo, "(")
                ' The loop starts at 1 because piece 0 is the text before the first "(". With no
                ' "(" at all the upper bound is 0, the loop never runs and no row is written.
                For vI = 1 To UBound(vChunggunos)
                    vAcNumber = Strings.Left(vChunggunos(vI), 7)
                    ' A piece shorter than seven characters is taken whole by Left, so a piece
                    ' like "12)" fails IsNumeric and is skipped.
                    If IsNumeric(vAcNumber) = True Then
                        strSql = " REPLACE INTO n0101 "
                        strSql = strSql & " ( n0101_version, n0101_jabokiho, n0101_acindex, n0101_acdate, n0101_seosik, n0101_yoyangkiho, n0101_acnumber, n0101_chamgo ) "
                        strSql = strSql & " VALUES ( "
                        strSql = strSql & " '" & GetStr(strVersion) & "', '" & GetStr(strJaboKiho) & "', '" & GetStr(vAcIndex) & "', '" & GetStr(vAcDate) & "', '" & GetStr(vSeosik) & "', '" & GetStr(vYoyangkiho) & "', '" & GetStr(vAcNumber) & "', '" & vChamgo & "' ) "
                        Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
                    End If
                Next

        End Select
    End Sub

    ''' <summary>
    ''' Finds the n0101 row for an index, date and number and returns its stored version, trimmed.
    ''' Through the ByRef arguments it also hands back that row's jabokiho and yoyangkiho. With no
    ''' row all three come back empty, and both callers then leave at Case Else without writing.
    ''' When several rows match, only the first is used.
    ''' </summary>
    Private Function N010VersionCheck(ByVal acIndex As String, ByVal acDate As String, ByVal acNumber As String, Optional ByRef jaboKiho As String = "", Optional ByRef Yoyangkiho As String = "") As String
        Dim vBuff As String
        Dim vData As DataTable
        Dim vRes() As DataRow
        Dim strSql As String

        strSql = " SELECT * FROM n0101 "
        strSql = strSql & vbCrLf & " WHERE n0101_acindex = '" & GetStr(acIndex) & "' "
        strSql = strSql & vbCrLf & " AND n0101_acdate = '" & GetStr(acDate) & "' "
        strSql = strSql & vbCrLf & " AND n0101_acnumber = '" & GetStr(acNumber) & "' "

        vData = My_SELECT(myCon, strSql)
        If vData.Rows.Count = 0 Then
            vBuff = ""
            jaboKiho = ""
            Yoyangkiho = ""

        Else
            vRes = vData.Select()
            ' Appending "" makes a NULL column read as an empty string before Trim.
            vBuff = Trim(vRes(0).Item("n0101_version") & "")
            jaboKiho = Trim(vRes(0).Item("n0101_jabokiho") & "")
            Yoyangkiho = Trim(vRes(0).Item("n0101_yoyangkiho") & "")

        End If
        vData = Nothing

        Return vBuff
    End Function

    '8, 9가산에서 사용
    Private Function N0102VersionCheck(ByVal acIndex As String, ByVal acDate As String, ByVal ChungguNO As String, Optional ByRef jaboKiho As String = "", Optional ByRef acNumber As String = "") As String
        ' Works like N010VersionCheck but looks up n0102 by claim number. Its ByRef arguments
        ' return the row's jabokiho and acnumber, which lets N0102Save and N0103Save recover
        ' values that a line does not carry.
        Dim vBuff As String
        Dim vData As DataTable
        Dim vRes() As DataRow
        Dim strSql As String

        strSql = " SELECT * FROM n0102 "
        strSql = strSql & vbCrLf & " WHERE n0102_acindex = '" & GetStr(acIndex) & "' "
        strSql = strSql & vbCrLf & " AND n0102_acdate = '" & GetStr(acDate) & "' "
        strSql = strSql & vbCrLf & " AND n0102_chungguno = '" & GetStr(ChungguNO) & "' "

        vData = My_SELECT(myCon, strSql)
        If vData.Rows.Count = 0 Then
            vBuff = ""
            jaboKiho = ""
            acNumber = ""

        Else
            vRes = vData.Select()
            vBuff = Trim(vRes(0).Item("n0102_version") & "")
            jaboKiho = Trim(vRes(0).Item("n0102_jabokiho") & "")
            acNumber = Trim(vRes(0).Item("n0102_acnumber") & "")
        End If
        vData = Nothing

        Return vBuff
    End Function

    '8, 9에서 사용
    Private Sub N0102Save(ByVal LineRec As String)
        ' Parses one fixed-width line whose layout depends on a version looked up from rows saved
        ' earlier, so the matching n0101 or n0102 row must already exist. A line with no match
        ' gets an empty version and leaves at Case Else without writing anything.
        Dim strSql As String
        Dim strVersion As String

        Dim vJaboKiho As String
        Dim vAcIndex As String

        '청구월
        Dim vAcDate As String
        Dim vAcGubun As String
        Dim vAcNumber As String


        '보험구분
        Dim vBogubun As String
        Dim vChungguNo As String

        '종별구분
        Dim vSyoyangKiho As String
        Dim vAcsection As String

        '건수
        Dim vGunsu As String
        Dim vChungkuMak As String
        Dim vym As String


        '변경될 청구연월
        Dim vChungGu As String
        Dim vYoyangKiho As String

        vJaboKiho = ""
        vAcGubun = ""
        vAcNumber = ""
        vBogubun = ""
        vChungguNo = ""
        vSyoyangKiho = ""
        vAcsection = ""
        vGunsu = ""
        vChungkuMak = ""
        vym = ""
        vChunggu = ""
        vYoyangKiho = ""

        vAcIndex = Trim(HLeft(LineRec, 1))
        vAcDate = Trim(HMid(LineRec, 2, 8))
        vAcGubun = Trim(HMid(LineRec, 10, 3))
        vAcNumber = Trim(HMid(LineRec, 13, 7))
        vChungguNo = Trim(HMid(LineRec, 21, 12))

        ' UCase makes the "7AT" test case-insensitive. For any other kind, the lookup replaces
        ' vAcNumber with the number stored on the n0102 row for this claim number, so the one read
        ' at 13-19 is dropped, and vYoyangKiho stays empty. For "7AT" the number from the line is
        ' kept and yoyangkiho comes from n0101.
        If UCase(vAcGubun) <> "7AT" Then
            strVersion = N0102VersionCheck(vAcIndex, vAcDate, vChungguNo, vJaboKiho, vAcNumber)

        Else
            strVersion = N010VersionCheck(vAcIndex, vAcDate, vAcNumber, vJaboKiho, vYoyangKiho)

        End If

        vGunsu = 0
        vChungkuMak = 0

        Select Case Trim(strVersion)
            ' The 011 layout carries jabokiho at 33-34, which replaces the looked-up value. That
            ' value is then written back onto the n0101 row with the same index, date, number and
            ' claim number, so both tables hold the same jabokiho.
            Case Is >= "011"

                vBogubun = Trim(HMid(LineRec, 20, 1))
                vJaboKiho = Trim(HMid(LineRec, 33, 2))
                vSyoyangKiho = Trim(HMid(LineRec, 35, 8))
                vAcsection = Trim(HMid(LineRec, 43, 1))
                vGunsu = Trim(HMid(LineRec, 44, 6))
                vChungkuMak = Trim(HMid(LineRec, 50, 12))
                vym = Trim(HMid(LineRec, 62, 6))
                vChunggu = Trim(HMid(LineRec, 68, 1))

                strSql = " UPDATE n0101 SET "
                strSql = strSql & " n0101_jabokiho = '" & GetStr(vJaboKiho) & "' "
                strSql = strSql & " WHERE n0101_acindex = '" & GetStr(vAcIndex) & "' "
                strSql = strSql & " AND n0101_acdate = '" & GetStr(vAcDate) & "' "
                strSql = strSql & " AND n0101_acnumber = '" & GetStr(vAcNumber) & "' "
                strSql = strSql & " AND n0101_chungguno = '" & GetStr(vChungguNo) & "' "

                Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
            ' The 010 layout has no jabokiho field, so every later field sits two positions left
            ' of its 011 place, e.g. syoyangkiho at 33 instead of 35. The looked-up jabokiho is
            ' kept, and n0101 is not updated.
            Case Is = "010"

                vBogubun = Trim(HMid(LineRec, 20, 1))
                vSyoyangKiho = Trim(HMid(LineRec, 33, 8))
                vAcsection = Trim(HMid(LineRec, 41, 1))
                vGunsu = Trim(HMid(LineRec, 42, 6))
                vChungkuMak = Trim(HMid(LineRec, 48, 12))
                vym = Trim(HMid(LineRec, 60, 6))
                vChunggu = Trim(HMid(LineRec, 66, 1))

            Case Else
                Exit Sub
        End Select

        ' The count and amount are normalized before they go unquoted into the SQL. "000012"
        ' becomes 12, and a blank or non-numeric field becomes 0, so the statement never gets an
        ' empty value between commas.
        If IsNumeric(vGunsu) = True Then
            vGunsu = CLng(vGunsu)
        Else
            vGunsu = 0
        End If
        If IsNumeric(vChungkuMak) = True Then
            vChungkuMak = CDec(vChungkuMak)
        Else
            vChungkuMak = 0
        End If

        ' acpRecordSetting runs before the n0102 write, and it receives the number and yoyangkiho
        ' as resolved above, not as read from the line.
        Call acpRecordSetting("N010", vAcGubun, vChungguNo, vAcNumber, vBogubun, vYoyangKiho, vAcDate)

        ' The looked-up version is stored with the row, so n0102 rows can later answer
        ' N0102VersionCheck for lines that refer to this claim number.
        strSql = " REPLACE INTO n0102 "
        strSql = strSql & " ( n0102_jabokiho, n0102_acindex, n0102_acdate, n0102_acgubun, n0102_acnumber, n0102_bogubun, n0102_chungguno, n0102_syoyangkiho, n0102_acsection, n0102_gunsu, "
        strSql = strSql & " n0102_chungkumak, n0102_ym, n0102_chunggu, n0102_yoyangkiho, n0102_version ) "
        strSql = strSql & " VALUES ( "
        strSql = strSql & " '" & GetStr(vJaboKiho) & "', '" & GetStr(vAcIndex) & "', '" & GetStr(vAcDate) & "', '" & GetStr(vAcGubun) & "', '" & GetStr(vAcNumber) & "', '" & GetStr(vBogubun) & "', '" & GetStr(vChungguNo) & "', '" & GetStr(vSyoyangKiho) & "', "
        strSql = strSql & " '" & GetStr(vAcsection) & "', " & vGunsu & ", " & vChungkuMak & ", '" & GetStr(vym) & "', '" & GetStr(vChunggu) & "', '" & GetStr(vYoyangKiho) & "', '" & GetStr(strVersion) & "' ) "
        Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
    End Sub

    '9에서 사용
    Private Sub N0103Save(ByVal LineRec As String)
        ' Two separate tests shape the parse. The line length chooses which key fields are read
        ' and which table supplies the version, and that version then chooses the offsets of the
        ' remaining fields.
        Dim strSql As String
        Dim strVersion As String

        Dim vJaboKiho As String
        Dim vAcIndex As String
        Dim vAcDate As String
        Dim vAcNumber As String
        Dim vChungGuno As String
        Dim vMilyun As String
        Dim vSayu As String
        Dim vBigo As String

        vJaboKiho = ""
        vAcIndex = ""
        vAcDate = ""
        vAcNumber = ""
        vChungGuno = ""
        vMilyun = ""
        vSayu = ""
        vBigo = ""

        vAcIndex = Trim(HLeft(LineRec, 1))
        vAcDate = Trim(HMid(LineRec, 2, 8))

        ' Lines shorter than 138 carry a 12-character claim number at 10 and no number, so
        ' vAcNumber stays empty and the version comes from n0102. Longer lines carry a 7-character
        ' number at 10 and a 10-character claim number at 17, and they are looked up in n0101.
        If HLen(LineRec) < 138 Then
            vChungGuno = Trim(HMid(LineRec, 10, 12))
            strVersion = N0102VersionCheck(vAcIndex, vAcDate, vChungGuno, vJaboKiho)

        Else
            vAcNumber = Trim(HMid(LineRec, 10, 7))
            vChungGuno = Trim(HMid(LineRec, 17, 10))
            strVersion = N010VersionCheck(vAcIndex, vAcDate, vAcNumber, vJaboKiho)

        End If

        Select Case Trim(strVersion)
            ' Offsets in the 011 layout sit seven positions right of the 010 layout, e.g. milyun
            ' at 29 instead of 22. An empty or unlisted version leaves without a row.
            Case Is >= "011"

                vMilyun = Trim(HMid(LineRec, 29, 5))
                vSayu = GetStr(Trim(HMid(LineRec, 34, 70)))
                vBigo = GetStr(Trim(HMid(LineRec, 104, 35)))

            Case Is = "010"

                vMilyun = Trim(HMid(LineRec, 22, 5))
                vSayu = GetStr(Trim(HMid(LineRec, 27, 70)))
                vBigo = GetStr(Trim(HMid(LineRec, 97, 35)))

            Case Else
                Exit Sub
        End Select
        ' A numeric milyun is zero-padded to five digits, so "12" is stored as "00012". A
        ' non-numeric value is stored as read.
        If IsNumeric(vMilyun) = True Then
            vMilyun = Format(Val(vMilyun), "00000")
        End If
        strSql = " REPLACE INTO n0103 "
        strSql = strSql & " ( n0103_jabokiho, n0103_acindex, n0103_acdate, n0103_acnumber, n0103_chungguno, n0103_milyun, n0103_sayu, n0103_bigo ) "
        strSql = strSql & " VALUES ( "
        strSql = strSql & " '" & GetStr(vJaboKiho) & "', '" & GetStr(vAcIndex) & "', '" & GetStr(vAcDate) & "', '" & GetStr(vAcNumber) & "', '" & GetStr(vChungGuno) & "', '" & GetStr(vMilyun) & "', '" & vSayu & "', '" & vBigo & "' ) "
        Call My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub

    '(심사결과통보) 10. 마무리 단계입니다.
    Private Sub N020FileRead()
        ' The receive folder comes from EDIDirSeek and already ends in a backslash, so each file
        ' name is appended directly.
        Dim vPath As String

        vPath = Trim(edR.HIRAAcceptDIR) & "N020.1"

        ' The other five files are read only when N020.1 loads. Their own results are ignored, so
        ' a False from N020.3 does not stop N020.4 to N020.6. Each file is paired with the record
        ' name handed to samFileLoad.
        If samFileLoad(vPath, "N0201") = True Then
            vPath = Trim(edR.HIRAAcceptDIR) & "N020.2"

            samFileLoad(vPath, "N0202")

            vPath = Trim(edR.HIRAAcceptDIR) & "N020.3"

            samFileLoad(vPath, "N0203")

            vPath = Trim(edR.HIRAAcceptDIR) & "N020.4"

            samFileLoad(vPath, "N0204")

            vPath = Trim(edR.HIRAAcceptDIR) & "N020.5"

            samFileLoad(vPath, "N0205")

            vPath = Trim(edR.HIRAAcceptDIR) & "N020.6"

            samFileLoad(vPath, "N0206")

        End If
    End Sub

    ''' <summary>
    ''' Stores one line in n0201, the table N020VersionCheck later reads to pick layouts for
    ''' N0202Save and N0203Save. Unlike the other savers here, the version comes from the line
    ''' itself. Any value sorting at or after "010" uses this single layout, and anything earlier
    ''' writes no row.
    ''' </summary>
    Private Sub N0201Save(ByVal LineRec As String)
        Dim strSql As String
        Dim strVersion As String

        Dim vJaboKiho As String
        Dim vSchasu As String
        Dim vSeosik As String
        Dim vTdate As String
        Dim vYoyangkiho As String
        Dim vAcNumber As String
        Dim vMcNumber As String
        Dim vCilyun As String
        Dim vChunggu As String
        Dim vGigan As String
        Dim vBoGubun As String
        Dim vSendName As String
        Dim vBuseo As String
        Dim vDamdang As String
        Dim vTel As String
        Dim vChamgo As String

        strVersion = Trim(HLeft(LineRec, 3))

        Select Case Trim(strVersion)
            Case Is >= "010"

                vJaboKiho = Trim(HMid(LineRec, 4, 2))
                vSchasu = Trim(HMid(LineRec, 6, 8))
                vSeosik = Trim(HMid(LineRec, 14, 4))
                vTdate = Trim(HMid(LineRec, 18, 8))
                vYoyangkiho = Trim(HMid(LineRec, 26, 8))
                vAcNumber = Trim(HMid(LineRec, 34, 7))
                vMcNumber = Trim(HMid(LineRec, 41, 5))
                vCilyun = Trim(HMid(LineRec, 46, 3))
                vChunggu = Trim(HMid(LineRec, 49, 10))
                vGigan = Trim(HMid(LineRec, 59, 16))
                vBoGubun = Trim(HMid(LineRec, 75, 1))
                vSendName = Trim(HMid(LineRec, 76, 35))
                vBuseo = Trim(HMid(LineRec, 111, 35))
                vDamdang = Trim(HMid(LineRec, 146, 35))
                vTel = Trim(HMid(LineRec, 181, 20))

                ' The remarks may run to 1750 characters and go through GetStr here, so the insert
                ' adds them without a second call.
                vChamgo = GetStr(Trim(HMid(LineRec, 201, 1750)))

                strSql = " REPLACE INTO n0201 "
                strSql = strSql & " ( n0201_version, n0201_jabokiho, n0201_schasu, n0201_seosik, n0201_tdate, n0201_yoyangkiho, n0201_acnumber, n0201_mcnumber, n0201_cilyun, n0201_chungguno, n0201_gigan, "
                strSql = strSql & " n0201_bogubun, n0201_sendname, n0201_buseo, n0201_damdang, n0201_tel, n0201_chamgo ) "
                strSql = strSql & " VALUES ( "
                strSql = strSql & " '" & GetStr(strVersion) & "', '" & GetStr(vJaboKiho) & "', '" & GetStr(vSchasu) & "', '" & GetStr(vSeosik) & "', '" & GetStr(vTdate) & "', '" & GetStr(vYoyangkiho) & "', '" & GetStr(vAcNumber) & "', '" & GetStr(vMcNumber) & "', '" & GetStr(vCilyun) & "', "
                strSql = strSql & " '" & GetStr(vChunggu) & "', '" & GetStr(vGigan) & "', '" & GetStr(vBoGubun) & "', '" & GetStr(vSendName) & "', '" & GetStr(vBuseo) & "', '" & GetStr(vDamdang) & "', '" & GetStr(vTel) & "', '" & vChamgo & "' ) "
                Call My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End Select
    End Sub

    ''' <summary>
    ''' Looks up n0201 by schasu, acnumber and cilyun and returns the first row's version, with
    ''' jabokiho and yoyangkiho passed back through the ByRef arguments. No match gives three empty
    ''' values, and neither N0202Save nor N0203Save writes a row for an empty version.
    ''' </summary>
    Private Function N020VersionCheck(ByVal sChasu As String, ByVal acNumber As String, ByVal cIlyun As String, Optional ByRef jaboKiho As String = "", Optional ByRef Yoyangkiho As String = "") As String
        Dim vBuff As String
        Dim vData As DataTable
        Dim vRes() As DataRow
        Dim strSql As String

        strSql = " SELECT * FROM n0201 "
        strSql = strSql & vbCrLf & " WHERE n0201_schasu = '" & GetStr(sChasu) & "' "
        strSql = strSql & vbCrLf & " AND n0201_acnumber = '" & GetStr(acNumber) & "' "
        strSql = strSql & vbCrLf & " AND n0201_cilyun = '" & GetStr(cIlyun) & "' "

        vData = My_SELECT(myCon, strSql)
        If vData.Rows.Count = 0 Then
            vBuff = ""
            jaboKiho = ""
            Yoyangkiho = ""

        Else
            vRes = vData.Select()
            vBuff = Trim(vRes(0).Item("n0201_version") & "")
            jaboKiho = Trim(vRes(0).Item("n0201_jabokiho") & "")
            Yoyangkiho = Trim(vRes(0).Item("n0201_yoyangkiho") & "")

        End If
        vData = Nothing

        Return vBuff
    End Function

End Class
