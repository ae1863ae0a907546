' Sorts prescription records, writes structure records to tables, reads special codes and next
' counter values from the database, and turns a day-flag string into a date. gyStructuresToTable
' copies the header's Dup into each structure record and passes it to gyInsertTable. gnSort
' reorders gnR in place by a joined text key and, for Yuhyung "08", then passes the sorted array
' to sanjaeDrugMarginAdd. specialCheckOnSimsa reports what it finds through its ByRef parameters
' rather than its return value. Most loops start at index 1, so slot 0 of each array is never
' read; specialExistOnSimsa is the exception and starts at 0.
Imports ComPublic.clsRtn
Imports cspDrawPrint.clsDraw
Imports cspCalculateStructure.clsCalculateStructure
Imports cspDrawPrint
Imports cspModComSpread.modComSpread
Imports cspModCommon.modCommon
Imports cspModCommon.modRegist
Imports cspModComRecord.modComRecord
Imports cspVarSetup.varCommon
Imports cspVarSetup.varSetup

Partial Module modSimsa

#Region " 본문작성후 테이블을 만든다  Sub gyStructuresToTable()  "
    ' 본문작성후 테이블을 만든다
    Public Sub gyStructuresToTable(
                                  ByRef gyR() As gyRecord,
                                  ByVal giR As giRecord,
                                  ByVal gFile As String,
                                  ByVal gdbName As String)

        Dim ix As Integer = 0


        ' Slot 0 is skipped, so it is neither stamped nor inserted; every inserted record carries
        ' giR.Dup, so all rows from one call share the header's dup value.
        For ix = 1 To UBound(gyR)
            gyR(ix).giDup = giR.Dup

            gyInsertTable(gyR(ix), gFile, gdbName)
        Next

    End Sub
#End Region

