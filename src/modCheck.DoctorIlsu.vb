' Helper routines for modCheck that fill per-patient records, keep 1-based record arrays free of
' duplicates, choose the monthly table names, and read stay and list data from the database. The
' main chain is doctorTermCheck. It walks bsh rows backwards from itR.Teymd and hands each span to
' doctorTableCheck, which splits it against doctor table rows. diRecordAdd then totals the days
' per Jinchal and Meonheo pair, and doctorTermCheck keeps the pair with the most days. The arrays
' here share a convention: slot 0 exists but these routines never read it, so UBound gives the
' count. Dates travel as yyyyMMdd strings, compared as text and turned into dashed form with
' Format "0000-00-00" before date arithmetic.
Imports cspCalculateStructure
Imports cspModCommon
Imports MySql.Data.MySqlClient

Partial Module modCheck

    ''' <summary>
    ''' Fills a patient info record from the subject list record (Saup, Weibgu, Chart, Yuhyung) and
    ''' the wjt record (personal fields), clearing Jinchal. Age is the leading three characters of
    ''' NaiGaesan's result for the subject start date and Jumin, read by Val, so parsing stops at
    ''' the first non-numeric character.
    ''' </summary>
    Private Sub apiRecordSetting(ByRef apiR As clsCalculateStructure.accountPatientInfoRecord, wjR As clsCalculateStructure.wjtRecord,
                            cclR As clsCalculateStructure.checkSubjectListRecord)
        apiR.Saup = cclR.Saup
        apiR.Weibgu = cclR.Weibgu
        apiR.Chart = cclR.Chart
        apiR.Yuhyung = cclR.Yuhyung
        apiR.Jinchal = ""
        apiR.Suname = wjR.Suname
        apiR.Sex = wjR.Sex
        apiR.Age = Val(Left$(NaiGaesan(cclR.Symd, wjR.Jumin), 3))
        apiR.birthDay = wjR.BirthDay
        apiR.Jumin = wjR.Jumin
    End Sub
    ''' <summary>
    ''' Appends a Kwamok entry only when no existing entry matches it after trimming; an existing
    ''' match keeps its original Ymd. dkR must already be dimensioned because UBound is read before
    ''' any ReDim, and the scan starts at 1, so slot 0 is never compared.
    ''' </summary>
    Private Sub dateKwamokRecordSetting(ByRef dkR() As dateKwamokRecord, Kwamok As String, Ymd As TriState)
        Dim i As Integer
        Dim j As Integer
        Dim iFndField As Boolean
        iFndField = False
        j = UBound(dkR)
        For i = 1 To j
            If Trim$(dkR(i).Kwamok) = Trim$(Kwamok) Then
                iFndField = True
                Exit For
            End If
        Next i

        If Not iFndField Then
            j = j + 1
            ReDim Preserve dkR(j)
            dkR(j).Initialize()
            With dkR(j)
                .Kwamok = Kwamok
                .Ymd = Ymd
            End With
        End If


    End Sub
    ''' <summary>
    ''' Merges docR into docsR keyed on trimmed Jinchal and Meonheo. On a match the days are added
    ''' and Symd takes the incoming start, while Eymd and docKind stay as first stored; otherwise
    ''' docR is appended at UBound+1. For example, two 5-day spans for the same pair become one
    ''' entry with Ilsu 10.
    ''' </summary>
    Private Sub diRecordAdd(ByRef docsR() As doctorIlsuRecord, docR As doctorIlsuRecord)
        Dim i As Integer
        Dim j As Integer
        Dim iFndField As Boolean
        j = UBound(docsR)
        iFndField = False

        For i = 1 To j
            With docsR(i)
                If Trim$(.Jinchal) = Trim$(docR.Jinchal) And
                   Trim$(.Meonheo) = Trim$(docR.Meonheo) Then
                    iFndField = True
                    .Ilsu = .Ilsu + docR.Ilsu
                    .Symd = docR.Symd
                End If
                If iFndField Then Exit For
            End With
        Next i

        If Not iFndField Then
            j = j + 1
            ReDim Preserve docsR(j)
            docsR(j) = docR
        End If
    End Sub

    ''' <summary>
    ''' Splits docR's period against doctor table rows for the same doctor code and passes each
    ''' piece to diRecordAdd. Rows must start strictly after docR.Symd and no later than docR.Eymd;
    ''' with none, docR is added unchanged. doc_next tracks the first day not yet credited.
    ''' </summary>
    Private Sub doctorTableCheck(ByRef docsR() As doctorIlsuRecord, docR As doctorIlsuRecord)
        Dim doc_rs As DataTable
        Dim doc_sys As String
        Dim docR2 As New doctorIlsuRecord
        Dim doc_ymd, doc_eymd As String
        Dim doc_next As String = docR.Symd
        doc_ymd = ""
        doc_eymd = ""
        ' Every value goes through SqlText and sits inside quotes; yyyyMMdd strings of equal width
        ' sort the same as text and as dates, so the range test can compare them as text.
        doc_sys = " SELECT * FROM doctor 
                WHERE doctor_code = '" & SqlText(docR.Jinchal) & "'
                AND doctor_ymd > '" & SqlText(docR.Symd) & "' 
                AND doctor_ymd <= '" & SqlText(docR.Eymd) & "'
                ORDER BY doctor_ymd ASC "

        doc_rs = My_SELECT(myCon, doc_sys, WSREC.DBDir)
        If doc_rs.Rows.Count < 1 Then
            diRecordAdd(docsR, docR)
            doc_rs.Dispose()
            doc_rs = Nothing
            Exit Sub
        End If

        For Each mkRow As DataRow In doc_rs.Rows
            doc_ymd = Trim$(mkRow("doctor_ymd") & "")
            doc_eymd = Trim$(mkRow("doctor_jungji") & "")
            ' A blank or later stop date is capped at the period end, so a row never credits days
            ' past docR.Eymd.
            If Trim$(doc_eymd) = "" OrElse (Trim$(doc_eymd) <> "" AndAlso Trim$(doc_eymd) > docR.Eymd) Then
                doc_eymd = docR.Eymd
            End If

            ' The query only returns rows that start after docR.Symd, so a row also credits the
            ' uncovered span before its own start, from docR.Symd or the day after the previous
            ' row ends, to the incoming doctor code.
            ' For example, a period starting on day 1 with a row starting on day 10 gives a 9-day
            ' span.
            If Trim$(doc_ymd) > doc_next Then
                docR2.Initialize()
                docR2.Symd = doc_next
                ' Format with "0000-00-00" turns the eight digits into a dashed date string that
                ' DateAdd accepts; the result is the day before the row starts.
                docR2.Eymd = Format(DateAdd("d", -1, Format(Val(doc_ymd), "0000-00-00")), "yyyyMMdd")
                docR2.Jinchal = docR.Jinchal
                docR2.docKind = docR.docKind
                docR2.Meonheo = docR.Meonheo
                ' Ilsu counts both ends: day 1 to day 9 gives DateDiff 8 plus 1, so 9 days.
                docR2.Ilsu = DateDiff("d", Format(myVal(docR2.Symd), "0000-00-00"),
                               Format(myVal(docR2.Eymd), "0000-00-00")) + 1
                diRecordAdd(docsR, docR2)
            End If
            ' The row's own span gets the row's kind and Meonheo but keeps the incoming doctor
            ' code. For example, a period from day 1 to day 30 with a row from day 10 stopping day
            ' 20 credits days 1 to 9 (9 days) to the incoming Meonheo, then days 10 to 20 (11
            ' days) to the row's, and doc_next moves to day 21.
            docR2.Initialize()
            docR2.Symd = doc_ymd
            docR2.Eymd = doc_eymd
            docR2.Jinchal = docR.Jinchal
            docR2.docKind = Trim$(mkRow("doctor_kind") & "")
            docR2.Meonheo = Trim$(mkRow("doctor_meonheo") & "")
            docR2.Ilsu = DateDiff("d", Format(myVal(docR2.Symd), "0000-00-00"),
                               Format(myVal(docR2.Eymd), "0000-00-00")) + 1
            diRecordAdd(docsR, docR2)
            ' doc_next only moves forward, so an overlapping row that ends earlier cannot reopen
            ' days already credited.
            Dim doc_after As String = Format(DateAdd("d", 1, Format(Val(doc_eymd), "0000-00-00")), "yyyyMMdd")
            If doc_after > doc_next Then doc_next = doc_after

        Next

        doc_rs.Dispose()
        doc_rs = Nothing
    End Sub
    ''' <summary>
    ''' Decides which doctor a stay is attributed to and stores code, kind and Meonheo on itR. bsh
    ''' rows for the admission up to itR.Teymd are read newest first; each covers from its date to
    ''' the day before the next newer row starts, and the newest ends at Teymd. Returns an empty
    ''' string when no bsh row matches, otherwise the trimmed code of the entry with the most days.
    ''' </summary>
    Private Function doctorTermCheck(ByRef itR As clsCalculateStructure.ittRecord) As String
        Dim jbsh_rs As DataTable
        Dim docTermSys As String
        Dim doc_eymd As String
        Dim docR As New doctorIlsuRecord
        Dim doct() As doctorIlsuRecord = Nothing
        Dim j As Long
        Dim dIlsu As Long
        docTermSys = " SELECT * FROM bsh "
        docTermSys = docTermSys & " WHERE bsh_itauto = " & itR.itAuto & " "
        docTermSys = docTermSys & " AND bsh_chart = '" & SqlText(itR.Chart) & "' "
        docTermSys = docTermSys & " AND bsh_ibymd = '" & SqlText(itR.Ibymd) & "' "
        docTermSys = docTermSys & " AND bsh_ymd <= '" & SqlText(itR.Teymd) & "' "
        docTermSys = docTermSys & " ORDER BY bsh_ymd DESC "

        jbsh_rs = My_SELECT(myCon, docTermSys, WSREC.DBDir)
        If jbsh_rs.Rows.Count = 0 Then
            jbsh_rs = Nothing
            Return ""
        End If

        doc_eymd = itR.Teymd
        ' Creates slot 0 only, so UBound is 0 and diRecordAdd's first append lands at index 1.
        ReDim Preserve doct(0)
        For Each mkRow As DataRow In jbsh_rs.Rows
            docR.Initialize()
            docR.Symd = Trim$(mkRow("bsh_ymd") & "")
            docR.Eymd = doc_eymd
            Dim bJFlag As Boolean = False
            ' A row dated on or before Chungymd is clipped to start at Chungymd and ends the walk,
            ' since any older rows lie wholly before that date.
            If Trim$(docR.Symd) <= Trim$(itR.Chungymd) Then
                docR.Symd = Trim$(itR.Chungymd)
                bJFlag = True
            End If
            docR.Jinchal = Trim$(mkRow("bsh_jinchal") & "")
            JinchalCheck2(docR.Jinchal, docR.Symd, docR.docKind, docR.Meonheo, "", "")
            docR.Ilsu = DateDiff("d", Format(myVal(docR.Symd), "0000-00-00"),
                               Format(myVal(doc_eymd), "0000-00-00")) + 1
            doctorTableCheck(doct, docR)
            ' The next older row ends the day before this one starts. Example: with Teymd on day
            ' 30, rows dated day 20 and day 5, and Chungymd on day 10, the first span is day 20 to
            ' 30 (11 days). doc_eymd then becomes day 19, and the second row is clipped to day 10
            ' to 19 (10 days), which stops the loop.
            doc_eymd = Format(DateAdd("d", -1, Format(myVal(docR.Symd), "0000-00-00")), "yyyyMMdd")

            If bJFlag Then Exit For
        Next
        jbsh_rs = Nothing
        docR.Initialize()
        dIlsu = 0
        ' Strict > keeps the first entry on ties, and entries with zero or fewer days are never
        ' chosen; if nothing qualifies, itR receives the just-initialized docR.
        For j = 1 To UBound(doct)
            With doct(j)
                If .Ilsu > dIlsu Then
                    docR = doct(j)
                    dIlsu = .Ilsu
                End If
            End With
        Next j

        itR.docJinchal = docR.Jinchal
        itR.docKind = docR.docKind
        itR.docMeonheo = docR.Meonheo
        Return Trim$(docR.Jinchal)

    End Function
    ''' <summary>
    ''' Sets the six table names for month Ym on cclR and passes them to TableCreate with the chosen
    ''' database name and odeR.dbJDbName; the function always returns True.
    ''' </summary>
    Private Function jinryoTableSetting(ByRef odeR As modChunggu.DBEntri, ByRef cclR As clsCalculateStructure.checkSubjectListRecord, Ym As String) As Boolean
        Dim jDbN As String

        ' With Setup4 "Y" the c-prefixed names and the chung databases (hchung when dbYh is H) are
        ' used, and jnTable takes odeR.dbYm instead of Ym.
        If UCase(Trim$(WSREC.Setup4)) = "Y" Then
            If UCase(odeR.dbYh) = "H" Then
                jDbN = "hchung"
            Else
                jDbN = "chung"
            End If
            cclR.jrTable = "cjr" & Ym
            cclR.jcTable = "cjc" & Ym
            If UCase(WSREC.JungmyungPrt) = "Y" Then
                cclR.jsTable = "cjs" & Ym
            Else
                cclR.jsTable = "js" & Ym
            End If
            cclR.jyTable = "cjy" & Ym
            cclR.kbTable = "ckb" & Ym
            cclR.jnTable = "cjn" & odeR.dbYm
        Else
            If UCase(odeR.dbYh) = "H" Then
                jDbN = "hjinryo"
            Else
                jDbN = "jinryo"
            End If
            cclR.jrTable = "jr" & Ym
            cclR.jcTable = "jc" & Ym
            cclR.jsTable = "js" & Ym
            cclR.jyTable = "jy" & Ym
            ' In the jinryo branch, jy becomes ji only for Weibgu "1" with Setup204 "Y" and a dbYh
            ' other than H; And evaluates all three tests.
            If Trim$(odeR.dbWeibgu) = "1" And UCase(WSREC.Setup204) = "Y" And UCase(odeR.dbYh) <> "H" Then
                cclR.jyTable = "ji" & Ym
            End If
            cclR.kbTable = "kb" & Ym
            cclR.jnTable = "jn" & Ym
        End If

        TableCreate(myCon, jDbN, odeR.dbJDbName, {cclR.jrTable, cclR.jcTable, cclR.jsTable,
                                                  cclR.jyTable, cclR.kbTable, cclR.jnTable})

        Return True
    End Function

