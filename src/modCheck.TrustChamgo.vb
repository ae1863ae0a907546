' Reads and formats claim reference notes (chamgo) and related codes for the shared modCheck
' module. The query methods look up MySQL rows in trustlist joined to trustmemo, or in br, and
' fold the results into caller-owned arrays passed ByRef or into return values. Each query is
' built as text, with every interpolated value passed through sqlText first. The two trustmemo
' readers append the same tl_dpindex filter, chosen from itR, before a common ORDER BY. Query
' failures are caught and logged, and the method falls back to an empty or "0" result. The
' remaining helpers work in memory on 1-based record arrays, whose element 0 is skipped, or map
' short codes to labels and category strings.
Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports cspCalculateStructure
Imports cspModCommon.modCommon
Imports cspModels.Cs2002
Imports Newtonsoft.Json
Imports MySql.Data.MySqlClient

Partial Module modCheck

    '''<summary>
    ''' 입원명세 작성에 필요한 코드 설정
    ''' </summary>
    Private Sub trustMyungChamgoRead(ByRef odeR As DBEntri, jrR As jrRecord, ByRef cgR() As chamgoRecord, itR As ittRecord)

        ' sqlErr holds the query text outside the Try, so the Catch block can log exactly what was
        ' sent.
        Dim sqlErr As String = ""
        Try
            ' cs2002 전용 (청구작성) 테이블
            sqlErr = String.Format(" 
        SELECT tm_spcode, tm_chamgo FROM trustlist
        INNER JOIN trustmemo ON ( tm_tlauto = tl_auto )
        WHERE tl_saup = '{0}'
        AND tl_chart = '{1}'
        AND tl_yuhyung = '{2}'
        AND tl_jinchal = '{3}'
        AND tl_ymd = '{4}'
        AND tm_spgubun = '1' ", sqlText(jrR.Saup), sqlText(jrR.Chart), sqlText(jrR.yuhyung), sqlText(jrR.Jinchal), sqlText(jrR.Ymd))

            Dim chamgo As String
            Dim cs2002s As IEnumerable(Of TrustMemo)
            ' The dpindex filter depends on itR. When Jaboyn is "3", vCode picks the value (Z000
            ' gives '3', Z001 gives '4') and Kwamok decides otherwise. Any other Jaboyn keeps only
            ' rows whose tl_dpindex sorts below '1'. This block matches the one in
            ' trustMyungChamgoSeek, so both readers see the same rows.
            If Trim(itR.Jaboyn) = "3" Then
                Select Case UCase(itR.vCode)
                    Case "Z000"
                        sqlErr &= vbLf & " AND tl_dpindex = '3' "
                    Case "Z001"
                        sqlErr &= vbLf & " AND tl_dpindex = '4' "
                    Case Else
                        ' Kwamok is compared as trimmed text, so "55" falls in the range and
                        ' allows dpindex '1' or '2', while "62" allows only '1'.
                        If Trim(itR.Kwamok) >= "49" And Trim(itR.Kwamok) <= "61" Then
                            sqlErr &= vbLf & " AND tl_dpindex IN ( '1', '2' ) "
                        Else
                            sqlErr &= vbLf & " AND tl_dpindex = '1' "
                        End If
                End Select
            Else
                sqlErr &= vbLf & " AND tl_dpindex < '1' "
            End If
            ' Sorting by code and then tm_seq fixes the order in which notes reach chamgoAdd.
            sqlErr &= vbLf & " ORDER BY tm_spcode ASC, tm_seq ASC "

            cs2002s = DpQuery(Of TrustMemo)(myCon, sqlErr, , "cs2002")
            ' When no rows match, cgR is left untouched.
            If cs2002s.Count = 0 Then Exit Sub

            Dim sCode As String
            For Each cs2002 In cs2002s
                sCode = Trim(cs2002.Spcode)

                ' Underscores are stripped before the emptiness check, so a note made only of
                ' underscores and spaces is skipped.
                chamgo = Replace(Trim(cs2002.Chamgo), "_", "")

                If Trim(chamgo) <> "" Then
                    ' Only when dbSde is "S" do the five listed codes get a label and a comma
                    ' prefixed. For example, MS004 with note "3200" becomes "신생아체중,3200". Other
                    ' codes pass through as read.
                    If UCase(odeR.dbSde) = "S" Then
                        Select Case UCase(Trim(sCode))
                            Case "MS004" : chamgo = "신생아체중," & chamgo
                            Case "MT003" : chamgo = "개방병원진료시의뢰기관기호," & chamgo
                            Case "MT004" : chamgo = "소명자료구분," & chamgo
                            Case "MT005" : chamgo = "주민등록번호상이건," & chamgo
                            Case "MT006" : chamgo = "분만," & chamgo
                        End Select
                    End If
                    ' Each note is added with the record's Ymd and the flag "1" under its own
                    ' spcode.
                    chamgoAdd(cgR, chamgo, jrR.Ymd, "1", sCode)
                End If
            Next
        Catch ex As Exception
            ' The error is logged and swallowed, so notes added before the failure stay in cgR.
            Dim innerEx As New Exception(String.Concat("에러내용 : ", ex.StackTrace, vbCrLf, "쿼리 : ", sqlErr))
            Ref.cspLogs.LoggingErrorAsync(innerEx)
        End Try
    End Sub

    ''' <summary>
    ''' Converts any value to text with Convert.ToString and escapes it with
    ''' MySqlHelper.EscapeString before it goes inside the quoted SQL literals.
    ''' </summary>
    Private Function sqlText(value As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    ''' <summary>
    ''' Searches cgR case-insensitively from index 1 for an entry with the given spCode and stops at
    ''' the first hit. An array holding only element 0 yields False.
    ''' </summary>
    Private Function trustChamgoExist(cgR() As chamgoRecord, spCode As String) As Boolean

        trustChamgoExist = False
        For i = 1 To UBound(cgR)
            If UCase(cgR(i).spCode) = UCase(spCode) Then
                trustChamgoExist = True
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Works like trustMyungChamgoRead for a single code. It returns the first note for spCode with
    ''' underscores removed, or "" when there is no row or the query fails. Passing notJinchal =
    ''' True drops the tl_jinchal condition, so notes from any jinchal value with the same chart,
    ''' yuhyung and date qualify.
    ''' </summary>
    Private Function trustMyungChamgoSeek(jrR As jrRecord, spCode As String, Optional notJinchal As Boolean = False, Optional itR As ittRecord = Nothing) As String
        trustMyungChamgoSeek = ""

        Dim sqlErr As String = ""
        Try
            sqlErr = String.Format(" 
        SELECT tm_chamgo FROM trustlist
        INNER JOIN trustmemo ON ( tm_tlauto = tl_auto )
        WHERE tl_saup = '{0}'
        AND tl_chart = '{1}'
        AND tl_yuhyung = '{2}' ", sqlText(jrR.Saup), sqlText(jrR.Chart), sqlText(jrR.yuhyung))
            If notJinchal = False Then
                sqlErr &= vbLf & String.Format(" AND tl_jinchal = '{0}' ", sqlText(jrR.Jinchal))
            End If
            sqlErr &= vbLf & String.Format(" AND tl_ymd = '{0}'
        AND tm_spgubun = '1'
        AND tm_spcode = '{1}' ", sqlText(jrR.Ymd), sqlText(spCode))

            ' cs2002 전용 (청구작성) 테이블
            Dim cs2002 As TrustMemo

            ' This is the same dpindex selection as in trustMyungChamgoRead, and the two should be
            ' changed together.
            If Trim(itR.Jaboyn) = "3" Then
                Select Case UCase(itR.vCode)
                    Case "Z000"
                        sqlErr &= vbLf & " AND tl_dpindex = '3' "
                    Case "Z001"
                        sqlErr &= vbLf & " AND tl_dpindex = '4' "
                    Case Else
                        If Trim(itR.Kwamok) >= "49" And Trim(itR.Kwamok) <= "61" Then
                            sqlErr &= vbLf & " AND tl_dpindex IN ( '1', '2' ) "
                        Else
                            sqlErr &= vbLf & " AND tl_dpindex = '1' "
                        End If
                End Select
            Else
                sqlErr &= vbLf & " AND tl_dpindex < '1' "
            End If
            sqlErr &= vbLf & " ORDER BY tm_spcode ASC, tm_seq ASC "

            ' Because of the ORDER BY above, the first row is the one with the lowest tm_seq for
            ' this code.
            cs2002 = DpQueryFirst(Of TrustMemo)(myCon, sqlErr, , "cs2002")
            If cs2002 Is Nothing Then
                trustMyungChamgoSeek = ""
                Exit Function
            End If
            trustMyungChamgoSeek = Replace(Trim(cs2002.Chamgo), "_", "")
        Catch ex As Exception
            Dim innerEx As Exception = New Exception(String.Concat("에러내용 : ", ex.StackTrace, vbCrLf, "쿼리 : ", sqlErr))
            Ref.cspLogs.LoggingErrorAsync(innerEx)
            trustMyungChamgoSeek = ""
        End Try

    End Function

    ''' <summary>
    ''' Looks up br_mcode for "08" followed by admSpecialcode, so "AB" is searched as "08AB".
    ''' Returns the trimmed value, or "0" when no row exists or the query fails.
    ''' </summary>
    Private Function bonGubunCheck(admSpecialcode As String) As String
        bonGubunCheck = "0"

        Dim sqlErr As String = ""
        Dim bonCode = "08" & admSpecialcode
        Try
            sqlErr = String.Format(" 
        SELECT br_mcode FROM br
        WHERE br_code = '{0}' ", sqlText(bonCode))

            Dim brRow As Br = DpQueryFirst(Of Br)(myCon, sqlErr, , "cs2002")
            If brRow Is Nothing Then
                bonGubunCheck = "0"
            Else
                bonGubunCheck = Trim(brRow.Mcode)
            End If
        Catch ex As Exception
            Dim innerEx As Exception = New Exception(String.Concat("에러내용 : ", ex.StackTrace, vbCrLf, "쿼리 : ", sqlErr))
            Ref.cspLogs.LoggingErrorAsync(innerEx)
            bonGubunCheck = "0"
        End Try

    End Function

    '''<summary>
    ''' 항목내에 특정 참고사항 문자열 있는지 확인
    '''</summary>
    Public Function chamgoFinding(Chamgo As String, sStr As String) As Boolean

        ' A blank list never matches.
        If Trim(sStr) = "" Then
            chamgoFinding = False : Exit Function
        End If

        ' sStr is a comma-separated list. Entries are compared case-insensitively exactly as
        ' split, without trimming, so in "A, B" the second entry is " B" and does not match "B".
        Dim chamgoes() As String = Split(sStr, ",")
        Dim sBools As Boolean = False
        For i = 0 To UBound(chamgoes)
            If UCase(Chamgo) = UCase(chamgoes(i)) Then sBools = True : Exit For
        Next

        chamgoFinding = sBools

    End Function

    Public Function ldrgGubunNameSeek(ldrgGubun As String) As String

        ' Maps ldrgGubun codes 1 to 3 to labels; anything else gives "".
        Select Case Trim(ldrgGubun)
            Case "1" : ldrgGubunNameSeek = "정액"
            Case "2" : ldrgGubunNameSeek = "욕창군"
            Case "3" : ldrgGubunNameSeek = "특정"
            Case Else : ldrgGubunNameSeek = ""
        End Select

    End Function

    Public Function ldrgIndexNameSeek(ldrgGubun As String) As String

        ' Maps index codes 1 to 6 to labels; anything else gives "".
        Select Case Trim(ldrgGubun)
            Case "1" : ldrgIndexNameSeek = "폐렴"
            Case "2" : ldrgIndexNameSeek = "패혈증"
            Case "3" : ldrgIndexNameSeek = "ICU"
            Case "4" : ldrgIndexNameSeek = "격리실"
            Case "5" : ldrgIndexNameSeek = "외과적수술"
            Case "6" : ldrgIndexNameSeek = "체내출혈"
            Case Else : ldrgIndexNameSeek = ""
        End Select

    End Function

    ''' <summary>
    ''' Builds one slash-separated MT031 note: Fymd, Yakgu, HLeft(yCode, 9), unit price, daily
    ''' amount, total count and total amount. The total amount is Danga × Ilto × Chongto. For
    ''' example, 1500, 2 and 3 give "0000001500", "00002.00", "003" and "0000009000". The note is
    ''' stored under Fymd with the flag "1".
    ''' </summary>
    Private Sub MT031Add(ByRef cgR() As chamgoRecord, yCode As String, Danga As Double, Ilto As Double, Chongto As Integer, Fymd As String, Yakgu As String)

        Dim cDanga As String = Format(Danga, "0000000000")
        Dim cChongAmt As String = Format(Danga * (Ilto * Chongto), "0000000000")
        Dim cNaeso As String = Format(Ilto, "00000.00")
        Dim Chamgo As String = Fymd & "/" & Yakgu & "/" & HLeft(yCode, 9) & "/" & cDanga & "/" & cNaeso & "/" & Format(Chongto, "000") & "/" & cChongAmt

        Call chamgoAdd(cgR, Chamgo, Fymd, "1", "MT031")

    End Sub

    ''' <summary>
    ''' Feeds each entry of nbgR, from index 1, into bgR through bedRecordSetting, so the merging
    ''' rules are those of that method.
    ''' </summary>
    Public Sub bedRecordJoin(ByRef bgR() As bedGubunRecord, nbgR() As bedGubunRecord)

        For i = 1 To UBound(nbgR)
            With nbgR(i)
                Call bedRecordSetting(bgR, .spCode, .bedGubun, .Symd, .Eymd)
            End With
        Next

    End Sub

    Public Sub bedRecordSetting(ByRef bgR() As bedGubunRecord, spCode As String, bedGubun As String, Symd As String, Eymd As String)

        ' An entry is identified by spCode plus bedGubun, compared case-insensitively.
        Dim sCodeNum As String = spCode & bedGubun
        Dim iCntz As Integer = UBound(bgR)
        Dim sCode As String
        Dim inCodes As Boolean = False
        For i = 1 To iCntz
            With bgR(i)
                sCode = .spCode & .bedGubun
                If UCase(sCodeNum) = UCase(sCode) Then
                    sCode = sCodeNum
                    ' A new range merges into an existing entry only when it starts the day after
                    ' that entry's Eymd. Eymd is read as yyyyMMdd digits, shaped as 0000-00-00,
                    ' moved forward one day and compared with Symd. On a merge, Symd and Eymd can
                    ' only widen the stored range, compared as text.
                    If Trim(Format(DateAdd("d", 1, Format(Val(.Eymd), "0000-00-00")), "yyyyMMdd")) = Trim(Symd) Then
                        If Trim(Symd) < Trim(.Symd) Then .Symd = Symd
                        If Trim(Eymd) > Trim(.Eymd) Then .Eymd = Eymd
                        inCodes = True
                    End If
                End If
            End With
        Next

        ' If no adjacent matching entry was found, the range is appended at a new last index, so
        ' one code can hold several separate ranges.
        If inCodes = False Then
            iCntz += 1
            ReDim Preserve bgR(iCntz)
            With bgR(iCntz)
                .spCode = spCode
                .bedGubun = bedGubun
                .Symd = Symd
                .Eymd = Eymd
            End With
        End If

    End Sub

    ''' <summary>
    ''' Returns Weibgu followed by a five-digit code, starting from "00000". The function has no
    ''' declared return type, so under Option Strict Off it returns an Object holding that string.
    ''' </summary>
    Private Function categorySeek(giR As giRecord, ayR As ayRecord, odeR As DBEntri)

        '----------------------------------------
        '   0 : 급여
        '   1 : 비급여
        '   2 : 선택진료
        '   3 : 선택진료 장비
        '----------------------------------------
        giR.Category = giR.Weibgu & "00000"

        ' When Weibgu is "1", vCode chooses first. Z002 and Z009 map spyGubun A to D onto 10001 to
        ' 10004, and Z005 and Z007 have fixed codes. Anything else is decided by dbGubun together
        ' with Sw5 and Sw18. For example, Weibgu "1", dbGubun "L" and Sw5 "N" give "103002".
        If Trim(giR.Weibgu) = "1" Then

            Select Case UCase(ayR.itVCode)
                Case "Z002", "Z009"

                    Select Case UCase(ayR.spyGubun)
                        Case "A" : giR.Category = giR.Weibgu & "10001"
                        Case "B" : giR.Category = giR.Weibgu & "10002"
                        Case "C" : giR.Category = giR.Weibgu & "10003"
                        Case "D" : giR.Category = giR.Weibgu & "10004"
                        Case Else : giR.Category = giR.Weibgu & "10000"
                    End Select

                Case "Z005" : giR.Category = giR.Weibgu & "10010" '건강검진 경우
                Case "Z007" : giR.Category = giR.Weibgu & "10020" '금연클리닉 경우

                Case Else
                    Select Case UCase(odeR.dbGubun)
                        Case "L"
                            '입원의 경우
                            If UCase(ayR.Sw5) = "Y" Then
                                giR.Category = giR.Weibgu & "03001"
                            Else
                                giR.Category = giR.Weibgu & "03002"
                            End If

                        Case "W" : giR.Category = giR.Weibgu & "04001"

                        ' For "S" and "F", when both Sw5 and Sw18 are not "Y", the default "00000"
                        ' suffix stays, as it does for any unlisted dbGubun.
                        Case "S", "F"
                            If UCase(ayR.Sw5) = "Y" Then
                                giR.Category = giR.Weibgu & "03001"
                            Else
                                If UCase(ayR.Sw18) = "Y" Then
                                    giR.Category = giR.Weibgu & "04001"
                                End If
                            End If
                        Case "K"
                            If UCase(ayR.Sw5) = "Y" Then
                                giR.Category = giR.Weibgu & "03001"
                            Else
                                giR.Category = giR.Weibgu & "03002"
                            End If
                    End Select

            End Select

        Else
            ' 코로나 구분
            If Trim(ayR.jrGubun) = "1" Then
                ' 양성
                giR.Category = giR.Weibgu & "10001"

            ElseIf Trim(ayR.jrGubun) = "2" Then
                ' 의뢰 및 권고PCR검사
                giR.Category = giR.Weibgu & "10011"

            ElseIf Trim(ayR.jrGubun) = "3" Then
                ' N - 추가 PCR검사
                giR.Category = giR.Weibgu & "10012"


            ElseIf ayR.isInspect And UCase(ayR.testWorkStatus) = "Y" Then
                ' 자가진단키트
                giR.Category = giR.Weibgu & "10002"

            ElseIf UCase(ayR.coronaTherapyCenter) = "Y" And UCase(ayR.testWorkStatus) = "Y" Then
                ' 재택치료중 - 전담
                giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10021", "10029")

            ElseIf UCase(ayR.coronaHomeTherapy) = "Y" And UCase(ayR.testWorkStatus) = "Y" Then
                ' jrGubun picks the variant here. Values other than 5, 7, 8 and 9 keep the
                ' starting "00000" suffix even though this branch was entered.
                Select Case Trim(ayR.jrGubun)
                    Case "5" : giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10031", "10039") 'AZ
                    Case "7" : giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10032", "10039") 'PF
                    Case "8" : giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10033", "10039") 'MD
                    Case "9" : giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10034", "10039") 'JN
                End Select

            ElseIf UCase(ayR.fastAntigenTest) = "Y" And UCase(ayR.testWorkStatus) = "R" Then
                giR.Category = giR.Weibgu & "10041"

            ElseIf UCase(ayR.coronaConfrontationTherapy) = "Y" And UCase(ayR.testWorkStatus) = "Y" Then
                giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10051", "10059")

            ElseIf UCase(ayR.coronaSisulVisit) = "Y" And UCase(ayR.testWorkStatus) = "Y" Then
                ' 코로나 전담 시설 방문진료
                giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10061", "10069")

            ElseIf UCase(ayR.coronaSisulTherapy) = "Y" And UCase(ayR.testWorkStatus) = "Y" Then
                ' 코로나 전담 시설 진료
                giR.Category = giR.Weibgu & "10071"

            ElseIf UCase(ayR.coronaPsySisulVisit) = "Y" And UCase(ayR.testWorkStatus) = "Y" Then
                ' 코로나 전담 정신병원 시설 방문진료
                giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10081", "10089")

            ElseIf UCase(ayR.coronaJangSisulVisit) = "Y" And UCase(ayR.testWorkStatus) = "Y" Then
                ' 코로나 전담 중소병원 시설 방문진료
                giR.Category = giR.Weibgu & If(UCase(ayR.coronaTherapy) = "Y", "10091", "10099")

            ElseIf UCase(ayR.choronaSupport) = "Y" And UCase(ayR.testWorkStatus) = "R" Then

                ' B Y2602-의뢰에 의한 PCR검사
                If Trim(ayR.jrGubun) = "B" Then
                    ' In this case only jrGubun "B" gets 10042. Any other value gets 10000 rather
                    ' than the starting 00000.
                    giR.Category = giR.Weibgu & "10042"
                Else
                    ' E Z5127-코로나19 선별진료소 행정실비 전산료
                    giR.Category = giR.Weibgu & "10000"
                End If

            End If
        End If

        ' In the branch where Weibgu is not "1", the ElseIf chain is tested top down, so jrGubun 1
        ' to 3 take precedence over every flag test. A record that matches no test keeps Weibgu &
        ' "00000".
        categorySeek = giR.Category

    End Function

    ''' <summary>
    ''' Needs at least one entry from index 1, and the first code must start with "J". The result is
    ''' True when the first three characters of the first or second code lie between "J12" and "J18"
    ''' as text. For example, a first code "J189" gives True, a first "J00" with a second "J150"
    ''' gives True, and a first "A09" gives False whatever follows.
    ''' </summary>
    Private Function isPneumoniaCheck(jsR() As jsRecord) As Boolean

        Dim sCode As String = ""
        Dim sCode2 As String = ""
        If UBound(jsR) < 1 Then
            isPneumoniaCheck = False : Exit Function
        End If
        sCode = jsR(1).skCode

        If UCase(Left(sCode, 1)) <> "J" Then isPneumoniaCheck = False : Exit Function
        ' A missing second entry leaves sCode2 empty, which never falls in the range.
        If UBound(jsR) > 1 Then sCode2 = jsR(2).skCode

        If (UCase(Left(sCode, 3)) >= "J12" And UCase(Left(sCode, 3)) <= "J18") = False AndAlso
           (UCase(Left(sCode2, 3)) >= "J12" And UCase(Left(sCode2, 3)) <= "J18") = False Then
            isPneumoniaCheck = False : Exit Function
        Else
            isPneumoniaCheck = True
        End If

    End Function

End Module
