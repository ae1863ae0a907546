' Merges and appends reference (chamgo), disease, code-list, prescription and treatment record
' arrays, and looks up the opening time, reference texts, a doctor and kb rows from the database.
' All record arrays are treated as 1-based, so index 0 is left unused and each append grows the
' array by one with ReDim Preserve. openTimeCheck calls openTimeSeek to fill swR.openTime and
' swR.Sw16, then either queries an MT032 reference through myungChamgoSeek or adds one through
' chamgoAdd. myungChamgoSeek reads from a supplied DataSet through myungChamgoSeekDS when one is
' given, and from the month table named by jinryoTableSeek otherwise. Literals in SQL text pass
' through sqlLiteralText, and literals in DataTable filters pass through rowFilterText.
Option Strict Off
Option Explicit On

Imports cspModCommon
Imports cspModComRecord
Imports cspVarSetup
Imports cspControls
Imports cspModels

Partial Module modCheck

    ''' <summary>
    ''' Appends each source reference from ocgR to cgR unless an equal entry is already there.
    ''' Because myUBound is re-read for every source item, later source items are also compared
    ''' against items appended earlier in the same call.
    ''' </summary>
    Private Sub chamgoRecordJoin(ByRef cgR() As cspCalculateStructure.clsCalculateStructure.chamgoRecord, ByVal ocgR() As cspCalculateStructure.clsCalculateStructure.chamgoRecord)

        Dim myUBound As Integer = 0
        Dim myIGubun As Boolean = False

        For nCount As Integer = 1 To UBound(ocgR)
            With ocgR(nCount)
                ' Source entries with a blank Ymd are skipped entirely and never appended.
                If Trim(.Ymd) = "" Then GoTo NEXT_nCount
                myIGubun = False
                myUBound = UBound(cgR)
                For jCount As Integer = 1 To myUBound
                    ' For spGubun "1", a match on spCode (case-insensitive) counts as a duplicate
                    ' only when Chamgo is also equal after trimming. For MT046 the first spCode
                    ' match stops the search with myIGubun False, so MT046 entries are always
                    ' appended.
                    If (Trim(.spGubun) = "1") And (UCase(Trim(.spCode)) = UCase(Trim(cgR(jCount).spCode))) Then
                        Select Case UCase(.spCode)
                            Case "MT046"
                                myIGubun = False
                                Exit For
                            Case Else
                                If Trim(.Chamgo) <> Trim(cgR(jCount).Chamgo) Then
                                    '계속
                                Else
                                    myIGubun = True
                                    Exit For
                                End If
                        End Select
                    ElseIf ((Trim(.spGubun) = "2") Or (Trim(.spGubun) = "3")) And (Trim(.jKey) = Trim(cgR(jCount).jKey)) And (UCase(Trim(.spCode)) = UCase(Trim(cgR(jCount).spCode))) Then
                        ' For spGubun "2" or "3", jKey and spCode must both match. JT002 counts as
                        ' a duplicate only on the same Ymd, and the existing entry then takes the
                        ' source Chamgo. There is no Exit For here, so every matching JT002 entry
                        ' is overwritten.
                        Select Case UCase(Trim(.spCode))
                            Case "JT002"
                                If Trim(.Ymd) = Trim(cgR(jCount).Ymd) Then
                                    myIGubun = True
                                    cgR(jCount).Chamgo = Trim(.Chamgo)
                                End If
                            ' Any JS002 with the same jKey is a duplicate whatever its Ymd or
                            ' Chamgo, while JT007 matches leave myIGubun unchanged.
                            Case "JS002"
                                myIGubun = True
                            Case "JT007"
                                '처방료 명칭 비교하지 않고 건너뜀
                        End Select
                    End If
                Next

                ' A record that is not a duplicate is copied whole to a new last slot.
                If myIGubun = False Then
                    myUBound = myUBound + 1
                    ReDim Preserve cgR(myUBound)
                    cgR(myUBound) = ocgR(nCount)
                End If
            End With
NEXT_nCount:
        Next

    End Sub

    ''' <summary>
    ''' Deduplication or merging is left to diseaseRecordAdd, which is called once per source
    ''' element starting at index 1.
    ''' </summary>
    Private Sub diseaseRecordJoin(ByRef dsR() As cspCalculateStructure.clsCalculateStructure.diseaseRecord, ByVal odsR() As cspCalculateStructure.clsCalculateStructure.diseaseRecord)

        For jCount As Integer = 1 To UBound(odsR)
            diseaseRecordAdd(dsR, odsR(jCount))
        Next

    End Sub

    ''' <summary>
    ''' Appends every source element from index 1 with no duplicate check. An odsR/oylR of upper
    ''' bound 0 adds nothing.
    ''' </summary>
    Private Sub ysCodeListRecordJoin(ByRef ylR() As cspCalculateStructure.clsCalculateStructure.ysCodeListRecord, ByVal oylR() As cspCalculateStructure.clsCalculateStructure.ysCodeListRecord)

        Dim nUBound As Integer = UBound(ylR)

        For jCount As Integer = 1 To UBound(oylR)
            nUBound += 1
            ReDim Preserve ylR(nUBound)
            ylR(nUBound) = oylR(jCount)
        Next

    End Sub

    ''' <summary>
    ''' Appends every source element from index 1 with no duplicate check, in the same way as
    ''' ysCodeListRecordJoin.
    ''' </summary>
    Private Sub prescriptionCodeRecordJoin(ByRef pcR() As cspCalculateStructure.clsCalculateStructure.prescriptionCodeRecord, ByVal opcR() As cspCalculateStructure.clsCalculateStructure.prescriptionCodeRecord)

        Dim nUBound As Integer = UBound(pcR)

        For jCount As Integer = 1 To UBound(opcR)
            nUBound += 1
            ReDim Preserve pcR(nUBound)
            pcR(nUBound) = opcR(jCount)
        Next

    End Sub

    ''' <summary>
    ''' Each source treatment goes through treatmentRecordAdd along with the patient's Npyn, Weibgu,
    ''' Yuhyung, Ymd and Hanbang from adR, so the add routine sees the same context for every item.
    ''' </summary>
    Private Sub treatmentRecordJoin(ByRef odeR As DBEntri, ByRef trR() As cspCalculateStructure.clsCalculateStructure.treatmentRecord, ByVal otrR() As cspCalculateStructure.clsCalculateStructure.treatmentRecord, ByVal adR As cspCalculateStructure.clsCalculateStructure.calculateDateRecord, ByVal itR As cspCalculateStructure.clsCalculateStructure.ittRecord)

        For nCount As Integer = 1 To UBound(otrR)
            treatmentRecordAdd(odeR, trR, otrR(nCount), adR.swR.Npyn, adR.jrR.Weibgu, adR.jrR.Yuhyung, adR.jrR.Ymd, itR, adR.swR.Hanbang)
        Next

    End Sub

    ''' <summary>
    ''' Returns the opening time as digits without colons and sets inCha to "1" or "0". A gh row
    ''' with saup '99' for the day overrides WSREC.Setup5, which is used only when no row exists or
    ''' the query fails.
    ''' </summary>
    Private Function openTimeSeek(ByVal Ymd As String, ByRef inCha As String) As String

        Dim jbJDR As DataTable
        Dim openTimeSetup As String = Replace(Trim(WSREC.Setup5), ":", "")
        Dim mySQL As String = ""

        ' A non-blank setup that evaluates to zero, for example "00:00" becoming "0000", disables
        ' the lookup and returns "0000" without touching inCha.
        If Trim(openTimeSetup) <> "" And Val(Trim(openTimeSetup)) = 0 Then '개문시각 사용 안함
            Return "0000"
        End If

        Try
            mySQL = " SELECT * FROM gh "
            mySQL = mySQL & " WHERE gh_saup = '99' "
            mySQL = mySQL & " AND gh_ymd = '" & sqlLiteralText(Ymd) & "' "
            jbJDR = My_SELECT(myCon, mySQL, WSREC.DBDir)
            ' If there is no row and Setup5 is blank, the result is "", which openTimeCheck
            ' reports as error 70.
            If jbJDR.Rows.Count = 0 Then
                openTimeSeek = openTimeSetup
                inCha = 0
            Else
                openTimeSeek = Replace(Trim(jbJDR.Rows(0)("gh_doctor") & ""), ":", "")
                inCha = Trim(jbJDR.Rows(0)("gh_movesu") & "")
            End If
            jbJDR = Nothing
            ' Anything other than exactly "1" from gh_movesu is normalized to "0".
            If Trim(inCha) <> "1" Then inCha = 0
        Catch ex As Exception
            ErrLog2(ex.Message, True)
            openTimeSeek = openTimeSetup
            inCha = 0
        End Try

    End Function

    ''' <summary>
    ''' Returns False when the opening time cannot be resolved or when an early visit lacks its
    ''' MT032 reference. On a successful path it may append an MT032 reference to cgR.
    ''' </summary>
    Private Function openTimeCheck(ByRef odeR As DBEntri, ByRef cgR() As cspCalculateStructure.clsCalculateStructure.chamgoRecord, ByVal jrR As cspCalculateStructure.clsCalculateStructure.jrRecord, ByVal wjR As cspCalculateStructure.clsCalculateStructure.wjtRecord, ByVal itR As cspCalculateStructure.clsCalculateStructure.ittRecord, ByRef swR As cspCalculateStructure.clsCalculateStructure.swRecord, ByVal jcTable As String, Optional jinryoDS As DataSet = Nothing) As Boolean

        openTimeCheck = True

        ' swR.Sw16 receives the inCha flag from openTimeSeek.
        swR.openTime = openTimeSeek(jrR.Ymd, swR.Sw16)

        ' The function does not exit after error 70 but still runs the Chojae check below. A blank
        ' openTime has Val 0, so the Else branch is taken.
        If Trim(swR.openTime) = "" Then '설정 오류 - 개문시각 설정을 확인 하세요.
            errorRecordInsert(odeR.elR, odeR.eclR, "A", "70", odeR.eclR(70).errorName, jrR.Ymd, "", "", "", "", "", "")
            openTimeCheck = False
        End If

        ' Only Chojae values "3", "4", "5", "6", "C" and "G" are checked, and any other value
        ' leaves the result as already set.
        Select Case Trim(jrR.Chojae)
            Case "3", "4", "5", "6", "C", "G"
                ' The times are compared as text, so both must be zero-padded HHMM. For example,
                ' Time "0830" with openTime "0900" counts as before opening, while openTime "0000"
                ' never does because its Val is zero.
                If (Trim(jrR.Time) < Trim(swR.openTime)) And (Val(swR.openTime) <> 0) Then
                    '응급시간 이내에서 철회 처리 했으면
                    If myungChamgoSeek(odeR.dbJDbName, jcTable, jrR, "MT032", , , , , , jinryoDS) = "" Then
                        '개문시각 설정오류 - 응급시간내 철회처리한 환자입니다.
                        errorRecordInsert(odeR.elR, odeR.eclR, "A", "71", odeR.eclR(71).errorName, jrR.Ymd, "", "", "", "", "", "")
                        openTimeCheck = False
                    End If
                Else
                    Dim jcEtc As String = ""
                    If UCase(odeR.dbSde) = "S" Then
                        '개문시각 에러 원인 파악 용 
                        jcEtc = "개문시각," & jrR.Ymd & swR.openTime
                    Else
                        jcEtc = jrR.Ymd & swR.openTime
                    End If
                    ' MT032 is not in chamgoAdd's forced no-duplicate list, so every call appends
                    ' a new entry. On the "S" side the text carries an extra label ahead of Ymd
                    ' and openTime.
                    Call chamgoAdd(cgR, jcEtc, jrR.Ymd, "1", "MT032")
                End If
        End Select

    End Function

    ''' <summary>
    ''' Adds one reference entry at the end of cgR. Duplicate suppression applies when notDuplicate
    ''' is passed or the code is MT001, MT002 or MT037. In that case an existing entry with the same
    ''' spCode and Chamgo, compared case-insensitively, makes the call a no-op.
    ''' </summary>
    Private Sub chamgoAdd(ByRef cgR() As cspCalculateStructure.clsCalculateStructure.chamgoRecord, ByVal Chamgo As String, ByVal Ymd As String, ByVal spGubun As String, ByVal spCode As String, Optional ByVal jKey As String = "", Optional ByVal gnDup As Integer = 0, Optional ByVal Gyobu As String = "", Optional ByVal chamgoDuplicate As Boolean = False, Optional ByVal oSeq As Integer = 0, Optional ByVal notDuplicate As Boolean = False)
        Dim nUBound As Integer = UBound(cgR)
        Select Case UCase(spCode)
            Case "MT001", "MT002", "MT037"
                notDuplicate = True
        End Select
        If notDuplicate = True Then
            For nCount As Integer = 1 To nUBound
                If UCase(cgR(nCount).spCode) = UCase(spCode) Then
                    If UCase(cgR(nCount).Chamgo) = UCase(Chamgo) Then
                        Exit Sub
                    End If
                End If
            Next
        End If
        ' Every field except Chamgo and Ymd is trimmed on store.
        nUBound = nUBound + 1
        ReDim Preserve cgR(nUBound)
        With cgR(nUBound)
            .Seq = oSeq
            .spGubun = Trim(spGubun)
            .Ymd = Ymd
            .spCode = Trim(spCode)
            .jKey = Trim(jKey)
            .Chamgo = Chamgo
            .GnDup = gnDup
            .Gyobu = Trim(Gyobu)
            .Duplicate = chamgoDuplicate
            ' JT007 text is rewritten by JT007ChamgoCheck after the duplicate test, so the test
            ' compares the unconverted text.
            Select Case UCase(.spCode)
                Case "JT007"
                    .Chamgo = JT007ChamgoCheck(.Chamgo)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Builds a month table name from a prefix and the first six characters of Ym. For example,
    ''' "jc" with "123456…" gives "jc123456", or "cjc123456" when Setup4 is "Y".
    ''' </summary>
    Private Function jinryoTableSeek(ByVal tbGubun As String, ByVal Ym As String) As String
        ' For "JS", the "c" prefix additionally requires JungmyungPrt to be "Y". Otherwise the
        ' lowercase "js" is used even if the caller passed a different case.
        Select Case UCase(tbGubun)
            Case "JS"
                If UCase(Trim(WSREC.Setup4)) = "Y" Then
                    If UCase(WSREC.JungmyungPrt) = "Y" Then
                        jinryoTableSeek = "cjs" & Left(Ym, 6)
                    Else
                        jinryoTableSeek = "js" & Left(Ym, 6)
                    End If
                Else
                    jinryoTableSeek = "js" & Left(Ym, 6)
                End If
            Case Else
                If UCase(Trim(WSREC.Setup4)) = "Y" Then
                    jinryoTableSeek = "c" & tbGubun & Left(Ym, 6)
                Else
                    jinryoTableSeek = tbGubun & Left(Ym, 6)
                End If
        End Select
    End Function

    ''' <summary>
    ''' Returns the trimmed jc_chamgo of the first matching row for spCode, or "" when nothing
    ''' matches or an error occurs. A failed match may fall back to trustMyungChamgoSeek.
    ''' </summary>
    Private Function myungChamgoSeek(
            ByVal dbName As String,
            ByVal jcTable As String,
            ByVal jrR As cspCalculateStructure.clsCalculateStructure.jrRecord,
            ByVal spCode As String,
            Optional wDRGTrue As Boolean = False,
            Optional ByVal notJinchal As Boolean = False,
            Optional ByVal trustCheck As Boolean = False,
            Optional ByVal Ymd As String = "",
            Optional ByVal itR As cspCalculateStructure.clsCalculateStructure.ittRecord = Nothing,
            Optional ByVal jinryoDS As DataSet = Nothing) As String

        myungChamgoSeek = ""
        Dim mySQL As String = ""
        ' A blank Ymd defaults to the record's own date, so the later If(...) on Ymd always picks
        ' Ymd.
        If Trim(Ymd) = "" Then Ymd = jrR.Ymd

        Dim myJcTable As String = jcTable
        ' When the lookup date falls in a different month from jcTable's last six characters, the
        ' table name is rebuilt for that month.
        If Right(myJcTable, 6) <> Left(Ymd, 6) Then
            myJcTable = jinryoTableSeek("jc", Left(Ymd, 6))
        End If

        ' A DataSet with at least one table makes the lookup use memory only and skips the
        ' database query.
        If jinryoDS IsNot Nothing AndAlso jinryoDS.Tables.Count <> 0 Then
            Return myungChamgoSeekDS(jinryoDS, dbName, myJcTable, jrR, spCode, wDRGTrue, notJinchal, trustCheck, Ymd, itR)
        End If

        Try
            mySQL = $" 
        SELECT jc_chamgo FROM {myJcTable}
        WHERE jc_saup = '{sqlLiteralText(jrR.Saup)}'
        AND jc_weibgu = '{sqlLiteralText(jrR.Weibgu)}'
        AND jc_chart = '{sqlLiteralText(jrR.Chart)}'
        AND jc_yuhyung = '{sqlLiteralText(jrR.Yuhyung)}' "

            ' notJinchal widens the match to every jinchal value of the patient.
            If Not notJinchal Then
                mySQL &= vbLf & $" And jc_jinchal = '{sqlLiteralText(jrR.Jinchal)}' "
            End If

            mySQL &= vbLf & $" AND jc_ymd = '{sqlLiteralText(If(Trim(Ymd) = "", jrR.Ymd, Ymd))}'
        AND jc_chgubun = '1'
        AND jc_spcode = '{sqlLiteralText(spCode)}' "

            If wDRGTrue Then
                mySQL &= vbLf & " And jc_chamgo Like '%완화병동/%' "
            End If

            ' Only the first returned row is used, so if several rows match, the one chosen
            ' depends on the database's row order.
            Dim item As Jinryo.Jc = DpQueryFirst(Of Jinryo.Jc)(myCon, mySQL, Nothing, dbName)
            ' The trust fallback needs trustCheck, Weibgu "1" and jrR.trustExist together.
            If item Is Nothing Then
                '트러스트 명칭 찾기
                If ((trustCheck AndAlso Trim(jrR.Weibgu) = "1") And jrR.trustExist) Then
                    Return trustMyungChamgoSeek(jrR, spCode, notJinchal, itR)
                End If
                Return ""
            End If

            Return Trim(item.Chamgo)
        Catch ex As Exception
            Dim nErr = New Exception($"에러내용 : {ex.StackTrace}" & vbCrLf & $"쿼리 : {mySQL}")
            modCommon.Ref.CspLogs.LoggingErrorAsync(nErr)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Applies the same criteria as myungChamgoSeek as a filter on the DataSet's "jc" table. Errors
    ''' go to ErrLog2 rather than the async logger, and the result is "".
    ''' </summary>
    Private Function myungChamgoSeekDS(
        jinryoDS As DataSet,
        dbName As String,
        ByVal jcTable As String,
        ByVal jrR As cspCalculateStructure.clsCalculateStructure.jrRecord,
        ByVal spCode As String,
        Optional wDRGTrue As Boolean = False,
        Optional ByVal notJinchal As Boolean = False,
        Optional ByVal trustCheck As Boolean = False,
        Optional ByVal Ymd As String = "",
        Optional ByVal itR As cspCalculateStructure.clsCalculateStructure.ittRecord = Nothing) As String

        ' The filter expression uses DataTable syntax, so literals are escaped with rowFilterText.
        Dim jcDT As DataTable = jinryoDS.Tables("jc")
        Try
            Dim mySQL As String = " jc_saup = '" & rowFilterText(jrR.Saup) & "' " &
                                  " AND jc_weibgu = '" & rowFilterText(jrR.Weibgu) & "' " &
                                  " AND jc_chart = '" & rowFilterText(jrR.Chart) & "' " &
                                  " AND jc_yuhyung = '" & rowFilterText(jrR.Yuhyung) & "' "
            If Not notJinchal Then
                mySQL = mySQL & " AND jc_jinchal = '" & rowFilterText(jrR.Jinchal) & "' "
            End If
            mySQL = mySQL & " AND jc_ymd = '" & rowFilterText(If(Trim(Ymd) = "", jrR.Ymd, Ymd)) & "' "
            mySQL = mySQL & " AND jc_chgubun = '1' "
            mySQL = mySQL & " AND jc_spcode = '" & rowFilterText(spCode) & "' "
            If wDRGTrue Then
                mySQL = mySQL & " AND jc_chamgo LIKE '%완화병동/%' "
            End If
            ' An empty sort string keeps the table's row order, so drs(0) is the earliest matching
            ' row in the table.
            Dim drs() As DataRow = jcDT.Select(mySQL, "")
            If drs.Count = 0 Then
                '트러스트 명칭 찾기
                If ((trustCheck AndAlso Trim(jrR.Weibgu) = "1") And jrR.trustExist) Then
                    Return trustMyungChamgoSeek(jrR, spCode, notJinchal, itR)
                End If
                Return ""
            End If
            Return Trim(drs(0)("jc_chamgo") & "")
        Catch ee As Exception
            ErrLog2(ee.Message, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns True when a dp row with gubun '03' exists for jyR.dpCode. The row's license number,
    ''' name and hyphen-stripped chamgo are written to jyR or swR depending on date and type.
    ''' </summary>
    Private Function machiDoctorSeek(ByVal Ymd As String, ByVal Yuhyung As String, ByRef jyR As cspCalculateStructure.clsCalculateStructure.jyRecord, ByRef swR As cspCalculateStructure.clsCalculateStructure.swRecord) As Boolean

        Dim drJCDR As DataTable
        Dim mySQL As String = ""

        Try
            mySQL = " SELECT * FROM dp "
            mySQL = mySQL & " WHERE dp_gubun = '03' "
            mySQL = mySQL & " AND dp_code = '" & sqlLiteralText(jyR.dpCode) & "' "
            drJCDR = My_SELECT(myCon, mySQL, WSREC.DBDir)
            If drJCDR.Rows.Count = 0 Then
                machiDoctorSeek = False
            Else
                machiDoctorSeek = True
                ' Both tests are text comparisons, so Ymd must be eight digits and Yuhyung two
                ' digits. On or after the cutoff with Yuhyung up to "05", the values go into jyR,
                ' with Etc9 and Etc10 mirrored into docKind and docMeonheo.
                If Trim(Ymd) >= "20130701" And Trim(Yuhyung) <= "05" Then
                    jyR.Etc9 = "1"
                    jyR.Etc10 = Trim(drJCDR.Rows(0)("dp_yoyangkiho") & "")
                    jyR.docKind = jyR.Etc9
                    jyR.docMeonheo = jyR.Etc10
                Else
                    ' Otherwise the doctor's details are kept on swR instead.
                    swR.MachiNo = Trim(drJCDR.Rows(0)("dp_yoyangkiho") & "")
                    swR.MachiName = Trim(drJCDR.Rows(0)("dp_myung") & "")
                    swR.MachiJumin = Replace(Trim(drJCDR.Rows(0)("dp_chamgo") & ""), "-", "")
                End If
            End If
            drJCDR.Dispose() : drJCDR = Nothing
        Catch ex As Exception
            ErrLog2(ex.Message, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Looks up the kb row for the patient, date and jyR.Gyobu, and copies kb_gyobu and kb_chongto
    ''' into jyR. The result is True only when a row exists and its kb_gyobu is nonzero.
    ''' </summary>
    Private Function kbCheck(ByVal dbName As String, ByVal kbTbl As String, ByRef jrR As cspCalculateStructure.clsCalculateStructure.jrRecord, ByRef jyR As cspCalculateStructure.clsCalculateStructure.jyRecord) As Boolean

        Dim drc As DataTable
        Dim mySQL As String = ""


        Try
            mySQL = " SELECT kb_gyobu, kb_chongto FROM " & kbTbl & " "
            mySQL = mySQL & " WHERE kb_saup = '" & sqlLiteralText(jrR.Saup) & "' "
            mySQL = mySQL & " And kb_weibgu = '" & sqlLiteralText(jrR.Weibgu) & "' "
            mySQL = mySQL & " And kb_chart = '" & sqlLiteralText(jrR.Chart) & "' "
            mySQL = mySQL & " And kb_yuhyung = '" & sqlLiteralText(jrR.Yuhyung) & "' "
            ' The jinchal condition is added only when WSREC.Local is "M".
            If UCase(Trim(WSREC.Local)) = "M" Then
                mySQL = mySQL & " AND kb_jinchal = '" & sqlLiteralText(jyR.oJinchal) & "' "
            End If
            mySQL = mySQL & " And kb_ymd = '" & sqlLiteralText(jrR.Ymd) & "' "
            ' Gyobu is inserted without quotes, so it is compared as a number.
            mySQL = mySQL & " AND kb_gyobu = " & CStr(jyR.Gyobu) & " "
            drc = My_SELECT(myCon, mySQL, dbName)
            If drc.Rows.Count = 0 Then
                kbCheck = False
            Else
                jyR.kbGyobu = drc.Rows(0)("kb_gyobu")
                jyR.kbGigan = drc.Rows(0)("kb_chongto")
                jyR.kbChongto = drc.Rows(0)("kb_chongto")

                ' kbGigan and kbChongto are both taken from kb_chongto, and they stay set even
                ' when the result is False because kb_gyobu is 0.
                If jyR.kbGyobu = 0 Then
                    kbCheck = False
                Else
                    kbCheck = True
                End If
            End If
            drc = Nothing
        Catch ex As Exception
            ErrLog2(ex.Message, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Nothing becomes "" before MySqlHelper.EscapeString escapes quote and backslash characters
    ''' for use inside a quoted MySQL literal.
    ''' </summary>
    Private Function sqlLiteralText(ByVal value As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' DataTable filter strings only need single quotes doubled, so "O'K" becomes "O''K", and
    ''' Nothing becomes "".
    ''' </summary>
    Private Function rowFilterText(ByVal value As String) As String
        Return Replace(If(value, ""), "'", "''")
    End Function

End Module