#Region "ich(입원시작정보) Get"
    ''' <summary>
    ''' Returns the day count from Startymd to the ich row's ch_endymd, both days included, so a
    ''' start on day 1 and an end on day 10 give 10. Returns 0 when no row matches, when the end
    ''' date is not a valid date, or when the query throws. In that last case the stack trace and
    ''' SQL are logged, and the logging call is not awaited.
    ''' </summary>
    Private Function IbwonTermSeek(Saup As String, Chart As String, Yuhyung As String, Ibymd As String, Startymd As String) As Long
        Dim sSql As String = ""
        Dim IbwonEnd As String
        Try
            sSql = " 
      SELECT ch_endymd FROM ich
      WHERE ch_saup = @Saup
      AND ch_chart = @Chart      
      AND ch_yuhyung = @Yuhyung      
      AND ch_ibymd = @Ibymd
      AND ch_startymd = @Startymd "
            ' Values are bound as named parameters from the anonymous object, whose property names
            ' match the @ placeholders.
            Dim item = DpQueryFirst(Of cspModels.Cs2002.Ich)(myCon, sSql,
                                                            New With {Saup, Chart, Yuhyung, Ibymd, Startymd},
                                                            "cs2002")
            If item Is Nothing Then Return 0

            IbwonEnd = Trim$(item.EndYmd)

            If Not IsDate(Format(myVal(IbwonEnd), "0000-00-00")) Then Return 0
            Return DateDiff("d", Format(myVal(Startymd), "0000-00-00"), Format(myVal(IbwonEnd), "0000-00-00")) + 1
        Catch ex As Exception
            Dim ex2 As New Exception("에러내용 : " & ex.StackTrace & vbCrLf & "쿼리 : " & sSql)
            Ref.CspLogs.LoggingErrorAsync(ex2)
            Return 0
        End Try
    End Function

