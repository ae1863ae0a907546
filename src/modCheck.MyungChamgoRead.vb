' Reads note rows (jc_chgubun '1') for one treatment record, either adding them to a chamgo array
' or checking for one note tied to a code, and looks up DUR reason rows for a drug. Each jc reader
' has two paths that apply the same conditions, ordering and post-processing: a SQL query through
' DpQuery or DpQueryFirst when no DataSet is passed, or DataTable.Select over the set's "jc" table
' when the set holds at least one table. Text values go through chkSqlText before going into SQL
' strings and through chkFilterText before going into filter expressions. Errors are caught and
' logged, and the functions then return False or stop adding notes.
Imports cspCalculateStructure
Imports cspCalculateStructure.clsCalculateStructure
Imports cspChungGu.modChunggu
Imports cspCalculate
Imports cspModCommon

Imports cspModels.Jinryo
Imports cspModels.Cs2002

Partial Module modCheck

    ''' <summary>
    ''' Appends every non-empty M-coded note for the record's date to cgR through chamgoAdd, in
    ''' spcode then dup order, and skips rows tied to the admission or discharge day as set by itR.
    ''' </summary>
    Private Sub myungChamgoRead(ByRef odeR As DBEntri, ByVal dbName As String, ByVal jcTbl As String,
                            ByVal jrR As jrRecord, ByVal itR As ittRecord, ByRef cgR() As chamgoRecord, Optional jinryoDS As DataSet = Nothing)

        Dim nQuery As String = ""
        ' A passed DataSet with any table takes over the whole read; if it has no "jc" table, the
        ' Select call in the DataSet version throws and only an error log results.
        If Not jinryoDS Is Nothing AndAlso jinryoDS.Tables.Count <> 0 Then
            myungChamgoReadDS(jinryoDS, odeR, dbName, jcTbl, jrR, itR, cgR)
            Exit Sub
        End If

        Try
            nQuery = String.Format(vbCrLf & "        SELECT * FROM {0}" & vbCrLf &
                                    "        WHERE jc_saup = '{1}'" & vbCrLf &
                                    "        AND jc_weibgu = '{2}'" & vbCrLf &
                                    "        AND jc_chart = '{3}'" & vbCrLf &
                                    "        AND jc_yuhyung = '{4}' ", jcTbl, chkSqlText(jrR.Saup), chkSqlText(jrR.Weibgu), chkSqlText(jrR.Chart), chkSqlText(jrR.Yuhyung))

            ' The jinchal column is filtered only when weibgu is "2"; for any other weibgu, rows
            ' from every jinchal value match.
            If Trim(jrR.Weibgu) = "2" Then nQuery = nQuery + vbLf + String.Format(" AND jc_jinchal = '{0}' ", chkSqlText(jrR.Jinchal))

            ' The ORDER BY sets the order in which notes are appended to cgR.
            nQuery = nQuery + vbLf + String.Format(" AND jc_ymd = '{0}'" & vbCrLf &
                                                   "        AND jc_chgubun = '1'" & vbCrLf &
                                                   "        AND jc_spcode LIKE 'M%'" & vbCrLf &
                                                   "        ORDER BY jc_spcode ASC, jc_dup ASC ", chkSqlText(jrR.Ymd))

            Dim qList As IEnumerable(Of Jc) = DpQuery(Of Jc)(myCon, nQuery, Nothing, dbName)
            ' When there are no rows, cgR is left exactly as passed in.
            If qList.Count = 0 Then
                Exit Sub
            End If

            Dim sChamgo As String
            Dim sSpCode As String
            Dim eTEtc1 As String

            For Each q In qList
                sSpCode = Trim(q.Spcode)
                ' Underscores are removed anywhere in the note, so "12_34_" becomes "1234"; a note
                ' made only of underscores becomes empty and is not added.
                sChamgo = Replace(Trim(q.Chamgo), "_", "")
                eTEtc1 = Trim(q.Etc1)

                ' The first reInIndex flag pairs with the admission date (Ibymd) for rows whose
                ' etc1 is not "1", and the second flag pairs with itTeymd for rows whose etc1 is
                ' "1". For example, reInIndex "10" with Ibymd equal to the record date skips every
                ' row except those with etc1 "1". VB's And/Or evaluate every operand, so all parts
                ' are computed even when an earlier one decides the result.
                If (Left(itR.reInIndex, 1) = "1" And Trim(itR.Ibymd) = Trim(jrR.Ymd) And Trim(eTEtc1) <> "1") Or
                   (Mid(itR.reInIndex, 2, 1) = "1" And Trim(itR.itTeymd) = Trim(jrR.Ymd) And Trim(eTEtc1) = "1") Then
                    Continue For
                End If

                If Trim(sChamgo) <> "" Then
                    ' Only when dbSde is "S", in either case, do these five spcodes get a fixed
                    ' label and a comma placed before the note; for example MS004 with note "3200"
                    ' becomes "<label>,3200". Other codes keep the bare note.
                    If UCase(odeR.dbSde) = "S" Then
                        Select Case UCase(Trim(sSpCode))
                            Case "MS004" : sChamgo = "신생아체중," + sChamgo
                            Case "MT003" : sChamgo = "개방병원진료시의뢰기관기호," + sChamgo
                            Case "MT004" : sChamgo = "소명자료구분," + sChamgo
                            Case "MT005" : sChamgo = "주민등록번호상이건," + sChamgo
                            Case "MT006" : sChamgo = "분만," + sChamgo
                        End Select
                    End If

                    ' Notes from this reader are added with type "1" and the record date. The
                    ' remaining arguments are fixed blanks, zeros or False.
                    chamgoAdd(cgR, sChamgo, jrR.Ymd, "1", sSpCode, "", 0, "", False, 0, False)
                End If
            Next

        Catch ex As Exception
            ' The log entry carries the stack trace and the full query text, not the exception
            ' message.
            Dim newEx As New Exception("에러내용 : " & ex.StackTrace & vbCrLf & "쿼리 : " & nQuery)
            Ref.CspLogs.LoggingErrorAsync(newEx)

        End Try
    End Sub

    ''' <summary>
    ''' Does the same work as myungChamgoRead, but filters the preloaded "jc" table instead of
    ''' querying the database.
    ''' </summary>
    Private Sub myungChamgoReadDS(jinryoDS As DataSet, ByRef odeR As DBEntri, ByVal dbName As String, ByVal jcTbl As String,
                            ByVal jrR As jrRecord, ByVal itR As ittRecord, ByRef cgR() As chamgoRecord)

        Dim nTable As DataTable = jinryoDS.Tables("jc")
        Try
            Dim sWhere As String = " jc_saup = '" + chkFilterText(jrR.Saup) + "' "
            sWhere += " AND jc_weibgu = '" + chkFilterText(jrR.Weibgu) + "' "
            sWhere += " AND jc_chart = '" + chkFilterText(jrR.Chart) + "' "
            sWhere += " AND jc_yuhyung = '" + chkFilterText(jrR.Yuhyung) + "' "
            If Trim(jrR.Weibgu) = "2" Then
                sWhere += " AND jc_jinchal = '" + chkFilterText(jrR.Jinchal) + "' "
            End If
            sWhere += " AND jc_ymd = '" + chkFilterText(jrR.Ymd) + "' "
            sWhere += " AND jc_chgubun = '1' "
            ' SUBSTRING(...,1,1) = 'M' in the filter expression does the same job as LIKE 'M%' in
            ' the SQL version.
            sWhere += " AND SUBSTRING(jc_spcode, 1, 1) = 'M' "

            ' The second argument of Select sorts the matched rows, which gives the same append
            ' order as the SQL ORDER BY.
            Dim dRows() As DataRow = nTable.Select(sWhere, " jc_spcode ASC, jc_dup ASC ")
            If dRows.Count = 0 Then
                nTable = Nothing
                Exit Sub
            End If
            Dim sChamgo As String
            Dim sSpCode As String
            Dim eTEtc1 As String

            For Each dRow As DataRow In dRows
                ' Concatenating with "" turns a DBNull cell into an empty string before Trim.
                sSpCode = Trim(dRow("jc_spcode") & "")
                sChamgo = Replace(Trim(dRow("jc_chamgo") & ""), "_", "")
                eTEtc1 = Trim(dRow("jc_etc1") & "")

                If (Left(itR.reInIndex, 1) = "1" And Trim(itR.Ibymd) = Trim(jrR.Ymd) And Trim(eTEtc1) <> "1") Or
                   (Mid(itR.reInIndex, 2, 1) = "1" And Trim(itR.itTeymd) = Trim(jrR.Ymd) And Trim(eTEtc1) = "1") Then
                    Continue For
                End If

                If Trim(sChamgo) <> "" Then
                    If UCase(odeR.dbSde) = "S" Then
                        Select Case UCase(Trim(sSpCode))
                            Case "MS004" : sChamgo = "신생아체중," + sChamgo
                            Case "MT003" : sChamgo = "개방병원진료시의뢰기관기호," + sChamgo
                            Case "MT004" : sChamgo = "소명자료구분," + sChamgo
                            Case "MT005" : sChamgo = "주민등록번호상이건," + sChamgo
                            Case "MT006" : sChamgo = "분만," + sChamgo
                        End Select
                    End If

                    chamgoAdd(cgR, sChamgo, jrR.Ymd, "1", sSpCode, "", 0, "", False, 0, False)
                End If
            Next

            dRows = Nothing
            nTable.Dispose()
            nTable = Nothing

        Catch ex As Exception
            ' This version logs only the exception message.
            ErrLog2(ex.Message, True)

        End Try

    End Sub

    ''' <summary>
    ''' Returns True when a non-empty note exists for the record, spcode, drug code and jydup. The
    ''' cleaned note is returned through Chamgo. seekString narrows the match only for JX999.
    ''' </summary>
    Private Function JinryoChamgoCheck(ByVal dbName As String, ByVal jcTbl As String,
                               ByVal jrR As jrRecord, ByVal ysCode As String, ByVal jyDup As Integer, ByVal spCode As String,
                               Optional ByRef Chamgo As String = "", Optional ByVal jySeq As Integer = 0, Optional ByVal seekString As String = "",
                               Optional jinryoDS As DataSet = Nothing) As Boolean

        Dim nQuery As String = ""
        If Not jinryoDS Is Nothing AndAlso jinryoDS.Tables.Count <> 0 Then
            Return JinryoChamgoCheckDS(jinryoDS, dbName, jcTbl, jrR, ysCode, jyDup, spCode, Chamgo, jySeq, seekString)
        End If

        Try
            nQuery = String.Format(vbCrLf & "        SELECT jc_chamgo FROM {0}" & vbCrLf &
                                    "        WHERE jc_saup = '{1}'" & vbCrLf &
                                    "        AND jc_weibgu = '{2}'" & vbCrLf &
                                    "        AND jc_chart = '{3}'" & vbCrLf &
                                    "        AND jc_yuhyung = '{4}' " & vbCrLf &
                                    "        AND jc_ymd = '{5}'" & vbCrLf &
                                    "        AND jc_chgubun = '1'" & vbCrLf &
                                    "        AND jc_spcode = '{6}'" & vbCrLf &
                                    "        AND jc_yscode = '{7}' ",
                                     jcTbl, chkSqlText(jrR.Saup), chkSqlText(jrR.Weibgu), chkSqlText(jrR.Chart), chkSqlText(jrR.Yuhyung),
                                     chkSqlText(jrR.Ymd), chkSqlText(spCode), chkSqlText(ysCode))
            ' A jySeq above zero widens the match to rows whose jydup equals either jyDup or
            ' jySeq; zero or less matches jyDup alone.
            If jySeq > 0 Then
                nQuery = nQuery + vbLf + String.Format(" AND ( jc_jydup = {0} OR jc_jydup = {1} ) ", jyDup, jySeq)
            Else
                nQuery = nQuery + vbLf + String.Format(" AND jc_jydup = {0} ", jyDup)
            End If
            nQuery += vbLf + "ORDER BY jc_spcode ASC, jc_dup ASC "

            ' Only the first row is read; with equal spcodes the lowest jc_dup comes first.
            Dim q As Jc = DpQueryFirst(Of Jc)(myCon, nQuery, Nothing, dbName)
            ' Chamgo is cleared before any early return, so a missing row leaves the caller with
            ' "".
            Chamgo = ""
            If q Is Nothing Then Return False

            Chamgo = Replace(Trim(q.Chamgo), "_", "")
            If Trim(Chamgo) = "" Then Return False

            ' For JX999 the first two characters are compared without regard to case: note "ab12"
            ' with seekString "AB9" gives True, and "ac12" gives False. For any other code, a
            ' non-empty note is enough.
            If Trim(seekString) <> "" Then
                Select Case UCase(spCode)
                    Case "JX999"
                        If UCase(Left(Chamgo, 2)) = UCase(Left(seekString, 2)) Then
                            Return True
                        Else
                            Return False
                        End If
                    Case Else
                        Return True
                End Select
            Else
                Return True
            End If

        Catch ex As Exception
            Dim newEx As New Exception("에러내용 : " & ex.StackTrace & vbCrLf & "쿼리 : " & nQuery)
            Ref.CspLogs.LoggingErrorAsync(newEx)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Does the same check as JinryoChamgoCheck over the preloaded "jc" table. The result is set by
    ''' assigning to the function name, so any path that skips an assignment returns False.
    ''' </summary>
    Private Function JinryoChamgoCheckDS(ByVal jinryoDS As DataSet, ByVal dbName As String, ByVal jcTbl As String,
                               ByVal jrR As jrRecord, ByVal ysCode As String, ByVal jyDup As Integer, ByVal spCode As String,
                               Optional ByRef Chamgo As String = "", Optional ByVal jySeq As Integer = 0, Optional ByVal seekString As String = "") As Boolean

        Dim nTable As DataTable = jinryoDS.Tables("jc")
        Try
            Dim sWhere As String = " jc_saup = '" + chkFilterText(jrR.Saup) + "' "
            sWhere += " AND jc_weibgu = '" + chkFilterText(jrR.Weibgu) + "' "
            sWhere += " AND jc_chart = '" + chkFilterText(jrR.Chart) + "' "
            sWhere += " AND jc_yuhyung = '" + chkFilterText(jrR.Yuhyung) + "' "
            sWhere += " AND jc_ymd = '" + chkFilterText(jrR.Ymd) + "' "
            sWhere += " AND jc_chgubun = '1' "
            sWhere += " AND jc_spcode = '" + chkFilterText(spCode) + "' "
            sWhere += " AND jc_yscode = '" + chkFilterText(ysCode) + "' "

            If jySeq > 0 Then
                sWhere += " AND ( jc_jydup = " & jyDup & " OR jc_jydup = " & jySeq & " ) "
            Else
                sWhere += " AND jc_jydup = " & jyDup & " "
            End If

            ' dRows(0) is the first row after sorting by spcode and then dup, the same row the SQL
            ' version reads.
            Dim dRows() As DataRow = nTable.Select(sWhere, " jc_spcode ASC, jc_dup ASC ")
            If dRows.Count = 0 Then
                JinryoChamgoCheckDS = False
                Chamgo = ""
            Else
                ' Underscores are stripped in the same way as in the SQL path. An empty result
                ' falls through to False.
                Chamgo = Replace(Trim(dRows(0)("jc_chamgo") & ""), "_", "")
                If Trim(Chamgo) = "" Then
                    JinryoChamgoCheckDS = False
                Else
                    If Trim(seekString) <> "" Then
                        Select Case UCase(spCode)
                            Case "JX999"
                                If UCase(Left(Chamgo, 2)) = UCase(Left(seekString, 2)) Then
                                    JinryoChamgoCheckDS = True
                                Else
                                    JinryoChamgoCheckDS = False
                                End If
                            Case Else
                                JinryoChamgoCheckDS = True
                        End Select
                    Else
                        JinryoChamgoCheckDS = True
                    End If
                End If
            End If

            dRows = Nothing
            nTable.Dispose()
            nTable = Nothing

        Catch ex As Exception
            ' Ends with False even if a result was already assigned before the exception.
            ErrLog2(ex.Message, True)
            JinryoChamgoCheckDS = False

        End Try

    End Function

    ''' <summary>
    ''' Only reports whether any durreason row exists for the record where yCode appears as either
    ''' durr_ycode or durr_dycode. It adds nothing to cgR and uses only jrR and yCode from its
    ''' parameters.
    ''' </summary>
    Private Function durReasonChamgoAdd(ByRef odeR As DBEntri,
                            ByVal jrR As jrRecord, ByVal cgR() As chamgoRecord,
                            ByVal ysCode As String, ByVal jyDup As Integer, ByVal jKey As String, ByVal yCode As String, ByVal ysMyung As String, Optional ByVal outTrue As Boolean = False, Optional ByVal Gyobu As String = "") As Boolean

        Try
            Dim sQuery = " SELECT * FROM durreason "
            sQuery = sQuery + " WHERE durr_saup = '" + chkSqlText(jrR.Saup) + "' "
            sQuery = sQuery + " AND durr_weibgu = '" + chkSqlText(jrR.Weibgu) + "' "
            sQuery = sQuery + " AND durr_chart = '" + chkSqlText(jrR.Chart) + "' "
            sQuery = sQuery + " AND durr_yuhyung = '" + chkSqlText(jrR.Yuhyung) + "' "
            sQuery = sQuery + " AND durr_jinchal = '" + chkSqlText(jrR.Jinchal) + "' "
            sQuery = sQuery + " AND durr_ymd = '" + chkSqlText(jrR.Ymd) + "' "
            sQuery = sQuery + " AND ( durr_ycode = '" + chkSqlText(yCode) + "' OR durr_dycode = '" + chkSqlText(yCode) + "' ) "

            ' Any row count above zero gives True, and a failed query gives False, so the caller
            ' cannot tell "none" from an error.
            Dim nTable As DataTable = My_SELECT(myCon, sQuery, WSREC.DBDir)
            If nTable.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ErrLog2(ex.Message, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Adds one note to cgR for each durreasonlist row of the record and drug ysCode that has a
    ''' non-empty cspcode and a dc other than '1'. The rows are read from the "cs2002" database.
    ''' </summary>
    Private Function durReasonChamgoAdd2(ByRef odeR As DBEntri,
                            ByVal jrR As jrRecord, ByRef cgR() As chamgoRecord,
                            ByVal ysCode As String, ByVal JyDup As Integer, ByVal jKey As String, ByVal yCode As String, ByVal ysMyung As String, Optional ByVal outTrue As Boolean = False, Optional ByVal Gyobu As String = "") As Boolean

        Dim nQuery As String = ""

        Try
            nQuery = String.Format(" SELECT * FROM durreasonlist " & vbCrLf &
                                    "        WHERE drl_saup = '{0}'" & vbCrLf &
                                    "        AND drl_weibgu = '{1}'" & vbCrLf &
                                    "        AND drl_chart = '{2}'" & vbCrLf &
                                    "        AND drl_yuhyung = '{3}'" & vbCrLf &
                                    "        AND drl_jinchal = '{4}'" & vbCrLf &
                                    "        AND drl_ymd = '{5}'" & vbCrLf &
                                    "        AND drl_yscode = '{6}'" & vbCrLf &
                                    "        AND drl_cspcode <> ''" & vbCrLf &
                                    "        AND drl_dc <> '1' ",
                                    chkSqlText(jrR.Saup), chkSqlText(jrR.Weibgu), chkSqlText(jrR.Chart), chkSqlText(jrR.Yuhyung), chkSqlText(jrR.Jinchal),
                                    chkSqlText(jrR.Ymd), chkSqlText(ysCode))

            Dim qList As IEnumerable(Of DurReasonList) = DpQuery(Of DurReasonList)(myCon, nQuery, Nothing, "cs2002")
            If qList.Count < 1 Then
                Return False
            End If

            Dim sSpCode As String
            Dim sCreason As String

            For Each q In qList
                sSpCode = Trim(q.Cspcode)
                sCreason = Trim(q.Creason)

                ' In "S" mode, three codes get the drug code, name and a fixed label placed before
                ' the reason: yCode "A1", ysMyung "X" and JT011 give "A1 X,<label>,<reason>".
                ' Other codes keep the bare reason.
                If UCase(odeR.dbSde) = "S" Then
                    Select Case UCase(sSpCode)
                        Case "JT011" : sCreason = yCode + " " + ysMyung + "," + "병용/연령금기약제 처방사유," + sCreason
                        Case "MT024" : sCreason = yCode + " " + ysMyung + "," + "임부금기약제 처방사유," + sCreason
                        ' A JT010 row is dropped entirely for weibgu "1", but only in "S" mode; in
                        ' any other mode it is added unchanged.
                        Case "JT010" : If Trim(jrR.Weibgu) = "1" Then Continue For
                            sCreason = yCode + " " + ysMyung + "," + "저함량배수처방 처방사유," + sCreason
                    End Select
                End If

                ' outTrue picks note type "3" and passes Gyobu; otherwise the note uses type "2"
                ' with an empty Gyobu. Both carry jKey.
                If outTrue Then
                    chamgoAdd(cgR, sCreason, jrR.Ymd, "3", sSpCode, jKey, 0, Gyobu, False, 0, False)
                Else
                    chamgoAdd(cgR, sCreason, jrR.Ymd, "2", sSpCode, jKey, 0, "", False, 0, False)
                End If
            Next

            ' True means rows were found, even if every row was skipped by the JT010 rule.
            Return True

        Catch ex As Exception
            Dim newEx As New Exception("에러내용 : " & ex.StackTrace & vbCrLf & "쿼리 : " & nQuery)
            Ref.CspLogs.LoggingErrorAsync(newEx)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Checks whether a reason row exists for one specific cspcode and hands back the first row's
    ''' trimmed reason through durReason. When nothing matches, durReason keeps the value the caller
    ''' passed in.
    ''' </summary>
    Private Function durReasonChamgoExist(ByVal jrR As jrRecord, ByRef cgR() As chamgoRecord,
                        ByVal ysCode As String, ByVal JyDup As Integer, ByVal jKey As String,
                        ByVal yCode As String, ByVal ysMyung As String,
                        ByVal spCode As String, Optional ByRef durReason As String = "") As Boolean
        Dim nQuery As String
        Dim nTable As DataTable
        Dim durReasonExist As Boolean = False

        Try
            nQuery = " SELECT * FROM durreasonlist "
            nQuery = nQuery + " WHERE drl_saup = '" + chkSqlText(jrR.Saup) + "' "
            nQuery = nQuery + " AND drl_weibgu = '" + chkSqlText(jrR.Weibgu) + "' "
            nQuery = nQuery + " AND drl_chart = '" + chkSqlText(jrR.Chart) + "' "
            nQuery = nQuery + " AND drl_yuhyung = '" + chkSqlText(jrR.Yuhyung) + "' "
            nQuery = nQuery + " AND drl_jinchal = '" + chkSqlText(jrR.Jinchal) + "' "
            nQuery = nQuery + " AND drl_ymd = '" + chkSqlText(jrR.Ymd) + "' "
            nQuery = nQuery + " AND drl_yscode = '" + chkSqlText(ysCode) + "' "
            nQuery = nQuery + " AND drl_cspcode = '" + chkSqlText(spCode) + "' "
            nQuery = nQuery + " AND drl_dc <> '1' "

            nTable = My_SELECT(myCon, nQuery, WSREC.DBDir)

            ' Only the first row is read; this query has no ORDER BY, so with several matches the
            ' chosen row depends on the database.
            If nTable.Rows.Count > 0 Then
                durReason = Trim(nTable.Rows(0)("drl_creason") & "")
                durReasonExist = True
            End If

            nTable.Dispose()
            nTable = Nothing

            Return durReasonExist

        Catch ex As Exception
            ErrLog2(ex.Message, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True when tbjbd52 has an active ('A') row that maps yCode as the low-strength code
    ''' at a unit count equal to hToyak and is valid on Ymd.
    ''' </summary>
    Function DoublePresCheck(ByVal yCode As String, ByVal Ymd As String, ByVal hToyak As Double) As Boolean

        Try
            Dim nQuery As String = " SELECT high_iqty_medc_cd FROM tbjbd52 "
            nQuery = nQuery + " WHERE low_iqty_medc_cd = '" + chkSqlText(yCode) + "' "
            ' hToyak is inserted as text through & with no quotes, so a value of 2 becomes
            ' "unit_cnt = 2".
            nQuery = nQuery + " AND unit_cnt = " & hToyak & " "
            nQuery = nQuery + " AND adpt_stat_type = 'A' "
            ' BETWEEN includes both ends, so a row whose adpt_to_dt equals Ymd still matches.
            nQuery = nQuery + " AND '" + chkSqlText(Ymd) + "' BETWEEN adpt_fr_dt AND adpt_to_dt "
            nQuery = nQuery + " ORDER BY adpt_fr_dt DESC "

            Dim nTable As DataTable = My_SELECT(myCon, nQuery, WSREC.DBDir)

            If nTable.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ErrLog2(ex.Message, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Nothing becomes "" before escaping; MySqlHelper.EscapeString prepares the text to sit inside
    ''' a single-quoted MySQL literal.
    ''' </summary>
    Private Function chkSqlText(ByVal value As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' DataColumn filter expressions escape a quote by doubling it, so O'Neil becomes O''Neil.
    ''' Nothing becomes "".
    ''' </summary>
    Private Function chkFilterText(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

End Module
