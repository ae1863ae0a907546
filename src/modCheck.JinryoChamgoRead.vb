' Builds the reference notes (참고사항) attached to a claim record. It reads per-visit note rows
' either with a database query or from a preloaded DataSet, rewrites some of them by note code,
' and passes each to chamgoAdd with a note type chosen by outpatient/inpatient and the EdiDir
' setting. jinryoChamgoRead hands off to jinryoChamgoReadDS whenever a non-empty DataSet is given,
' so the two must keep the same filters, prefixes and routing. dementiaResultSeek assembles a
' JT007 string from the latest MMSE, CDR and GDS scores, and JT007ChamgoCheck normalises such
' strings read from notes. dLiquidSeek answers the injection-liquid question with a reimbursement
' lookup through liquidToMedSeek, and the methods that catch exceptions log them and return
' quietly rather than rethrowing.
Option Strict Off
Option Explicit On

Imports cspChungGu.modChunggu
Imports cspModCommon
Imports cspModels


Partial Module modCheck

    '치매환자 검사 1년 이내
    Public Function dementiaResultSeek(ByVal jrR As cspCalculateStructure.clsCalculateStructure.jrRecord, ByRef JT007 As String) As Boolean

        ' strSymd is set only in the outpatient one-year branch, and only that branch's query uses
        ' it; in every other case it goes to the query as Nothing.
        Dim strSymd As String

        Dim strQuery As String = ""

        Try

            strQuery = " 
        SELECT * FROM dementiaresultlist
        WHERE drl_chart = @chart "


            ' Weibgu "2" with the 외래치매검사1년 setting widens the window: a result qualifies if its
            ' period started on or before the visit date and ended within the year before it.
            ' Every other case requires the period to contain the visit date itself.
            If Trim(jrR.Weibgu) = "2" Then
                If BaseListData.계산.외래치매검사1년 Then
                    ' The eight-digit visit date is reshaped to yyyy-MM-dd so CDate can parse it,
                    ' moved back one year, and written again as yyyyMMdd to compare with drl_eymd.
                    strSymd = Format(Val(jrR.Ymd), "0000-00-00")

                    strSymd = CDate(strSymd).AddYears(-1).ToString("yyyyMMdd")

                    strQuery = strQuery & vbLf & " AND drl_symd <= @ymd 
        AND drl_eymd >= @symd "
                Else
                    strQuery = strQuery & vbLf & " And drl_symd <= @ymd
        AND drl_eymd >= @ymd "
                End If

            Else
                strQuery = strQuery & vbLf & " And drl_symd <= @ymd
        AND drl_eymd >= @ymd "
            End If

            ' Rows with drl_dc '1' are excluded. Newest start date first matters because the loop
            ' below keeps the first usable value of each score.
            strQuery = strQuery & vbLf & " AND drl_dc <> '1' 
        ORDER BY drl_symd DESC "

            Dim lst = DpQuery(Of cspModels.Cs2002.DementiaResultList)(myCon, strQuery, New With {.chart = jrR.Chart, .ymd = jrR.Ymd, .symd = strSymd}, "cs2002")
            ' With no qualifying rows the result is False and JT007 is left untouched.
            If lst.Count < 1 Then
                Return False
            End If

            '----- Dimension Init ----- Start
            Dim arrSymd As String() = Nothing
            ' Index 0 is unused. Slots 1, 2 and 3 hold MMSE, CDR and GDS, each as a start date
            ' plus a score.
            ReDim Preserve arrSymd(3)

            Dim arrReslt As String() = Nothing
            ReDim Preserve arrReslt(3)

            arrSymd(1) = ""
            arrSymd(2) = ""
            arrSymd(3) = ""

            arrReslt(1) = ""
            arrReslt(2) = ""
            arrReslt(3) = ""

            ' Rows arrive newest first, so each slot takes the most recent row whose score is
            ' numeric. The three scores may come from different rows and dates.
            For Each row In lst
                If Trim(row.Mmse) <> "" And IsNumeric(Trim(row.Mmse)) And Trim(arrSymd(1)) = "" Then
                    arrSymd(1) = Trim(row.Symd)
                    arrReslt(1) = Trim(row.Mmse)
                End If

                If Trim(row.Cdr) <> "" And IsNumeric(Trim(row.Cdr)) And Trim(arrSymd(2)) = "" Then
                    arrSymd(2) = Trim(row.Symd)
                    arrReslt(2) = Trim(row.Cdr)
                End If

                If Trim(row.Gds) <> "" And IsNumeric(Trim(row.Gds)) And Trim(arrSymd(3)) = "" Then
                    arrSymd(3) = Trim(row.Symd)
                    arrReslt(3) = Trim(row.Gds)
                End If
            Next
            '----- Dimension Init ----- End


            If Trim(arrSymd(1)) = "" And (Trim(arrSymd(2)) = "" Or Trim(arrSymd(3)) = "") Then
                Return False
            End If

            If Trim(arrSymd(2)) = "" And (Trim(arrSymd(1)) = "" Or Trim(arrSymd(3)) = "") Then
                Return False
            End If

            If Trim(arrSymd(3)) = "" And (Trim(arrSymd(1)) = "" Or Trim(arrSymd(2)) = "") Then
                Return False
            End If

            ' Combined with the checks above, a result is produced only when MMSE is present and
            ' at least one of CDR and GDS is present. The missing score, if any, leaves both its
            ' value and its date empty.
            If Not IsNumeric(arrReslt(1)) Then
                Return False
            End If

            If Not IsNumeric(arrReslt(1)) And (Not IsNumeric(arrReslt(2)) Or Not IsNumeric(arrReslt(3))) Then
                Return False
            End If

            If Not IsNumeric(arrReslt(2)) And (Not IsNumeric(arrReslt(1)) Or Not IsNumeric(arrReslt(3))) Then
                Return False
            End If

            If Not IsNumeric(arrReslt(3)) And (Not IsNumeric(arrReslt(1)) Or Not IsNumeric(arrReslt(2))) Then
                Return False
            End If

            ' Scores are normalised: MMSE to two digits (7 → "07"), CDR to one decimal (1 → "1.0",
            ' 0.5 → "0.5"), and GDS to a whole number with no decimals.
            If IsNumeric(arrReslt(1)) Then
                arrReslt(1) = Format(myVal(arrReslt(1)), "00")
            End If

            If IsNumeric(arrReslt(2)) Then
                arrReslt(2) = Format(myVal(arrReslt(2)), "0.0")
            End If

            If IsNumeric(arrReslt(3)) Then
                arrReslt(3) = Format(myVal(arrReslt(3)), "0")
            End If

            ' The output is six slash-separated fields, score then date for MMSE, CDR and GDS in
            ' that order. For example, MMSE 24 and CDR 0.5 from one date D with no GDS give
            ' "24/D/0.5/D//", the layout JT007ChamgoCheck expects.
            JT007 = arrReslt(1) & "/" & arrSymd(1) & "/" & arrReslt(2) & "/" & arrSymd(2) & "/" & arrReslt(3) & "/" & arrSymd(3)


            Return True


        Catch e As Exception
            ' The log keeps the stack trace and the SQL text but not the exception message. The
            ' caller only sees False.
            Dim ex As New Exception("에러내용 : " & e.StackTrace & vbCrLf & "쿼리 : " & strQuery)
            Ref.CspLogs.LoggingErrorAsync(ex)
            Return False

        End Try

    End Function


    ''' <summary>
    ''' Returns True when any drug code is reimbursed (급여) in its latest price record on or before
    ''' Ymd. The codes searched share the ingredient's first four characters and its form letter and
    ''' are limited to the listed three-letter forms.
    ''' </summary>
    Private Function liquidToMedSeek(ByVal Sungbun As String, ByVal Ymd As String) As Boolean

        Dim strGubun As String
        Dim prevYakgaCode As String = ""

        Dim yakgaCode As String

        Dim chk As Boolean = False


        Dim strQuery As String = ""

        Try

            ' MID is 1-based, matching VB's Mid(Sungbun, 7, 1). Sorting by code and then by date
            ' descending puts each code's newest record up to Ymd first, and that record is the
            ' only one the loop inspects.
            strQuery = " 
        SELECT * FROM yakga
        WHERE ya_sungbun LIKE CONCAT(@code, '%')
        AND MID(ya_sungbun, 7, 1) = @kind
        AND MID(ya_sungbun, 7, 3) IN ( 'ATB', 'ACH', 'ACS', 'ACE', 'ATE', 'ATR', 'ACR' )
        AND ya_ymd <= @ymd
        ORDER BY ya_code ASC, ya_ymd DESC "


            Dim lst = DpQuery(Of cspModels.Cs2002.Yakga)(myCon, strQuery, New With {.code = Left(Sungbun, 4), .kind = Mid(Sungbun, 7, 1), .ymd = Ymd}, "cs2002")
            If lst.Count < 1 Then
                Return False
            End If

            For Each row In lst
                yakgaCode = Trim(row.Code)

                ' Later rows of a code already checked are older records and are skipped. The
                ' first 급여 hit ends the search.
                If Trim(prevYakgaCode) <> Trim(yakgaCode) Then
                    strGubun = Trim(Trim(row.Bigub))

                    If strGubun = "급여" Then
                        chk = True
                        Exit For
                    End If

                    prevYakgaCode = Trim(yakgaCode)
                End If

            Next

            Return chk

        Catch e As Exception
            Dim ex As New Exception("에러내용 : " & e.StackTrace & vbCrLf & "쿼리 : " & strQuery)
            Ref.CspLogs.LoggingErrorAsync(ex)
            Return False

        End Try

    End Function


    'Long 으로된 주사액 보험저촉 속성확인(True=보험저촉 아님, False=보험저촉)
    Private Function dLiquidSeek(ByVal Sungbun As String, ByVal Bunryu As String, ByVal Ymd As String) As Boolean
        ' Forms outside the five in the Select leave the result False without any lookup.
        Dim outPut As Boolean = False

        Select Case UCase(Mid(Sungbun, 7, 3))
            Case "ALQ", "ASY", "ASS", "AEL", "ALE"

                outPut = liquidToMedSeek(Sungbun, Ymd)       '오늘 약가조제 검색(ex. 오늘 보험저촉이 없고 포도당만 있으면 True)
                ' A reimbursed match is still overridden to False for Bunryu 222 and 234.
                If outPut = True Then
                    Select Case Trim(Bunryu)
                        Case "222", "234"                   ' 투약, 주사 분류이면서
                            outPut = False
                    End Select

                End If

                ' Ingredient 2323 with an upper-case form letter A is forced False whatever the
                ' lookup returned. This comparison is case-sensitive, unlike the UCase tests
                ' around it.
                If Left(Sungbun, 4) = "2323" And Mid(Sungbun, 7, 1) = "A" Then
                    '비보험 확인 (마취제 수가분류코드 A)
                    outPut = False
                End If

                ' Each listed ingredient prefix is forced False only for its own form. For
                ' example, prefix 1893 with ASS becomes False, while 1893 with ALQ keeps the
                ' lookup result.
                Select Case UCase(Left(Sungbun, 4))
                    Case "1893"
                        If UCase(Mid(Sungbun, 7, 3)) = "ASS" Then
                            outPut = False
                        End If
                    Case "2096", "2150", "4172"

                        If UCase(Mid(Sungbun, 7, 3)) = "ASY" Then
                            outPut = False
                        End If

                    Case "1099", "1776", "1586", "2289", "3038", "3793"

                        If UCase(Mid(Sungbun, 7, 3)) = "ALQ" Then
                            outPut = False
                        End If

                End Select

        End Select

        Return outPut
    End Function

    'DB에서 진료참고 내역을 읽어 참고사항에 추가
    Private Sub jinryoChamgoRead(ByRef odeR As DBEntri, ByVal dbName As String, ByVal jcTbl As String, ByVal jrR As cspCalculateStructure.clsCalculateStructure.jrRecord,
                                      ByRef cgR() As cspCalculateStructure.clsCalculateStructure.chamgoRecord,
                                      ByVal ysCode As String,
                                      ByVal jyDup As Integer, ByVal jKey As String,
                                      ByVal yCode As String, ByVal ysMyung As String,
                                      Optional ByVal outTrue As Boolean = False, Optional ByVal Gyobu As String = "",
                                      Optional ByVal jySeq As Integer = 0, Optional ByVal chamgoDuplicate As Boolean = False, Optional ByVal jinryoDS As DataSet = Nothing)

        Dim chamgo As String
        Dim spCode As String

        Dim strQuery As String = ""

        ' A non-empty DataSet takes priority: the DS path filters its in-memory jc table on the
        ' same conditions, and no database call is made.
        If jinryoDS IsNot Nothing AndAlso jinryoDS.Tables.Count <> 0 Then
            jinryoChamgoReadDS(jinryoDS, odeR, dbName, jcTbl, jrR, cgR, ysCode, jyDup, jKey, yCode, ysMyung, outTrue, Gyobu, jySeq, chamgoDuplicate)
            Exit Sub
        End If

        Try
            ' The table name comes from jcTbl and is formatted straight into the SQL, while the
            ' other keys are bound parameters. Only rows with jc_chgubun '1' and a code starting
            ' with J are read, and JT019 is excluded.
            strQuery = String.Format(" 
        SELECT jc_spcode, jc_chamgo FROM {0}
        WHERE jc_saup = @saup
        AND jc_weibgu = @weibgu
        AND jc_chart = @chart
        AND jc_yuhyung = @yuhyung
        AND jc_ymd = @ymd
        AND jc_chgubun = '1'
        AND LEFT(jc_spcode, 1) = 'J'
        AND jc_yscode = @yscode ", jcTbl)


            ' With jySeq above zero, rows of either sequence are read. For example, jyDup 1 with
            ' jySeq 3 reads both 1 and 3; the integers are written into the text directly.
            If jySeq > 0 Then
                strQuery = strQuery & vbLf & String.Format(" AND ( jc_jydup = {0} OR jc_jydup = {1} ) ", jyDup, jySeq)
            Else
                strQuery = strQuery & vbLf & String.Format(" AND jc_jydup = {0} ", jyDup)
            End If

            strQuery = strQuery & vbLf & " AND jc_spcode <> 'JT019'
        ORDER BY jc_spcode ASC, jc_dup ASC "


            Dim lst = DpQuery(Of cspModels.Jinryo.Jc)(myCon, strQuery, New With {.saup = jrR.Saup, .weibgu = jrR.Weibgu, .chart = jrR.Chart, .yuhyung = jrR.Yuhyung, .ymd = jrR.Ymd, .yscode = ysCode}, dbName)
            If lst.Count < 1 Then
                Return
            End If

            For Each row In lst
                spCode = Trim(row.Spcode)

                ' Underscores are removed, and notes left empty are dropped before any prefixing.
                chamgo = Replace(Trim(row.Chamgo), "_", "")
                If Trim(chamgo) = "" Then Continue For

                ' When dbSde is S, six codes get a "yCode ysMyung,label," prefix naming what the
                ' note explains. Other codes pass through as read.
                If UCase(odeR.dbSde) = "S" Then
                    Select Case UCase(Trim(spCode))
                        Case "JS010"
                            chamgo = yCode & " " & ysMyung & "," & "야간시간" & "," & chamgo
                        Case "JT002"
                            chamgo = yCode & " " & ysMyung & "," & "진찰료" & "," & chamgo
                        Case "JT004"
                            chamgo = yCode & " " & ysMyung & "," & "신생아집중치료실" & "," & chamgo
                        Case "JT005"
                            chamgo = yCode & " " & ysMyung & "," & "분만" & "," & chamgo
                        Case "JT010"
                            chamgo = yCode & " " & ysMyung & "," & "저함량의약품 배수 처방사유" & "," & chamgo
                        Case "JT020"
                            chamgo = yCode & " " & ysMyung & "," & "초음파검사시행일자" & "," & chamgo
                    End Select
                End If

                ' JT007 notes are normalised to the six-field score format. JX999 has no branch
                ' body and passes unchanged.
                Select Case UCase(spCode)
                    Case "JT007"
                        chamgo = JT007ChamgoCheck(chamgo)

                    Case "JX999"
                End Select

                ' Outpatient notes with EdiDir below "065" become type "1" with no key: JT010 as
                ' "Gyobu/yCode/note" under MT017, everything else under MX999. Other outpatient
                ' notes keep their code, jKey and Gyobu as type "3". Inpatient notes use type "2",
                ' the only route that passes chamgoDuplicate.
                If outTrue Then             ' 외래
                    ' This is a string comparison, so "064" passes while "65" or "100" do not;
                    ' EdiDir acts numerically here only when zero-padded to three digits.
                    If Trim(WSREC.EdiDir) < "065" Then
                        If UCase(spCode) = "JT010" Then
                            chamgo = Gyobu & "/" & yCode & "/" & chamgo
                            Call chamgoAdd(cgR, chamgo, jrR.Ymd, "1", "MT017", "", 0, "", False, 1, False)
                        Else
                            Call chamgoAdd(cgR, chamgo, jrR.Ymd, "1", "MX999", "", 0, "", False, 1, False)
                        End If

                    Else
                        Call chamgoAdd(cgR, chamgo, jrR.Ymd, "3", spCode, jKey, 0, Gyobu, False, 1, False)
                    End If
                Else                      ' 입원
                    Call chamgoAdd(cgR, chamgo, jrR.Ymd, "2", spCode, jKey, 0, "", chamgoDuplicate, 1, False)
                End If
            Next

        Catch e As Exception
            ' Failures are logged with the query and swallowed. Notes added to cgR before the
            ' failure stay there.
            Dim ex As New Exception("에러내용 : " & e.StackTrace & vbCrLf & "쿼리 : " & strQuery)
            Ref.CspLogs.LoggingErrorAsync(ex)

        End Try

    End Sub

    '데이터셋에서 진료참고 내역을 읽어 참고사항에 추가
    Private Sub jinryoChamgoReadDS(ByVal jinryoDS As DataSet, ByRef odeR As DBEntri, ByVal dbName As String, ByVal jcTbl As String, ByVal jrR As cspCalculateStructure.clsCalculateStructure.jrRecord,
                                      ByRef cgR() As cspCalculateStructure.clsCalculateStructure.chamgoRecord,
                                      ByVal ysCode As String,
                                      ByVal jyDup As Integer, ByVal jKey As String,
                                      ByVal yCode As String, ByVal ysMyung As String,
                                      Optional ByVal outTrue As Boolean = False, Optional ByVal Gyobu As String = "",
                                      Optional ByVal jySeq As Integer = 0, Optional ByVal chamgoDuplicate As Boolean = False)

        Dim dtbl As DataTable = Nothing

        dtbl = jinryoDS.Tables("jc")


        Try
            '---------- Select문 Query문 조립 ----------- Start

            Dim queString As String
            ' This is a DataTable filter expression, not SQL. Quotes in values are doubled so they
            ' stay inside the literals, and SUBSTRING stands in for LEFT, which the expression
            ' syntax does not offer.
            queString = "  jc_saup = '" & Replace(jrR.Saup, "'", "''") & "' "
            queString = queString & " AND jc_weibgu = '" & Replace(jrR.Weibgu, "'", "''") & "' "
            queString = queString & " AND jc_chart = '" & Replace(jrR.Chart, "'", "''") & "' "
            queString = queString & " AND jc_yuhyung = '" & Replace(jrR.Yuhyung, "'", "''") & "' "
            queString = queString & " AND jc_ymd = '" & Replace(jrR.Ymd, "'", "''") & "' "
            queString = queString & " AND jc_chgubun = '1' "
            queString = queString & " AND SUBSTRING(jc_spcode, 1, 1) = 'J' "
            queString = queString & " AND jc_yscode = '" & Replace(ysCode, "'", "''") & "' "

            If jySeq > 0 Then
                queString = queString & " AND ( jc_jydup = " & CStr(jyDup) & " OR jc_jydup = " & CStr(jySeq) & " ) "
            Else
                queString = queString & " AND jc_jydup = " & CStr(jyDup) & " "
            End If

            queString = queString & " AND jc_spcode <> 'JT019' "

            ' Select applies the same ordering as the SQL path, so notes are added in code order,
            ' then dup order.
            Dim dr() As DataRow = dtbl.Select(queString, " jc_spcode ASC, jc_dup ASC ")
            If dr.Count = 0 Then
                dtbl = Nothing
                Exit Sub
            End If

            '---------- Select문 Query문 조립 ----------- End

            Dim chamgo As String
            Dim spCode As String

            For Each x As DataRow In dr
                ' Appending an empty string turns DBNull into an empty string before trimming.
                spCode = Trim(x("jc_spcode") & "")

                chamgo = Replace(Trim(x("jc_chamgo") & ""), "_", "")
                If Trim(chamgo) = "" Then Continue For

                ' Prefixing and routing below mirror jinryoChamgoRead; a change to one has to be
                ' made in both.
                If UCase(odeR.dbSde) = "S" Then
                    Select Case UCase(Trim(spCode))
                        Case "JS010"
                            chamgo = yCode & " " & ysMyung & "," & "야간시간" & "," & chamgo
                        Case "JT002"
                            chamgo = yCode & " " & ysMyung & "," & "진찰료" & "," & chamgo
                        Case "JT004"
                            chamgo = yCode & " " & ysMyung & "," & "신생아집중치료실" & "," & chamgo
                        Case "JT005"
                            chamgo = yCode & " " & ysMyung & "," & "분만" & "," & chamgo
                        Case "JT010"
                            chamgo = yCode & " " & ysMyung & "," & "저함량의약품 배수 처방사유" & "," & chamgo
                        Case "JT020"
                            chamgo = yCode & " " & ysMyung & "," & "초음파검사시행일자" & "," & chamgo
                    End Select
                End If

                Select Case UCase(spCode)
                    Case "JT007"
                        chamgo = JT007ChamgoCheck(chamgo)

                    Case "JX999"
                End Select

                If outTrue Then             ' 외래
                    If Trim(WSREC.EdiDir) < "065" Then
                        If UCase(spCode) = "JT010" Then
                            chamgo = Gyobu & "/" & yCode & "/" & chamgo
                            Call chamgoAdd(cgR, chamgo, jrR.Ymd, "1", "MT017", "", 0, "", False, 1, False)
                        Else
                            Call chamgoAdd(cgR, chamgo, jrR.Ymd, "1", "MX999", "", 0, "", False, 1, False)
                        End If

                    Else
                        Call chamgoAdd(cgR, chamgo, jrR.Ymd, "3", spCode, jKey, 0, Gyobu, False, 1, False)
                    End If
                Else                      ' 입원
                    Call chamgoAdd(cgR, chamgo, jrR.Ymd, "2", spCode, jKey, 0, "", chamgoDuplicate, 1, False)
                End If
            Next

            dr = Nothing

            dtbl.Dispose()

            dtbl = Nothing


        Catch e As Exception

            ' Errors on this path go to ErrLog2 with the message only, unlike the query path.
            Call ErrLog2(e.Message, True)

        End Try

    End Sub


    '2018.05.04 JT007 항목 특정 문자열 제거
    Public Function JT007ChamgoCheck(ByVal Chamgo As String) As String
        Dim Out_Chamgo As String
        Dim Chamgos() As String
        Dim fieldIndex As Integer = 0
        Chamgos = Split(Chamgo, "/")

        ' Only strings with exactly six slash-separated fields are rewritten. Any other shape,
        ' such as a five-field note, is returned unchanged.
        Out_Chamgo = Chamgo

        If UBound(Chamgos) = 5 Then

            For fieldIndex = 0 To 5
                ' Non-numeric fields, including dates written with separators, become empty.
                ' Numeric fields other than 0 and 2 keep their text and are only trimmed at the
                ' end.
                If Not IsNumeric(Chamgos(fieldIndex)) Then

                    Chamgos(fieldIndex) = ""
                Else

                    Select Case fieldIndex
                        Case 0
                            ' The first score becomes two digits: "7" → "07".
                            Chamgos(0) = Format(Val(Chamgos(fieldIndex)), "00")
                        Case 2
                            ' A CDR written without a point gets one after its first digit: "05" →
                            ' "0.5", "10" → "1.0". Only the first two characters are kept, so
                            ' "105" → "1.0".
                            If InStr(Chamgos(2), ".") < 1 Then
                                Chamgos(2) = Left(Chamgos(2), 1) + "." + Mid(Chamgos(2), 2, 1)
                            End If
                    End Select

                End If

            Next

            Out_Chamgo = Trim(Chamgos(0)) + "/" + Trim(Chamgos(1)) + "/" + Trim(Chamgos(2)) + "/" + Trim(Chamgos(3)) + "/" + Trim(Chamgos(4)) + "/" + Trim(Chamgos(5))

        End If

        JT007ChamgoCheck = Out_Chamgo
    End Function


End Module