#End Region

#Region "퇴원시 진료내역 구분"
    ''' <summary>
    ''' Returns the first jsR entry's skDRG, untrimmed as stored, when its trimmed value equals
    ''' trimmed sskDRG, or "0" when none matches; the scan starts at index 1.
    ''' </summary>
    Private Function skLDRGGubunSeek(jsR() As clsCalculateStructure.jsRecord, Symd As String, sskDRG As String) As String
        Dim i As Long
        skLDRGGubunSeek = "0"

        For i = 1 To UBound(jsR)
            With jsR(i)
                If Trim$(.skDRG) = Trim$(sskDRG) Then
                    skLDRGGubunSeek = .skDRG
                    Exit For
                End If
            End With
        Next i

    End Function
#End Region

#Region "PNELIST Read (insert/update 용)"
    ''' <summary>
    ''' Loads the pnelist row for the stay's chart, Yuhyung, admission date and Chungymd start,
    ''' ignoring rows with pne_dc '1'. Only the first returned row is read; each q column equal to 1
    ''' becomes "Y", anything else "N". When no row exists it returns False and leaves pneR just
    ''' initialized.
    ''' </summary>
    Private Function pneReadFromChart(itR As clsCalculateStructure.ittRecord, ByRef pneR As pneListRecord) As Boolean
        Dim ch_rs As DataTable
        Dim ch_sys As String

        pneR.Initialize()

        ch_sys = " SELECT * FROM pnelist "
        ch_sys = ch_sys & " WHERE pne_chart = '" & SqlText(itR.Chart) & "' "
        ch_sys = ch_sys & " AND pne_yuhyung = '" & SqlText(itR.Yuhyung) & "' "
        ch_sys = ch_sys & " AND pne_ibymd = '" & SqlText(itR.Ibymd) & "' "
        ch_sys = ch_sys & " AND pne_startymd = '" & SqlText(itR.Chungymd) & "' "
        ch_sys = ch_sys & " AND pne_dc <> '1' "
        ch_rs = My_SELECT(myCon, ch_sys, "")

        If ch_rs.Rows.Count = 0 Then
            ch_rs = Nothing
            Return False
        End If

        pneR.PNEYmd = Trim$(ch_rs.Rows(0)("pne_ymd") & "")

        If ch_rs.Rows(0)("pne_q1") = 1 Then
            pneR.Q1 = "Y"
        Else
            pneR.Q1 = "N"
        End If
        If ch_rs.Rows(0)("pne_q2") = 1 Then
            pneR.Q2 = "Y"
        Else
            pneR.Q2 = "N"
        End If
        If ch_rs.Rows(0)("pne_q3") = 1 Then
            pneR.Q3 = "Y"
        Else
            pneR.Q3 = "N"
        End If
        If ch_rs.Rows(0)("pne_q4") = 1 Then
            pneR.Q4 = "Y"
        Else
            pneR.Q4 = "N"
        End If
        If ch_rs.Rows(0)("pne_q5") = 1 Then
            pneR.Q5 = "Y"
        Else
            pneR.Q5 = "N"
        End If
        If ch_rs.Rows(0)("pne_q6") = 1 Then
            pneR.Q6 = "Y"
        Else
            pneR.Q6 = "N"
        End If

        ch_rs = Nothing

        Return True
    End Function
