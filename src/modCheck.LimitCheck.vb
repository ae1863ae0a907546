' Checks an amount accumulated over earlier ich rows against a ceiling that depends on date and
' settings. When the ceiling is exceeded, the excess is moved into the giRecord, and the row is
' written back to ich and ichlog. LimitCheck first walks the span from Ibymd to Teymd in fixed
' windows. That either rejects the record with error code 57 or fixes a reference date, stdDate.
' It then sums the earlier rows, asks LimitKumakSeek for the ceiling on stdDate, and finally calls
' ichKumakUpdate, which in turn calls ichLogTableInsert. All SQL is built as text on the shared
' myCon connection, with text values passed through EscapeSqlValue.
Imports cspModCommon.modCommon
Imports cspCalculateStructure

Partial Module modCheck
    ''' <summary>
    ''' Chooses one of nine jk codes from the date, sangGubun, WKSREC(Saup).kSetup10 and
    ''' WSREC.CityYn. It returns jk_bodanga from the latest jk row dated on or before Ymd. Only
    ''' sangGubun 1 or 2 with Ymd from 20100101 up to 20131231 selects the 252 or 253 codes; every
    ''' other case uses the 193 codes. Example: Ymd 20120505, sangGubun "2", kSetup10 "m" and CityYn
    ''' False give ZZZ93253.
    ''' </summary>
    Private Function LimitKumakSeek(Ymd As String, Saup As String, Optional sangGubun As String = "0") As Double
        Dim sQuery As String
        Dim sjkCode As String = ""
        Dim sDate As DataTable
        ' Dates are compared as text, which orders correctly only for eight-digit yyyyMMdd
        ' strings; UCase makes the kSetup10 test case-insensitive.
        If Trim(Ymd) >= "20140101" Then
            If UCase(WKSREC(Saup).kSetup10) = "M" Then
                If WSREC.CityYn Then
                    sjkCode = "ZZZ92193"
                Else
                    sjkCode = "ZZZ93193"
                End If
            Else
                sjkCode = "ZZZ91193"
            End If
        ElseIf Trim(Ymd) < "20100101" Or Val(sangGubun) = 0 Then
            If UCase(WKSREC(Saup).kSetup10) = "M" Then
                If WSREC.CityYn Then
                    sjkCode = "ZZZ92193"
                Else
                    sjkCode = "ZZZ93193"
                End If
            Else
                sjkCode = "ZZZ91193"
            End If
        Else
            If Val(sangGubun) = 1 Then
                If UCase(WKSREC(Saup).kSetup10) = "M" Then
                    If WSREC.CityYn Then
                        sjkCode = "ZZZ92252"
                    Else
                        sjkCode = "ZZZ93252"
                    End If
                Else
                    sjkCode = "ZZZ91252"
                End If
            ElseIf Val(sangGubun) = 2 Then
                If UCase(WKSREC(Saup).kSetup10) = "M" Then
                    If WSREC.CityYn Then
                        sjkCode = "ZZZ92253"
                    Else
                        sjkCode = "ZZZ93253"
                    End If
                Else
                    sjkCode = "ZZZ91253"
                End If
            Else
                ' A sangGubun other than 1 or 2 in the 2010 to 2013 range falls back to the same
                ' codes as the other branches.
                If UCase(WKSREC(Saup).kSetup10) = "M" Then
                    If WSREC.CityYn Then
                        sjkCode = "ZZZ92193"
                    Else
                        sjkCode = "ZZZ93193"
                    End If
                Else
                    sjkCode = "ZZZ91193"
                End If
            End If
        End If

        ' sjkCode is always one of the literals above, so only Ymd is escaped; sorting jk_ymd
        ' descending makes row 0 the most recent rate on or before Ymd.
        sQuery = " SELECT jk_bodanga FROM jk "
        sQuery = sQuery & " WHERE jk_code = '" & sjkCode & "' "
        sQuery = sQuery & " AND jk_ymd <= '" & EscapeSqlValue(Ymd) & "' "
        sQuery = sQuery & " ORDER BY jk_ymd DESC "

        sDate = My_SELECT(myCon, sQuery, WSREC.DBDir)

        ' No matching row, or a non-numeric jk_bodanga, yields a ceiling of 0, so any positive sum
        ' in LimitCheck exceeds it.
        If sDate.Rows.Count = 0 Then
            LimitKumakSeek = 0
        Else
            If IsNumeric(Trim(CStr(sDate.Rows(0)("jk_bodanga" & "") & ""))) = True Then
                LimitKumakSeek = CDec(Trim(CStr(sDate.Rows(0)("jk_bodanga" & "") & "")))
            Else
                LimitKumakSeek = 0
            End If
        End If

        sDate = Nothing
    End Function

    ''' <summary>
    ''' Returns True when the check passes or the adjustment was applied. The early Exit Function
    ''' paths leave the Boolean default False, with errorCode set. giR is changed in place:
    ''' Daebulkum takes the part above the ceiling. prevKumak is added only when stdDate equals
    ''' Ibymd, and chAuto picks the ich row rewritten at the end.
    ''' </summary>
    Private Function LimitCheck(ByRef odeR As DBEntri, ByRef giR As clsCalculateStructure.giRecord, kbysR As clsCalculateStructure.kibonRecord, Sangchk As String,
                                    ByRef errorCode As String, sangGubun As String, prevKumak As Double, Optional chAuto As Double = 0) As Boolean
        Dim sQuery As String, sW01 As String, sW02 As String

        Dim sW06 As String

        Dim sSum As Double, sSum1 As Double, kumak As Double, sdrCode As String
        Dim ichTable As DataTable, ichRec As DataRow
        Dim iljeAmt As Double
        Dim i As Integer, sYe1 As Double

        Dim tmpDate As String, tmpDate1 As String, tmpYmd As String, tmpYmd1 As String, tempYmd As String
        Dim limitKumak As Double, ioReturn As Boolean

        Dim stdDate As String = "", fromYmd As String, i171Check As Boolean

        '20040701부터 변경되는 내용을 반영한것임
        fromYmd = giR.Ibymd

        ' Windows are never counted from before 20040701; an earlier Ibymd is clamped to that
        ' date.
        If Trim(fromYmd) < "20040701" Then
            fromYmd = "20040701"
        End If

        ' From 2009, a record whose Chymd and Teymd fall in different years is rejected with 57
        ' unless dbGubun is D or O. With dbNotLimit set it returns True at once, computing nothing
        ' and updating no ich row.
        If Trim(giR.Chymd) >= "20090101" And Left(giR.Chymd, 4) <> Left(giR.Teymd, 4) And
           UCase(odeR.dbGubun) <> "D" And UCase(odeR.dbGubun) <> "O" Then
            If odeR.dbNotLimit Then
                ioReturn = True
            Else
                i171Check = True
                errorCode = "57"
                ioReturn = False
                Exit Function
            End If
        Else
            i171Check = False
            ' The loop walks consecutive windows. Before 2009, each window ends i*6 months after
            ' the first start, less one day when the day of month is unchanged; from 2009, each
            ' ends on 31 December of its start year. tmpYmd keeps the last window end and tmpDate
            ' the next window start.
            i = 0
            tmpYmd = fromYmd
            tmpYmd1 = tmpYmd
            tmpDate = fromYmd
            tmpDate1 = Mid(tmpYmd1, 7, 2)

            Do While fromYmd <= giR.Teymd
                i = i + 1
                If Trim(tmpDate) >= "20090101" Then
                    ' Example: tmpDate 20090601 gives 20091231, and the next start becomes
                    ' 20100101.
                    fromYmd = Left(tmpDate, 4) & "1231"
                Else
                    ' With tmpYmd1 20050315, i = 1 gives 20050915, then 20050914 because the day
                    ' matches; i = 2 gives 20060314. Offsets always count from the first start, so
                    ' month-end clipping does not carry over.
                    fromYmd = Format(DateAdd("m", i * 6, Format(myVal(tmpYmd1), "0000-00-00")), "yyyyMMdd")

                    tempYmd = Mid(fromYmd, 7, 2)

                    If Trim(tmpDate1) = Trim(tempYmd) Then
                        fromYmd = Format(DateAdd("d", -1, Format(myVal(fromYmd), "0000-00-00")), "yyyyMMdd")
                    End If
                End If

                ' A window end past Teymd means Teymd falls inside that window. stdDate is then
                ' the window start from 2009 on, and otherwise tmpYmd, which is the previous
                ' window end or the clamped start on the first pass.
                If Trim(fromYmd) > Trim(giR.Teymd) Then
                    stdDate = tmpYmd
                    If Trim(tmpDate) >= "20090101" Then
                        stdDate = tmpDate
                    End If

                    Exit Do
                ElseIf Trim(fromYmd) >= Trim(giR.Chymd) And Trim(fromYmd) <= Trim(giR.Teymd) Then
                    stdDate = tmpYmd

                    If Trim(tmpDate) >= "20090101" Then
                        stdDate = tmpDate
                    End If

                    If Trim(fromYmd) = Trim(giR.Teymd) Or UCase(odeR.dbGubun) = "D" Or UCase(odeR.dbGubun) = "O" Then
                        Exit Do
                    Else
                        i171Check = True
                        errorCode = "57"
                        ioReturn = False
                        Exit Function
                    End If
                End If

                tmpYmd = fromYmd
                ' The next window starts the day after this one ends; tmpYmd1 stays fixed so
                ' pre-2009 offsets keep counting from the first start.
                tmpDate = Format(DateAdd("d", 1, Format(myVal(fromYmd), "0000-00-00")), "yyyyMMdd")
            Loop

            sSum = 0
            sSum1 = 0

            ' Reads only ended rows of the same chart, Ibymd and Yuhyung, newest start first, so
            ' each Exit For below ends the sum at the first row that breaks the run.
            sQuery = " SELECT ch_saup, ch_startymd, ch_endymd, ch_etc1, ch_bonkumak, ch_sang, ch_etc1 FROM ich "
            sQuery = sQuery & " WHERE ch_chart = '" & EscapeSqlValue(giR.Chart) & "' "
            sQuery = sQuery & " AND ch_ibymd = '" & EscapeSqlValue(giR.Ibymd) & "' "
            sQuery = sQuery & " AND ch_yuhyung = '" & EscapeSqlValue(giR.Yuhyung) & "' "
            sQuery = sQuery & " AND ( ch_endymd <> '' AND ch_endymd <= '" & EscapeSqlValue(giR.Teymd) & "' ) "
            sQuery = sQuery & " ORDER BY ch_startymd DESC "

            ichTable = My_SELECT(myCon, sQuery, WSREC.DBDir)

            If ichTable.Rows.Count > 0 Then

                For Each ichRec In ichTable.Rows
                    sW01 = Trim(CStr(ichRec("ch_saup") & ""))
                    sW02 = Trim(CStr(ichRec("ch_startymd") & ""))
                    sW06 = Trim(CStr(ichRec("ch_endymd") & ""))
                    ' The row with this record's own Saup and start date is skipped; its amount
                    ' enters separately as giR.Bon.
                    If Trim(sW01) = Trim(giR.Saup) And Trim(sW02) = Trim(giR.Chymd) Then

                    Else
                        ' Rows starting on or after Setup162 are left out when Setup242 is Y, or
                        ' when it is P and sangGubun is 9.
                        If (UCase(WSREC.Setup242) = "Y" And Trim(sW02) >= Trim(WSREC.Setup162)) Or (UCase(WSREC.Setup242) = "P" And Trim(sW02) >= Trim(WSREC.Setup162) And Trim(sangGubun) = "9") Then
                        Else
                            iljeAmt = 0

                            If Not IsDBNull(ichRec("ch_bonkumak")) Then iljeAmt = CDbl(ichRec("ch_bonkumak"))

                            sdrCode = Trim(CStr(ichRec("ch_sang") & ""))

                            ' From 2009 the stored ch_sang is replaced: a row ending on 31
                            ' December of a year before Teymd's counts as 1, and for the same Saup
                            ' that ends the sum.
                            If Trim(sW02) >= "20090101" Then
                                If Mid(sW06, 5, 4) = "1231" And Left(sW06, 4) < Left(giR.Teymd, 4) Then
                                    sdrCode = "1"
                                Else
                                    sdrCode = "0"
                                End If
                            End If

                            sYe1 = 0
                            If IsNumeric(Trim(CStr(ichRec!ch_etc1 & ""))) = True Then
                                sYe1 = CDec(Trim(CStr(ichRec!ch_etc1 & "")))
                            End If

                            ' ch_etc1 counts toward sSum1 only for another Saup's row with the
                            ' same start and end months as this record.
                            If sYe1 > 0 And Trim(sW01) <> Trim(giR.Saup) And Left(sW02, 6) = Left(giR.Chymd, 6) And Left(sW06, 6) = Left(giR.Teymd, 6) Then
                            Else
                                sYe1 = 0
                            End If

                            ' The sum stops at the first row that starts before 20040701, or
                            ' before 20070701 when Teymd is later, or is a same-Saup row marked 1.
                            ' It also stops at a row ending by stdDate, unless that end equals
                            ' Ibymd or the row starts and ends on the same day.
                            If Trim(sW02) >= "20040701" Then
                                If Trim(sW02) < "20070701" And Trim(giR.Teymd) >= "20070701" Then
                                    Exit For
                                Else
                                    If Trim(sdrCode) = "1" And Trim(sW01) = Trim(giR.Saup) Then
                                        Exit For
                                    Else
                                        If Trim(sW06) <= Trim(stdDate) And
                                               Trim(sW06) <> Trim(giR.Ibymd) And
                                               Trim(sW02) <> Trim(sW06) Then
                                            Exit For
                                        Else
                                            sSum = sSum + iljeAmt
                                            sSum1 = sSum1 + sYe1
                                        End If
                                    End If
                                End If
                            Else
                                Exit For
                            End If
                        End If
                    End If

                Next
            End If

            ichTable = Nothing
            ' The ceiling is looked up at stdDate, the window date found by the loop, not at
            ' Chymd.
            limitKumak = LimitKumakSeek(stdDate, giR.Saup, sangGubun)

            If Trim(giR.Ibymd) = Trim(stdDate) Then
                sSum = sSum + prevKumak
            End If

            ' Example with ceiling 1000, sSum1 100 and Bon 300. sSum 1200 gives an excess of 200,
            ' at least 100, so all of Bon becomes Daebulkum. sSum 1050 gives kumak 50 and
            ' Daebulkum 250. With sSum 800, the next branch gives kumak 100, which is not above
            ' sSum1, so Daebulkum is unchanged.
            If sSum > limitKumak Then
                If i171Check = True Then
                    errorCode = "51"
                    ioReturn = False
                    Exit Function
                Else
                    kumak = sSum - limitKumak

                    If kumak >= sSum1 Then
                        giR.Daebulkum = giR.Bon
                    ElseIf kumak + giR.Bon > sSum1 Then
                        giR.Daebulkum = kumak + giR.Bon - sSum1
                    End If
                    If Trim(Sangchk) = "1" And Trim(giR.Chymd) = "20040701" Then
                        giR.Chunggu = "7"
                        giR.beforeIlyun = "99999"
                        giR.Jupsuno = "9999999"
                    End If
                End If
            ElseIf sSum + giR.Bon > limitKumak Then
                If i171Check = True Then
                    errorCode = "51"
                    ioReturn = False
                    Exit Function
                Else
                    kumak = sSum + giR.Bon - limitKumak
                    If kumak > sSum1 Then
                        giR.Daebulkum = kumak - sSum1
                    End If
                    If Trim(Sangchk) = "1" And Trim(giR.Chymd) = "20040701" Then
                        giR.Chunggu = "7"
                        giR.beforeIlyun = "99999"
                        giR.Jupsuno = "9999999"
                    End If
                End If

            End If

            ' Runs whenever the loop path completes, even without an excess, storing Bon and the
            ' current Daebulkum on row chAuto.
            ichKumakUpdate(chAuto, giR.Bon, giR.Daebulkum)
            ioReturn = True
        End If
        Return ioReturn
    End Function

    ''' <summary>
    ''' Stores sangKumak in ch_etc1 and bonKumak in ch_bonkumak of the row whose ch_auto equals
    ''' chAuto, then logs the new values to ichlog.
    ''' </summary>
    Private Sub ichKumakUpdate(chAuto As Double, bonKumak As Double, sangKumak As Double)
        Dim sQuery As String

        sQuery = " UPDATE ich SET "
        sQuery = sQuery & " ch_etc1 = " & sangKumak & ", "
        sQuery = sQuery & " ch_bonkumak = " & bonKumak & " "
        sQuery = sQuery & " WHERE ch_auto = " & chAuto & " "
        My_EXECUTE(myCon, sQuery, WSREC.DBDir)
        ichLogTableInsert(chAuto, bonKumak, sangKumak)
    End Sub
    Private Sub ichLogTableInsert(chAuto As Double, bonKumak As Double, sangKumak As Double)
        Dim sQuery As String
        Dim ichR As New clsCalculateStructure.ichRecord
        ' Reads the whole row back by chAuto through cspCalculate.dll; if that read fails, no log
        ' row is written even though the update has already run.
        If DllReflection("cspCalculate.dll", "clsCalculate").ichReadFromAuto(chAuto, ichR) = False Then Exit Sub

        ichR.Etc1 = sangKumak
        ichR.bonKumak = bonKumak
        ichR.Etc10 = "청구검색"

        ' A NULL ch_logauto leaves key assignment to the database. ch_date and ch_indate take
        ' now() as yyyyMMddHHmmss text, ch_dc is '0', ch_inuser is the current user ID and
        ' ch_etc15 is COMNAME.
        sQuery = " REPLACE INTO ichlog "
        sQuery = sQuery & " ( ch_logauto, ch_date, ch_auto, ch_itauto, ch_chart, ch_ibymd, ch_saup, ch_yuhyung, ch_startymd, ch_endymd, ch_jabo, ch_kwamok, ch_gubun, "
        sQuery = sQuery & " ch_toyakilsu, ch_tetime, ch_simchk, ch_etc1, ch_etc2, ch_sang, ch_bonkumak, ch_etc3, ch_etc4, ch_etc5, ch_etc6, ch_etc7, ch_etc8, ch_etc9, ch_etc10, "
        sQuery = sQuery & " ch_dc, ch_indate, ch_update, ch_dcdate, ch_inuser, ch_upuser, ch_dcuser, ch_insign, ch_upsign, ch_dcsign, ch_incert, ch_upcert, ch_dccert, ch_etc11, "
        sQuery = sQuery & " ch_etc12, ch_etc13, ch_etc14, ch_etc15 ) "
        sQuery = sQuery & " VALUES ( "
        sQuery = sQuery & " NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " & ichR.Auto & ", " & ichR.itAuto & ", '" & EscapeSqlValue(ichR.Chart) & "', '" & EscapeSqlValue(ichR.Ibymd) & "', '" & EscapeSqlValue(ichR.Saup) & "', '" & EscapeSqlValue(ichR.Yuhyung) & "', "
        sQuery = sQuery & " '" & EscapeSqlValue(ichR.Startymd) & "', '" & EscapeSqlValue(ichR.Endymd) & "', '" & EscapeSqlValue(ichR.Jabo) & "', '" & EscapeSqlValue(ichR.Kwamok) & "', '" & EscapeSqlValue(ichR.Gubun) & "', " & ichR.ToyakIlsu & ", '" & EscapeSqlValue(ichR.TeTime) & "', '" & EscapeSqlValue(ichR.simChk) & "', "
        sQuery = sQuery & " '" & EscapeSqlValue(ichR.Etc1) & "', '" & EscapeSqlValue(ichR.Etc2) & "', '" & EscapeSqlValue(ichR.Sang) & "', " & ichR.bonKumak & ", '" & EscapeSqlValue(ichR.Etc3) & "', '" & EscapeSqlValue(ichR.Etc4) & "', '" & EscapeSqlValue(ichR.Etc5) & "', '" & EscapeSqlValue(ichR.Etc6) & "', "
        sQuery = sQuery & " '" & EscapeSqlValue(ichR.Etc7) & "', '" & EscapeSqlValue(ichR.Etc8) & "', '" & EscapeSqlValue(ichR.Etc9) & "', '" & EscapeSqlValue(ichR.Etc10) & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', '" & EscapeSqlValue(cUsrR.ID) & "', '', '', "
        sQuery = sQuery & " '', '', '', '', '', '', '" & EscapeSqlValue(ichR.Etc11) & "', '" & EscapeSqlValue(ichR.Etc12) & "', '" & EscapeSqlValue(ichR.Etc13) & "', '" & EscapeSqlValue(ichR.Etc14) & "', '" & EscapeSqlValue(COMNAME) & "') "
        My_EXECUTE(myCon, sQuery, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Backslashes are doubled before apostrophes so the quotes added afterwards are left
    ''' unchanged; appending "" turns Nothing into an empty string.
    ''' </summary>
    Private Function EscapeSqlValue(value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function

End Module
