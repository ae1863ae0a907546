' Walks the treatment records and handles only those whose inOut is "Z". For each one it assigns a
' running sequence number, appends reference entries to cgR from the record's codes, the claim
' fields in giR, the flags in ayR and the settings in odeR, and edits some of the record's own
' fields in place. It then builds a gnRecord from the edited record and queues the string from
' getGnInsert. After the loop, all queued strings go in a single excecutSqlList call, together
' with the table name from getGnBase and odeR.dbGDbName.
Imports cspCalculateStructure
Imports cspModCommon

Partial Module modCheck
    ''' <summary>
    ''' cgR is the shared entry array that every helper below appends to. The trR array is passed by
    ''' value, but edits made through With trR(i) still land in the caller's elements. The two
    ''' optional strings only gate the wJX999 entry in the non-"H" branch.
    ''' </summary>
    Private Sub gnTableInsert(ByRef odeR As DBEntri, trR() As clsCalculateStructure.treatmentRecord, giR As clsCalculateStructure.giRecord, ByRef cgR() As clsCalculateStructure.chamgoRecord, Sw1 As String, ayR As clsCalculateStructure.ayRecord,
                              Optional Ibymd As String = "", Optional wdrgFirstImjongDate As String = "")
        Dim i As Integer = 0
        Dim ccgi As Integer = 0
        Dim j As Double
        Dim Buf As String = ""
        Dim k As Integer = 0
        Dim gnR As New clsCalculateStructure.gnRecord
        Dim suRow As Integer = 0
        Dim sqls As New List(Of String)
        ' The table name is resolved once before the loop and used only in the final
        ' excecutSqlList call.
        Dim strGnTableName As String = getGnBase(odeR.dbGFile)
        '전문 순번 구하기
        ccgi = 0
        ' Element 0 is never read. An array whose upper bound is 0 adds no entries and passes an
        ' empty list at the end.
        For i = 1 To UBound(trR)
            With trR(i)
                ' ccgi increases only for "Z" records. For inOut values Z, A, Z in records 1 to 3,
                ' the two kept records get sequence numbers 1 and 2, and every entry and row for a
                ' record carries its number.
                If Trim(.inOut) <> "Z" Then Continue For
                ccgi = ccgi + 1
                ' For claim type "08", Symd is rebuilt from characters 5 to 8 of Fymd and of Lymd.
                ' For example, Fymd "12345678" and Lymd "87654321" give "56784321".
                If Trim(giR.Yuhyung) = "08" Then .Symd = Mid(.Fymd, 5, 4) + Mid(.Lymd, 5, 4)
                ' Each non-blank field from here to JT001 becomes its own entry, using the field
                ' name as the code, spGubun "2", and the record's Key and ccgi.
                If Trim(.JS005) <> "" Then gnChamgoAdd(cgR, .JS005, .Ymd, "2", "JS005", .Key, ccgi, False, "")
                If Trim(.JS006) <> "" Then gnChamgoAdd(cgR, .JS006, .Ymd, "2", "JS006", .Key, ccgi, False, "")
                If Trim(.JS007) <> "" Then gnChamgoAdd(cgR, .JS007, .Ymd, "2", "JS007", .Key, ccgi, False, "")
                If Trim(.JS008) <> "" Then gnChamgoAdd(cgR, .JS008, .Ymd, "2", "JS008", .Key, ccgi, False, "")
                If Trim(.JT019) <> "" Then gnChamgoAdd(cgR, .JT019, .Ymd, "2", "JT019", .Key, ccgi, False, "")
                If Trim(.JT020) <> "" Then gnChamgoAdd(cgR, .JT020, .Ymd, "2", "JT020", .Key, ccgi, False, "")

                If Trim(.JT001) <> "" Then gnChamgoAdd(cgR, .JT001, .Ymd, "2", "JT001", .Key, ccgi, False, "")
                ''  한방처방
                If UCase(odeR.dbYh) = "H" Then
                    ' Yakgu "2" is left out here because Junyong for that case is added further
                    ' down with its own code. Allowing it here would add Junyong twice.
                    If Trim(.Yakgu) <> "2" And Trim(.Junyong) <> "" Then
                        ' dbYm is compared as text, which follows month order only while both
                        ' sides are six-digit year-month strings. The later threshold is tested
                        ' first, so months past it never reach the narrower ElseIf.
                        If Trim(giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201405" Then
                            ' The two trimmed codes are joined: ohCode "03" with omCode "41" gives
                            ' "0341", which selects code JJ003.
                            Select Case Trim(.ohCode) & Trim(.omCode)
                                Case "0340"
                                    Buf = Trim(.Junyong)
                                    ' With dbSde "S" the entry text becomes yCode, name, a label
                                    ' and Junyong joined by commas. Otherwise it is Junyong alone.
                                    ' Every branch below follows this pattern.
                                    If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",첩약명," & Trim(.Junyong)
                                    chamgoAdd(cgR, Buf, .Ymd, "2", "JJ002", .Key, ccgi, "", False, 0, False)
                                Case "0341"
                                    Buf = Trim(.Junyong)
                                    If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",생약제제," & Trim(.Junyong)
                                    chamgoAdd(cgR, Buf, .Ymd, "2", "JJ003", .Key, ccgi, "", False, 0, False)
                                Case "0452"
                                    Buf = Trim(.Junyong)
                                    If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",약침술명," & Trim(.Junyong)
                                    chamgoAdd(cgR, Buf, .Ymd, "2", "JJ002", .Key, ccgi, "", False, 0, False)
                                Case "0612"
                                    Buf = Trim(.Junyong)
                                    If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",한방물리치료," & Trim(.Junyong)
                                    chamgoAdd(cgR, Buf, .Ymd, "2", "JJ002", .Key, ccgi, "", False, 0, False)
                                Case Else
                                    Buf = Trim(.Junyong)
                                    If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",준용명," & Trim(.Junyong)
                                    chamgoAdd(cgR, Buf, .Ymd, "2", "JS009", .Key, ccgi, "", False, 0, False)
                            End Select
                        ElseIf Trim(giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307" And Trim(.ohCode) = "03" And (Trim(.omCode) = "40" Or Trim(.omCode) = "41") Then
                            ' The ElseIf above already limits ohCode to "03" and omCode to "40" or
                            ' "41", so only those two cases are selected here.
                            Select Case Trim(.omCode)
                                Case "40"
                                    Buf = Trim(.Junyong)
                                    If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",한방첩약명," & Trim(.Junyong)
                                    chamgoAdd(cgR, Buf, .Ymd, "2", "JS009", .Key, ccgi, "", False, 0, False)
                                Case "41"
                                    Buf = Trim(.Junyong)
                                    If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",한방생약제제명," & Trim(.Junyong)
                                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                                Case Else
                                    Buf = Trim(.Junyong)
                                    If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",준용명," & Trim(.Junyong)
                                    chamgoAdd(cgR, Buf, .Ymd, "2", "JS009", .Key, ccgi, "", False, 0, False)
                            End Select
                        Else
                            Buf = Trim(.Junyong)
                            If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",준용명," & Trim(.Junyong)
                            chamgoAdd(cgR, Buf, .Ymd, "2", "JS009", .Key, ccgi, "", False, 0, False)
                        End If

                    End If
                    ' Only ohCode "04" adds hyCodes entries, one per element from index 1, and
                    ' only when hyCode is non-blank.
                    If Trim(.ohCode) = "04" Then '침구처방
                        If Trim(.hyCode) <> "" Then
                            For k = 1 To UBound(.hyCodes)
                                If UCase(odeR.dbSde) = "S" Then
                                    Buf = .yCode & " " & Trim(.ysMyung) & ",혈명코드," & Trim(.hyCodes(k))
                                Else
                                    Buf = Trim(.hyCodes(k))
                                End If
                                chamgoAdd(cgR, Buf, .Ymd, "2", "JS011", .Key, ccgi, "", False, 0, False)
                            Next
                        End If
                    End If

                    ' JJ007 is added only for claim type "07"; other claim types skip it even when
                    ' the field is filled.
                    If Trim(giR.Yuhyung) = "07" AndAlso Trim(.JJ007) <> "" Then gnChamgoAdd(cgR, .JJ007, .Ymd, "2", "JJ007", .Key, ccgi, False, "")
                    ' Danga is negated in place, so running this code twice on the same record
                    ' would restore the original sign. The Sw1 step further down can still zero
                    ' it.
                    If Trim(.hCode) = "03" AndAlso Trim(.Yakgu) = "3" AndAlso UCase(.Basis) = "S" Then .Danga = -.Danga     ''한방 100% 부담 환자
                Else ''양방
                    ' The Wecode must be numeric and dbSde must not be "S". When Weibgu is "1",
                    ' only Wecode "99" passes, so "12" is rejected while "99" is accepted.
                    If Trim(.Wecode) <> "" And IsNumeric(.Wecode) And UCase(odeR.dbSde) <> "S" And Not (Trim(giR.Weibgu) = "1" And Trim(.Wecode) <> "99") Then
                        chamgoAdd(cgR, .Wecode, .Ymd, "2", "JS002", .Key, ccgi, "", False, 0, False)
                    End If

                    ' Both optional values go through myVal and are formatted as nnnn-nn-nn.
                    ' IsDate must accept both results before wJX999 is added.
                    If Trim(.wJX999) <> "" And IsDate(Format(myVal(wdrgFirstImjongDate), "0000-00-00")) And IsDate(Format(myVal(Ibymd), "0000-00-00")) Then
                        gnChamgoAdd(cgR, .wJX999, .Ymd, "2", "JX999", .Key, ccgi, False, "")
                    End If

                    ' JT007 is added only when the JT007Auto flag is set, not merely when the
                    ' field is filled.
                    If .JT007Auto And Trim(.JT007) <> "" Then gnChamgoAdd(cgR, .JT007, .Ymd, "2", "JT007", .Key, ccgi, False, "")
                    ' This fixed text entry is added only for the six listed yCodes, and only when
                    ' infectSupervision is "1".
                    If Trim(.infectSupervision) = "1" Then
                        Select Case UCase(.yCode)
                            Case "AH010", "AH020", "AH030", "AH067", "AH068", "AH069"
                                gnChamgoAdd(cgR, "폐쇄병동입원", .Ymd, "2", "JX999", .Key, ccgi, False, "")
                        End Select
                    End If
                End If

                ' This covers the Yakgu "2" records skipped earlier in the "H" branch, and it
                ' applies whatever dbYh is. yCode "SSSSSS" under claim type "07" at or after the
                ' threshold month gets JJ004; everything else gets JS009.
                If Trim(.Yakgu) = "2" And Trim(.Junyong) <> "" Then
                    If Trim(giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307" And UCase(.yCode) = "SSSSSS" Then
                        Buf = Trim(.Junyong)
                        If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",신의료기술등 급여결정신청건," & Trim(.Junyong)
                        chamgoAdd(cgR, Buf, .Ymd, "2", "JJ004", .Key, ccgi, "", False, 0, False)
                    Else
                        Buf = Trim(.Junyong)
                        If UCase(odeR.dbSde) = "S" Then Buf = .yCode & " " & Trim(.ysMyung) & ",준용명," & Trim(.Junyong)
                        chamgoAdd(cgR, Buf, .Ymd, "2", "JS009", .Key, ccgi, "", False, 0, False)
                    End If
                End If

                '20181120 bedgubun추가
                If Trim(.Fymd) >= "20190101" And Trim(giR.Weibgu) = "1" And UCase(WKSREC(giR.Saup).kSetup4) = "Y" And Trim(.hCode) = "02" And (Trim(.omCode) = "40" Or Trim(.omCode) = "41") Then
                    ' bedGubun values 1 to 5 are kept as numbers, and any other value, blank
                    ' included, becomes 6. For example, bedGubun "3" gives Fymd/Lymd/3.
                    Select Case Val(.bedGubun)
                        Case "1", "2", "3", "4", "5"
                            Buf = .Fymd & "/" & .Lymd & "/" & Val(.bedGubun)
                        Case Else
                            Buf = .Fymd & "/" & .Lymd & "/" & "6"
                    End Select
                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                End If

                If Trim(giR.Yuhyung) = "07" And Trim(.ohCode) = "02" And Trim(.Yakgu) >= "1" Then
                    ' Buf is reset on each pass so an earlier row cannot leak into a skipped one.
                    ' Text is built only when bedGubun is "2" or "3" and the reason is M, E or W.
                    ' M also appends bedReasonText, and any other combination leaves Buf blank so
                    ' no entry is added.
                    For suRow = 1 To UBound(.jj006R)
                        Buf = ""
                        Select Case Trim(.bedGubun)
                            Case "2", "3"
                                ' M- 기관장 판단 1:  E- 거주지 편위 2:  W- 거주지 편위(병원내) 
                                Select Case UCase(.jj006R(suRow).bedReason)
                                    Case "M"
                                        Buf = UCase(.jj006R(suRow).bedReason) & "/" & .jj006R(suRow).Symd & "/" & .jj006R(suRow).Eymd & "/" & .jj006R(suRow).bedReasonText
                                    Case "E", "W"
                                        Buf = UCase(.jj006R(suRow).bedReason) & "/" & .jj006R(suRow).Symd & "/" & .jj006R(suRow).Eymd
                                End Select
                        End Select

                        If Trim(Buf) <> "" Then chamgoAdd(cgR, Buf, .Ymd, "2", "JJ006", .Key, ccgi, "", False, 0, False)
                    Next
                End If

                ' The Sw1 test passes when Sw1 is anything but "Y", or when it is "Y" and dbDRGNew
                ' is True.
                If Trim(giR.Yuhyung) <> "07" And (UCase(Sw1) <> "Y" Or (UCase(Sw1) = "Y" And odeR.dbDRGNew = True)) And Trim(.ohCode) = "02" And Trim(.omCode) = "16" Then
                    Buf = .Fymd & "/" & .Lymd
                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                End If

                '20210706 PCR검사 추가
                If Trim(giR.Weibgu) = "1" And Trim(giR.Yuhyung) <= "05" And Left(.yCode, 7) = "D658404" And UCase(.Gu) = "A" Then          'pcr 검사 extra code
                    ' The two conditions add the same text, and ElseIf keeps a record that meets
                    ' both from getting it twice. The first matches on the yCode prefix and Gu
                    ' "A"; the second matches on date, claim type and codes.
                    Buf = "무증상자입원"
                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                ElseIf Trim(giR.Weibgu) = "1" And Trim(.Ymd) >= "20210430" And (Trim(giR.Yuhyung) = "04" Or Trim(giR.Yuhyung) = "05") And Trim(.ohCode) = "09" And Trim(.omCode) = "16" Then
                    Buf = "무증상자입원"
                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                End If

                '20200317 장종류에 따른 약침
                If Trim(giR.Weibgu) = "1" And Trim(.ohCode) = "01" And Trim(.omCode) = "75" Then
                    ' For Weibgu "1" with codes 01/75, the entry holds the record's first and last
                    ' dates joined by a slash.
                    Buf = .Fymd & "/" & .Lymd
                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                End If

                ' 20230308 코로나 재택치료 관리료 관련 
                If Trim(giR.Weibgu) = "2" And UCase(ayR.coronaHomeTherapy) = "Y" And UCase(ayR.testWorkStatus) = "Y" And (Trim(ayR.coronaHomeTheapyIndex) = "8" Or Trim(ayR.coronaHomeTheapyIndex) = "9") _
                    And Trim(.ohCode) = "01" And (Trim(.omCode) = "10" Or Trim(.omCode) = "20") Then
                    ' Every condition on ayR must hold, and the record's codes must be 01 with
                    ' omCode 10 or 20.
                    Buf = "H/전화상담처방"
                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                End If
                Select Case Trim(.ohCode)
                    Case Is = "01"
                        Select Case Trim(.omCode)
                            Case "77"
                                If Trim(giR.Weibgu) = "1" Then
                                    Select Case Trim(.yCode)
                                        Case "AH053", "AH054", "AH058", "AH059",
                                            "AH075", "AH076", "AH077",
                                            "AH131", "AH132", "AH133", "AH134", "AH135", "AH136", "AH137",
                                            "AH161", "AH162", "AH163", "AH164", "AH165", "AH166",
                                            "AH171", "AH172", "AH173", "AH174", "AH175", "AH176"
                                            ' For omCode "77", Changeymd is added only with Weibgu
                                            ' "1" and one of the listed yCodes. For "78" it is
                                            ' always added.
                                            Buf = .Changeymd
                                            chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                                    End Select
                                End If
                            Case "78"
                                Buf = .Changeymd
                                chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                        End Select
                    Case Is = "02"
                        Select Case Trim(.omCode)
                            Case Is = "43"
                                ' Symd is overwritten with Fymd for 02/43, which replaces any
                                ' value set for claim type "08" at the start of the loop.
                                .Symd = .Fymd
                        End Select
                End Select

                ''05-25
                If Trim(.Amp) = "1" And .restIlto > 0 Then
                    ' The entry carries the remaining quantity after the equals sign, and is added
                    ' only when Amp is "1" and restIlto is above zero.
                    Buf = "잔량폐기=" & .restIlto
                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                End If


                ''메모로 추가함 2011-01-20
                If Trim(giR.Weibgu) = "1" And UCase(ayR.itVCode) = "Z002" And Trim(ayR.bsType) = "2" And Trim(.hCode) = "02" And (Trim(.omCode) = "40" Or Trim(.omCode) = "41") Then
                    Buf = "이동형음압기"
                    ' This fixed-text entry needs Weibgu "1", ayR.itVCode "Z002", ayR.bsType "2",
                    ' hCode "02" and omCode "40" or "41".
                    chamgoAdd(cgR, Buf, .Ymd, "2", "JX999", .Key, ccgi, "", False, 0, False)
                End If

                '20230106 일차의료만성질환관리제도
                If (UCase(ayR.일차의료만성질환) = "Y" AndAlso Trim(.일차의료만성질환) = "Y") Then
                    ' The entry text is the record's own flag value, which the condition fixes at
                    ' "Y".
                    chamgoAdd(cgR, .일차의료만성질환, .Ymd, "2", "JT040", .Key, ccgi, "", False, 0, False)
                End If

                Select Case Trim(.covMedType)
                    Case "1"
                        ' These two entries use spGubun "1", an empty key and sequence 0, so they
                        ' are not tied to this record's Key or ccgi.
                        chamgoAdd(cgR, "경구치료제", .Ymd, "1", "MX999", "", 0, "", False, 0, False)
                    Case "2"
                        chamgoAdd(cgR, "주사치료제", .Ymd, "1", "MX999", "", 0, "", False, 0, False)
                End Select
                If Trim(.Yakgu) <> "0" Then
                    ' chamgoRecordLinCheck runs after this record's generated entries. The stored
                    ' .cgR and .bgR entries added below come after the call.
                    chamgoRecordLinCheck(cgR, "2", .Key, ccgi, .Fymd, .Lymd)
                End If
                ' j takes Kumak1 when Gasan is "1" and Kumak2 when Gasan is "2"; any other Gasan
                ' leaves it at 0.
                j = 0
                If Trim(.Gasan) = "1" Then
                    j = .Kumak1
                ElseIf Trim(.Gasan) = "2" Then
                    j = .Kumak2
                End If
                If UCase(Trim(Sw1)) = "Y" Then
                    ' With Sw1 "Y" and a month before the threshold, the amounts and j are zeroed,
                    ' so Kumak ends up 0 as well.
                    If Trim(odeR.dbYm) < "201207" Then
                        .Danga = 0
                        .Kumak1 = 0
                        .Kumak2 = 0
                        j = 0
                    End If
                End If
                .yCode = UCase(.yCode)
                ' The name and Junyong pass through HLeft with limits 80 and 140 and then GetStr.
                ' This happens before gnStructureSetting reads the record, so the row gets the
                ' processed text.
                .ysMyung = GetStr(HLeft(.ysMyung, 80, False), 0)
                .Junyong = GetStr(HLeft(.Junyong, 140, False), 0)
                .Kumak = j

                '20160128 종별 비급여 추가 관련 
                If Trim(.Yakgu) > "0" Then
                    ' Stored entries are copied from index 1 and keep their own spGubun, spCode
                    ' and Seq, but take this record's Key and ccgi.
                    If UBound(.cgR) > 0 Then
                        For k = 1 To UBound(.cgR)
                            chamgoAdd(cgR, .cgR(k).Chamgo, .Ymd, .cgR(k).spGubun, .cgR(k).spCode, .Key, ccgi, "", False, .cgR(k).Seq, False)
                        Next k
                    End If
                    '20230307
                    If UBound(.bgR) > 0 Then
                        For k = 1 To UBound(.bgR)
                            ' Only spCode "JX999", in any case, appends /bedGubun, so Symd/Eymd
                            ' becomes Symd/Eymd/bedGubun.
                            Buf = .bgR(k).Symd & "/" & .bgR(k).Eymd & IIf(UCase(.bgR(k).spCode) = "JX999", "/" & .bgR(k).bedGubun, "")
                            chamgoAdd(cgR, Buf, .Ymd, "2", .bgR(k).spCode, .Key, ccgi, "", False, 0, False)
                        Next k
                    End If
                End If
                ' The row is built from the edited element and its sequence number, so every
                ' change made above reaches the insert.
                gnR = gnStructureSetting(trR(i), giR, ccgi)
                sqls.Add(getGnInsert(gnR))
            End With
        Next
        ' Nothing is executed until every record has been processed, and all rows go in this one
        ' call.
        excecutSqlList(strGnTableName, sqls, odeR.dbGDbName)
    End Sub
End Module