#Region " 처방을 정렬한다 gnSort() "
    ' 처방을 정렬한다
    Public Sub gnSort(ByRef odeR As DBEntri, ByRef gnR() As gnRecord,
                      Yuhyung As String,
                      dbVersion As String)

        Dim wgnR As gnRecord = Nothing
        Dim tSttr As String
        Dim oldSttr As String

        Dim ix As Integer
        Dim iy As Integer

        ix = UBound(gnR)
        ' An upper bound below 1 means nothing past the unused slot 0; an empty array (bound -1)
        ' also exits here.
        If ix < 1 Then Exit Sub

        ' Exchange sort: each pair ix < iy is swapped when ix holds the larger key, so after each
        ' outer pass slot ix holds the smallest remaining record, giving ascending order.
        For ix = 1 To UBound(gnR) - 1
            For iy = ix + 1 To UBound(gnR)

                ' The key branch depends only on the parameters, yet it is re-evaluated for every
                ' pair; the three special cases use ehCode/emCode, and every other case uses
                ' hCode/mCode.
                If Trim(Yuhyung) = "08" And
                   UCase(odeR.dbSde) = "E" And
                   (UCase(odeR.dbGubun) = "S" Or UCase(odeR.dbGubun) = "F") Then
                    tSttr = gnR(ix).ehCode & gnR(ix).emCode & gnR(ix).Yakgu & gnR(ix).yCode &
                        gnR(ix).Ilto & gnR(ix).Haesu
                    oldSttr = gnR(iy).ehCode & gnR(iy).emCode & gnR(iy).Yakgu &
                        gnR(iy).yCode & gnR(iy).Ilto & gnR(iy).Haesu

                ElseIf Trim(Yuhyung) = "07" And
                       UCase(odeR.dbSde) = "E" And
                       (UCase(odeR.dbGubun) = "J" Or UCase(odeR.dbGubun) = "K") Then
                    tSttr = gnR(ix).ehCode & gnR(ix).emCode & gnR(ix).Yakgu & gnR(ix).yCode &
                        gnR(ix).Ilto & gnR(ix).Haesu
                    oldSttr = gnR(iy).ehCode & gnR(iy).emCode & gnR(iy).Yakgu &
                        gnR(iy).yCode & gnR(iy).Ilto & gnR(iy).Haesu

                ElseIf (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05") And
                       Trim(dbVersion) > "086" Then
                    tSttr = gnR(ix).ehCode & gnR(ix).emCode & gnR(ix).Yakgu & gnR(ix).yCode &
                        gnR(ix).Ilto & gnR(ix).Haesu
                    oldSttr = gnR(iy).ehCode & gnR(iy).emCode & gnR(iy).Yakgu &
                        gnR(iy).yCode & gnR(iy).Ilto & gnR(iy).Haesu


                Else
                    tSttr = gnR(ix).hCode & gnR(ix).mCode & gnR(ix).Yakgu & gnR(ix).yCode &
                        gnR(ix).Ilto & gnR(ix).Haesu
                    oldSttr = gnR(iy).hCode & gnR(iy).mCode & gnR(iy).Yakgu &
                        gnR(iy).yCode & gnR(iy).Ilto & gnR(iy).Haesu

                End If

                ' Fields are joined with no separator, so keys compare as plain strings and field
                ' boundaries are lost.
                If tSttr > oldSttr Then
                    wgnR = gnR(ix)
                    gnR(ix) = gnR(iy)
                    gnR(iy) = wgnR

                ElseIf tSttr = oldSttr Then
                    ' On equal keys the record with the shorter yCode goes first; e.g. yCode "A1"
                    ' with Ilto "2" and yCode "A12" with an empty Ilto both give "...A12...", so
                    ' "A1" sorts ahead.
                    If Len(gnR(ix).yCode) > Len(gnR(iy).yCode) Then
                        wgnR = gnR(ix)
                        gnR(ix) = gnR(iy)
                        gnR(iy) = wgnR
                    End If
                End If
            Next
        Next
        'sanjae으로 추가    
        If Trim(Yuhyung) = "08" Then
            ' Runs after sorting, so sanjaeDrugMarginAdd sees the ordered array.
            sanjaeDrugMarginAdd(gnR)
        End If

    End Sub
#End Region

#Region " 특정코드를 확인한다 specialCheckOnSimsa() "
    ' 특정코드를 확인한다 
    Private Function specialCheckOnSimsa(ByRef gsR() As gsRecord,
                                         ByVal Ymd As String,
                                         ByRef specialCode As String,
                                         ByRef Weibgu As String,
                                         ByRef Sanghae As String,
                                         Optional ByRef vCode As String = "") As Boolean

        Dim ix As Integer
        Dim Jx As Integer

        ' False only when gsR has nothing past slot 0; otherwise True even if nothing matched,
        ' since the results are the ByRef values.
        specialCheckOnSimsa = True
        Jx = UBound(gsR)

        If Jx = 0 Then
            specialCheckOnSimsa = False
            Exit Function
        End If

        For ix = 1 To Jx
            With gsR(ix)
                If Trim(Weibgu) = "1" Then
                    ' Ymd is compared as yyyyMMdd text; before this date only V191 to V194 are
                    ' accepted, and the first match stops the scan.
                    If Trim(Ymd) < "20090701" Then
                        If Not (UCase(Trim(.specialCode)) = "V191" Or
                                UCase(Trim(.specialCode)) = "V192" Or
                                UCase(Trim(.specialCode)) = "V193" Or
                                UCase(Trim(.specialCode)) = "V194") Then
                            Continue For
                        End If

                        specialCode = Trim(.specialCode)

                        Exit For

                    Else
                        ' Sanghae is overwritten for every row visited, so it ends with the value
                        ' of the last row examined before Exit For or the end of the loop.
                        Sanghae = Trim(.Sanghae)

                        If Trim(.specialCode) = "" Then
                            Continue For
                        ElseIf (UCase(.specialCode) >= "F001" And
                               UCase(.specialCode) <= "F999" Or
                               UCase(.specialCode) >= "S001" And
                               UCase(.specialCode) <= "S999") Then

                            ' Each F/S code overwrites vCode, so the last one seen wins in this
                            ' branch.
                            vCode = UCase(.specialCode)

                            Continue For
                        Else
                            specialCode = Trim(.specialCode)

                            Exit For

                        End If

                    End If

                Else
                    If Trim(.specialCode) = "" Then

                        ' Blank-code rows only contribute Sanghae when it is "E"; later rows can
                        ' still change Sanghae because this branch never exits the loop.
                        If UCase(.Sanghae) = "E" Then
                            Sanghae = Trim(.Sanghae)
                        End If

                        Continue For
                    End If

                    If (UCase(.specialCode) >= "F001" And
                           UCase(.specialCode) <= "F999" Or
                           UCase(.specialCode) >= "S001" And
                           UCase(.specialCode) <= "S999") Then
                        ' Only the first F/S code is kept, and only if the caller passed vCode
                        ' empty; F012 also takes that row's Sanghae.
                        If Trim(vCode) = "" Then
                            vCode = UCase(.specialCode)

                            Select Case UCase(vCode)
                                '항생제기간 이상인 경우
                                Case "F012"
                                    Sanghae = Trim(.Sanghae)
                            End Select
                        End If

                        Continue For

                    End If

                    ' Only the first other code is kept, and only if specialCode was empty on
                    ' entry; V231 also takes its row's Sanghae.
                    If Trim(specialCode) = "" Then
                        specialCode = Trim(.specialCode)

                        Select Case UCase(specialCode)
                            '교정적응 및 부조 맞지 않는 의치
                            Case "V231"
                                Sanghae = Trim(.Sanghae)

                        End Select

                    End If

                End If
            End With

        Next

    End Function
#End Region

    ''' <summary>
    ''' Returns the Chamgo argument itself, not the stored value, when some gcR entry from index 1
    ''' matches both spCode and Chamgo ignoring case; otherwise it returns "".
    ''' </summary>
    Private Function gcChamgoSeek(gcR() As gcRecord,
                                  ospCode As String,
                                  Chamgo As String) As String

        Dim ix As Integer

        For ix = 1 To UBound(gcR)
            If UCase(gcR(ix).spCode) = UCase(ospCode) And UCase(gcR(ix).Chamgo) = UCase(Chamgo) Then
                Return Chamgo
            End If
        Next

        Return ""

    End Function

    ' 특정코드 존재하는지 확인
    Private Function specialExistOnSimsa(ByRef gsR() As gsRecord,
                                  Weibgu As String,
                                  Ymd As String,
                                  oSpecial As String) As Boolean

        Dim ix As Integer
        Dim Jx As Integer

        specialExistOnSimsa = True

        Jx = UBound(gsR)

        ' Returns False when the upper bound is 0, even if slot 0 would have matched.
        If Jx = 0 Then
            specialExistOnSimsa = False
            Exit Function
        End If

        ' Starts at 0, unlike the other scans here, and matches specialCode ignoring case.
        For ix = 0 To Jx
            With gsR(ix)
                If UCase(gsR(ix).specialCode) = UCase(oSpecial) Then
                    Return True
                End If
            End With
        Next

        Return False

    End Function

    ' 내원일자로 첫번째 날짜계산
    Public Function wereFirstYmdSeek(ByVal Ym As String,
                                     ByVal Naewonil As String) As String

        Dim wFirstYmd As String
        Dim ix As Integer

        wFirstYmd = ""

        ' Naewonil holds one flag per day of the month; the first position that is neither "0" nor
        ' past the string's end gives the day. E.g. Ym "201311" and "0010..." give "20131103",
        ' while all zeros give "".
        For ix = 1 To 31
            If Not Mid(Naewonil, ix, 1) = "0" AndAlso Not Mid(Naewonil, ix, 1) = "" Then
                wFirstYmd = Ym & Format(ix, "00")
                Exit For
            End If
        Next

        wereFirstYmdSeek = wFirstYmd

    End Function

    ' jc_dup 확인
    Public Function jcMaxDupSeek(jcTbl As String,
                                 dbName As String,
                                 Saup As String,
                                 Weibgu As String,
                                 Chart As String,
                                 Yuhyung As String,
                                 Jinchal As String,
                                 Ymd As String) As Integer

        Dim mySql As String = ""
        Dim myDT As DataTable

        ' IFNULL turns "no matching rows" into 0, so the result is 1 for a new key and MAX+1
        ' otherwise, i.e. the next dup number; each value is escaped before quoting.
        mySql = " SELECT IFNULL(MAX(jc_dup), 0) AS jcdup FROM " & jcTbl & " "
        mySql += vbCrLf & " WHERE jc_saup = '" & escapeSimsaSqlValue(Saup) & "' "
        mySql += vbCrLf & " AND jc_weibgu = '" & escapeSimsaSqlValue(Weibgu) & "' "
        mySql += vbCrLf & " AND jc_chart = '" & escapeSimsaSqlValue(Chart) & "' "
        mySql += vbCrLf & " AND jc_yuhyung = '" & escapeSimsaSqlValue(Yuhyung) & "' "
        mySql += vbCrLf & " AND jc_jinchal = '" & escapeSimsaSqlValue(Jinchal) & "' "
        mySql += vbCrLf & " AND jc_ymd = '" & escapeSimsaSqlValue(Ymd) & "' "

        myDT = My_SELECT(myCon, mySql, dbName)

        ' An aggregate without GROUP BY returns one row, so the result is normally MAX+1.
        If myDT.Rows.Count = 0 Then
            jcMaxDupSeek = 1
        Else
            jcMaxDupSeek = Val(myDT.Rows(0)("jcdup")) + 1
        End If

    End Function

    Public Function ddMaxDupSeek(ddTbl As String,
                                 Saup As String,
                                 Weibgu As String,
                                 Chart As String,
                                 Yuhyung As String,
                                 Jinchal As String,
                                 Ymd As String) As Integer

        Dim mySql As String = ""
        Dim myDT As DataTable

        mySql = " SELECT IFNULL(MAX(dd_dup), 0) AS dddup FROM " & ddTbl & " "
        mySql += vbCrLf & " WHERE dd_saup = '" & escapeSimsaSqlValue(Saup) & "' "
        mySql += vbCrLf & " AND dd_weibgu = '" & escapeSimsaSqlValue(Weibgu) & "' "
        mySql += vbCrLf & " AND dd_chart = '" & escapeSimsaSqlValue(Chart) & "' "
        mySql += vbCrLf & " AND dd_yuhyung = '" & escapeSimsaSqlValue(Yuhyung) & "' "
        mySql += vbCrLf & " AND dd_jinchal = '" & escapeSimsaSqlValue(Jinchal) & "' "
        mySql += vbCrLf & " AND dd_ymd = '" & escapeSimsaSqlValue(Ymd) & "' "

        ' Same query pattern as jcMaxDupSeek, but the database comes from WSREC.DBDir rather than
        ' a parameter.
        myDT = My_SELECT(myCon, mySql, WSREC.DBDir)

        If myDT.Rows.Count = 0 Then
            ddMaxDupSeek = 1
        Else
            ddMaxDupSeek = Val(myDT.Rows(0)("dddup")) + 1
        End If

    End Function

    ' SQL 문자열 값 이스케이프
    Private Function escapeSimsaSqlValue(ByVal value As String) As String
        ' Nothing becomes "", so the query compares against an empty quoted value;
        ' MySqlHelper.EscapeString escapes quote and backslash characters.
        If value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ' 밀,토 순서 확인 02.17
    Public Function jySeqSeek(jyTbl As String,
                              dbName As String,
                              jyAuto As Double) As Integer

        Dim mySql As String
        Dim myDT As DataTable

        mySql = " SELECT jy_milto FROM " & jyTbl & " "
        ' jyAuto is numeric, so it is appended unquoted; rows whose jy_dc is '1' are excluded.
        mySql += vbCrLf & " WHERE jy_auto = " & jyAuto & " "
        mySql += vbCrLf & " AND jy_dc <> '1' "

        myDT = My_SELECT(myCon, mySql, dbName)

        If myDT.Rows.Count = 0 Then
            jySeqSeek = 0
        Else
            ' The first row's jy_milto is converted implicitly to Integer; 0 means no qualifying
            ' row.
            jySeqSeek = myDT.Rows(0)("jy_milto")
        End If

    End Function

    ''' <summary>
    ''' 내원일자에서 첫번째 이용일을 가공한다.
    ''' </summary>
    ''' <param name="Ym"> yyyyMM</param>
    ''' <param name="Naewonil"> 1000101000000</param>
    ''' <param name="isLast">[Option] 마지막 날짜 취득은 True</param>
    ''' <returns> 20131101</returns>
    Public Function naewonilToDate(ByVal Ym As String, ByVal Naewonil As String, Optional isLast As Boolean = False) As String

        ' The tuple sets the scan direction: forward finds the first flagged day, and isLast scans
        ' 31 down to 1 for the last one.
        Dim array As (_start As Integer, _end As Integer, _step As Integer)
        If isLast Then
            array = (31, 1, -1)
        Else
            array = (1, 31, 1)
        End If
        Dim wFirstYmd As String = ""

        For i = array._start To array._end Step array._step
            ' Positions past the string's end give "" and are skipped. E.g. Ym "201311" with
            ' Naewonil "1000101000000" gives "20131101" forward and "20131107" with isLast, since
            ' position 7 is the last "1".
            If Not Mid(Naewonil, i, 1) = "0" AndAlso Not Mid(Naewonil, i, 1) = "" Then
                wFirstYmd = Ym & Format(i, "00")
                Exit For
            End If
        Next

        Return wFirstYmd


    End Function

End Module
