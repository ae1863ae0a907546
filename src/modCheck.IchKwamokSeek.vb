' Query helpers look up single values from database tables by building SQL text and running it
' through My_SELECT with myCon and WSREC.DBDir. Each lookup reads only the first returned row,
' trims it, and returns an empty string or "0" when nothing matches. Every value placed inside
' quotes first passes through EscapeSqlText. Two helpers work on strings alone: one turns a Jumin
' value into an eight-character birth date, the other returns the minutes between two timestamps.
Imports cspModCommon.modCommon
Partial Module modCheck

    ''' <summary>
    ''' Doubles each single quote so a value stays inside its quoted SQL literal; appending "" turns
    ''' Nothing into an empty string before Replace runs.
    ''' </summary>
    Private Function EscapeSqlText(ByVal Value As String) As String
        Return Replace(Value & "", "'", "''")
    End Function

    ''' <summary>
    ''' Returns the trimmed ch_kwamok of a matching ich row and may rewrite the caller's Jabo; it
    ''' returns "" when neither query finds a row.
    ''' </summary>
    Public Function ichKwamokSeek(ByVal Saup As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Ibymd As String, ByVal Startymd As String, ByRef Jabo As String) As String
        Dim SQL As String = " SELECT * FROM ich "
        SQL = SQL & " WHERE ch_chart = '" & EscapeSqlText(Chart) & "' "
        SQL = SQL & " AND ch_ibymd = '" & EscapeSqlText(Ibymd) & "' "
        SQL = SQL & " AND ch_yuhyung = '" & EscapeSqlText(Yuhyung) & "' "
        SQL = SQL & " AND ch_startymd = '" & EscapeSqlText(Startymd) & "' "
        SQL = SQL & " AND ch_saup = '" & EscapeSqlText(Saup) & "' "

        ' Only a trimmed "1" to "5" is matched exactly; any other value, such as blank, "0" or
        ' "6", keeps only rows whose ch_jabo sorts below "1" as text.
        Select Case Trim(Jabo)
            Case "1", "2", "3", "4", "5"
                SQL = SQL & " AND ch_jabo = '" & EscapeSqlText(Trim(Jabo)) & "' "
            Case Else
                SQL = SQL & " AND ch_jabo < '1' "
        End Select

        Dim tDt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        ' On no match, the query runs again without any ch_jabo condition, so a row with a
        ' different jabo can be accepted.
        If tDt.Rows.Count = 0 Then
            tDt.Dispose()
            tDt = Nothing

            SQL = " SELECT * FROM ich "
            SQL = SQL & " WHERE ch_chart = '" & EscapeSqlText(Chart) & "' "
            SQL = SQL & " AND ch_ibymd = '" & EscapeSqlText(Ibymd) & "' "
            SQL = SQL & " AND ch_yuhyung = '" & EscapeSqlText(Yuhyung) & "' "
            SQL = SQL & " AND ch_startymd = '" & EscapeSqlText(Startymd) & "' "
            SQL = SQL & " AND ch_saup = '" & EscapeSqlText(Saup) & "' "

            tDt = My_SELECT(myCon, SQL, WSREC.DBDir)
            If tDt.Rows.Count = 0 Then
                ichKwamokSeek = ""
            Else
                ' Jabo is only changed here: for example, Jabo "" finds nothing under ch_jabo <
                ' '1', the retry finds a row with ch_jabo "3", and the caller's Jabo becomes "3".
                Jabo = Trim(tDt.Rows(0)("ch_jabo") & "")
                ichKwamokSeek = Trim(tDt.Rows(0)("ch_kwamok") & "")
            End If
        Else
            ' With no ORDER BY, the database decides which row comes first when several rows
            ' match.
            ichKwamokSeek = Trim(tDt.Rows(0)("ch_kwamok") & "")
        End If
        tDt.Dispose()
        tDt = Nothing
    End Function

    ''' <summary>
    ''' 생년월일 조회
    ''' </summary>
    Public Function birthDaySeek(ByRef Jumin As String) As String
        birthDaySeek = ""
        If Not IsNumeric(Jumin) Then
            Exit Function
        End If

        ' The seventh character picks the century prefix placed before the first six characters;
        ' "9001011234567" has "1", falls to Case Else and gives "19900101".
        Select Case Mid(Jumin, 7, 1)
            Case "0", "9"
                birthDaySeek = "18" & Mid(Jumin, 1, 6)
            Case "3", "4"
                birthDaySeek = "20" & Mid(Jumin, 1, 6)
            Case "5", "6"
                birthDaySeek = "19" & Mid(Jumin, 1, 6)
            Case "7", "8"
                birthDaySeek = "20" & Mid(Jumin, 1, 6)
            Case Else
                birthDaySeek = "19" & Mid(Jumin, 1, 6)
        End Select
    End Function

    Public Function skMyungSeek(ByVal Code As String, ByVal Ymd As String, Optional ByVal tHanbang As Boolean = False) As String
        Dim tDt As New DataTable
        Dim SQL As String
        Dim tbl As String = ""

        ' tHanbang switches the lookup to table hsk.
        tbl = "sk"
        If tHanbang Then tbl = "hsk"

        SQL = ""
        SQL = SQL & vbLf & "SELECT sk_kormyung, sk_engmyung, sk_mansung, sk_imperfect, sk_etc1"
        SQL = SQL & vbLf & "FROM " & tbl & " "
        ' Dots are removed from the code, so "A01.0" is searched as "A010".
        SQL = SQL & vbLf & "WHERE sk_code = '" & EscapeSqlText(Replace(Code, ".", "")) & "' "
        SQL = SQL & vbLf & "  AND sk_ymd <= '" & EscapeSqlText(Ymd) & "' "
        ' Because rows are sorted in descending order, row 0 is the latest sk_ymd not after Ymd;
        ' the comparison is textual, so Ymd must use the stored format.
        SQL = SQL & vbLf & "ORDER BY sk_ymd DESC "

        tDt = My_SELECT(myCon, SQL, WSREC.DBDir)
        If tDt.Rows.Count = 0 Then
            skMyungSeek = ""
        Else
            skMyungSeek = Trim(tDt.Rows(0)("sk_kormyung") & "")
        End If
        tDt = Nothing
    End Function

    Public Function jkYmdSeek(ByVal ysCode As String, ByVal Ymd As String, Optional ByVal tHanbang As Boolean = False) As String
        Dim tDt As New DataTable
        Dim SQL As String
        ' Uses the same newest-on-or-before pattern as skMyungSeek, but returns jk_ymd itself.
        Dim tbl As String = If(tHanbang, "hjk", "jk")
        SQL = ""
        SQL = SQL & vbLf & "SELECT jk_ymd FROM " & tbl & " "
        SQL = SQL & vbLf & "WHERE jk_code = '" & EscapeSqlText(ysCode) & "' "
        SQL = SQL & vbLf & "  AND jk_ymd <= '" & EscapeSqlText(Ymd) & "' "
        SQL = SQL & vbLf & "ORDER BY jk_ymd DESC "

        tDt = My_SELECT(myCon, SQL, WSREC.DBDir)
        If tDt.Rows.Count = 0 Then
            jkYmdSeek = ""
        Else
            jkYmdSeek = Trim(tDt.Rows(0)("jk_ymd") & "")
        End If

        tDt = Nothing
    End Function

    Public Function overNotSeek(ByVal ysCode As String, Optional ByVal tHanbang As Boolean = False) As String
        Dim tDt As New DataTable
        Dim SQL As String
        Dim tbl As String = If(tHanbang, "hys", "ys")
        ' MID takes the 15th character of ys_etc3 inside the query.
        SQL = " SELECT MID(ys_etc3, 15, 1) AS overnot  FROM " & tbl & " "
        SQL = SQL & vbLf & " WHERE ys_code = '" & EscapeSqlText(ysCode) & "' "

        tDt = My_SELECT(myCon, SQL, WSREC.DBDir)
        If tDt.Rows.Count = 0 Then
            overNotSeek = "0"
        Else
            ' The result is "1" only when that character is "1"; anything else, or no row, gives
            ' "0".
            overNotSeek = If(Trim(tDt.Rows(0)("overnot") & "") = "1", "1", "0")
        End If

        tDt = Nothing
    End Function

    ''' <summary>
    ''' 시간계산하기
    ''' sDate 시작일
    ''' eDate 완료일
    ''' </summary>
    Public Function timeTermCalculate(ByVal sDate As String, ByVal eDate As String) As String
        Dim sIlsi As String = sDate
        ' A 12-digit value gets seconds "00" appended, so both inputs become 14 digits for the
        ' format mask.
        If Len(sDate) = 12 Then sIlsi = sIlsi & "00"

        Dim eIlsi As String = eDate
        If Len(eDate) = 12 Then eIlsi = eIlsi & "00"
        ' Val and Format turn the digits into "yyyy-mm-dd hh:mm:ss" text, and DateDiff "n" counts
        ' minute boundaries; for example, a start ending in 1030 and an end ending in 120000 on
        ' the same day give "90", and an end before the start gives a negative value.
        timeTermCalculate = DateDiff("n",
                                     Format(Val(sIlsi), "0000-00-00 00:00:00"),
                                     Format(Val(eIlsi), "0000-00-00 00:00:00"))
    End Function
End Module