#End Region

#Region "SEPLIST Read (insert/update 용)"
    ''' <summary>
    ''' Same shape as pneReadFromChart for seplist, mapping sep_q1 and sep_q21 to sep_q24 to "Y" or
    ''' "N".
    ''' </summary>
    Private Function sepReadFromChart(itR As clsCalculateStructure.ittRecord, ByRef sepR As sepListRecord) As Boolean
        Dim ch_rs As DataTable
        Dim ch_sys As String

        sepR.Initialize()

        ch_sys = " SELECT * FROM seplist "
        ch_sys = ch_sys & " WHERE sep_chart = '" & SqlText(itR.Chart) & "' "
        ch_sys = ch_sys & " AND sep_yuhyung = '" & SqlText(itR.Yuhyung) & "' "
        ch_sys = ch_sys & " AND sep_ibymd = '" & SqlText(itR.Ibymd) & "' "
        ch_sys = ch_sys & " AND sep_startymd = '" & SqlText(itR.Chungymd) & "' "
        ch_sys = ch_sys & " AND sep_dc <> '1' "
        ch_rs = My_SELECT(myCon, ch_sys, "")

        If ch_rs.Rows.Count = 0 Then
            ch_rs = Nothing
            Return False
        End If

        sepR.SEPYmd = Trim$(ch_rs.Rows(0)("sep_ymd") & "")

        If ch_rs.Rows(0)("sep_q1") = 1 Then
            sepR.Q1 = "Y"
        Else
            sepR.Q1 = "N"
        End If
        If ch_rs.Rows(0)("sep_q21") = 1 Then
            sepR.Q21 = "Y"
        Else
            sepR.Q21 = "N"
        End If
        If ch_rs.Rows(0)("sep_q22") = 1 Then
            sepR.Q22 = "Y"
        Else
            sepR.Q22 = "N"
        End If
        If ch_rs.Rows(0)("sep_q23") = 1 Then
            sepR.Q23 = "Y"
        Else
            sepR.Q23 = "N"
        End If
        If ch_rs.Rows(0)("sep_q24") = 1 Then
            sepR.Q24 = "Y"
        Else
            sepR.Q24 = "N"
        End If

        ch_rs = Nothing

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Escapes a value through MySqlHelper.EscapeString for use inside single-quoted SQL literals,
    ''' turning Nothing into an empty string first.
    ''' </summary>
    Private Function SqlText(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

End Module
