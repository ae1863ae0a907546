' Builds the disease record list by turning each jsRecord into a diseaseRecord and passing only
' the records that clear a chain of filters to diseaseRecordAdd, in jsR order. When swR flags
' other therapy, only a Sanghae test applies. Otherwise the record date must equal Ymd. For Weibgu
' "2", each active swR program flag is paired with testWorkStatus to keep either the records
' carrying a given special code or Sanghae value, or the rest. jsR is passed by reference and can
' be changed in place when Weibgu is "1".
Option Strict Off
Option Explicit On
Imports cspDrawPrint.modNalsu
Imports cspModels.commonModels
Imports cspCalculateStructure.clsCalculateStructure

Partial Module modCheck

    '==========================================================================================================================
    'diseaseRecord 설정
    '==========================================================================================================================
    Private Function diseaseRecordSetting(ByRef dsR() As diseaseRecord, ByRef jsR() As jsRecord, swR As swRecord, Weibgu As String, Ymd As String, itR As ittRecord) As Boolean
        ' Set from 본인부담차등특정기호여부 only inside the 본인부담차등대상 branch, and reassigned before each use
        ' there.
        Dim isChadungKiho As Boolean = False

        ' Overwritten by dsSettingFromJs on every pass, and every change made to it happens before
        ' the record is added.
        Dim tempR As diseaseRecord

        ' Starts at index 1, so jsR(0) is never read. With an upper bound of 0 the loop body never
        ' runs and dsR is left as it was.
        For i = 1 To UBound(jsR)
            tempR = dsSettingFromJs(jsR(i), "0")

            ' Records with a blank skCode are dropped before any other filter is checked.
            If Trim(tempR.skCode) = "" Then Continue For

            ' Other-therapy mode ignores the date and every Weibgu rule. An otherStatus of 0 keeps
            ' records whose Sanghae is empty. An otherIndex of "1" keeps records with any
            ' non-empty Sanghae. Otherwise Sanghae must equal otherIndex, ignoring case; for
            ' example, with otherIndex "F", Sanghae "f" is kept and "" is skipped.
            If UCase(swR.otherTherapy) = "Y" Then
                If swR.otherStatus = 0 Then
                    If UCase(tempR.Sanghae) <> "" Then
                        Continue For
                    End If
                ElseIf Trim(swR.otherIndex) = "1" Then
                    If UCase(tempR.Sanghae) = "" Then
                        Continue For
                    End If
                Else
                    If UCase(tempR.Sanghae) <> UCase(swR.otherIndex) Then
                        Continue For
                    End If
                End If
            Else
                ' For Weibgu "1" with Jaboyn at or above "1" (a string comparison), a record not
                ' yet marked in Js10 whose start date sorts before Ymd is moved to Ymd in both
                ' tempR and jsR. It is then marked "1", so the caller sees the change and the
                ' record is not moved a second time. Because of this move, earlier records get
                ' past the date check below.
                If Trim(Weibgu) = "1" Then
                    If Trim(itR.Jaboyn) >= "1" Then
                        If Trim(jsR(i).Js10) <> "1" Then
                            If Trim(tempR.Symd) < Trim(Ymd) Then
                                '21.09.16 추가
                                tempR.Symd = Ymd
                                jsR(i).Symd = Ymd
                                '----------------------
                                jsR(i).Js10 = "1"
                            End If
                        End If
                    End If
                End If

                ' Every record that survives this line was dated Ymd, either originally or after
                ' the move above.
                If Trim(tempR.Symd) <> Trim(Ymd) Then
                    Continue For
                End If

                ' VB gives And priority over Or, so each clause reads as (status A And test) Or
                ' (status B And complement). Sw32 "Y" with FIRST keeps only F009/F010, and with
                ' LAST keeps everything else. Sw32 "S" with FIRST drops Sanghae "F", and with LAST
                ' keeps only "F". The other flags in this clause follow the same pattern with
                ' status Y/R. Flags combine as an Or of exclusions, so a record must satisfy every
                ' active flag.
                If Trim(Weibgu) = "2" Then
                    If (UCase(swR.Sw32) = "Y" And ((UCase(swR.testWorkStatus) = "FIRST" And UCase(tempR.specialCode) <> "F009" And UCase(tempR.specialCode) <> "F010") Or (UCase(swR.testWorkStatus) = "LAST" And (UCase(tempR.specialCode) = "F009" Or UCase(tempR.specialCode) = "F010")))) Or
                       (UCase(swR.Sw32) = "S" And (UCase(swR.testWorkStatus) = "FIRST" And UCase(tempR.Sanghae) = "F" Or (UCase(swR.testWorkStatus) = "LAST" And UCase(tempR.Sanghae) <> "F"))) Or
                       (UCase(swR.Sw33) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.specialCode) <> "F012" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.specialCode) = "F012"))) Or
                       (UCase(swR.Sw39) = "Y" And (UCase(swR.testWorkStatus) = "Y" And (UCase(tempR.specialCode) = "S003" Or UCase(tempR.specialCode) = "S008") Or (UCase(swR.testWorkStatus) = "R" And Not (UCase(tempR.specialCode) = "S003" Or UCase(tempR.specialCode) = "S008")))) Or
                       (UCase(swR.Sw39) = "S" And (UCase(swR.testWorkStatus) = "Y" And (UCase(tempR.specialCode) = "S002" Or UCase(tempR.specialCode) = "S029") Or (UCase(swR.testWorkStatus) = "R" And Not (UCase(tempR.specialCode) = "S002" Or UCase(tempR.specialCode) = "S029")))) Or
                       (UCase(swR.opTestWork) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.specialCode) = "S011" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.specialCode) <> "S011"))) Or
                       (UCase(swR.Sw52) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.specialCode) <> "F022" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.specialCode) = "F022"))) Then
                        Continue For
                    End If

                    ' With both chronic and voucher set, SECOND keeps only S012, LAST keeps only
                    ' S013, and any other status keeps everything except those two codes. GoTo
                    ' NextStep skips the single-flag branches; Continue For drops the record.
                    If UCase(swR.chronicTestWork) = "Y" And UCase(swR.voucherTestWork) = "Y" Then
                        Select Case UCase(swR.testWorkStatus)
                            Case "SECOND"
                                If UCase(tempR.specialCode) = "S012" Then GoTo NextStep
                                Continue For
                            Case "LAST"
                                If UCase(tempR.specialCode) = "S013" Then GoTo NextStep
                                Continue For
                            Case Else
                                If Not (UCase(tempR.specialCode) = "S012" Or UCase(tempR.specialCode) = "S013") Then GoTo NextStep
                                Continue For
                        End Select
                    ElseIf UCase(swR.chronicTestWork) = "Y" Then
                        ' With only the chronic flag set, LAST keeps only S012 and FIRST excludes
                        ' it. Other statuses pass unfiltered.
                        If UCase(swR.testWorkStatus) = "LAST" Then
                            If UCase(tempR.specialCode) <> "S012" Then Continue For
                        ElseIf UCase(swR.testWorkStatus) = "FIRST" Then
                            If UCase(tempR.specialCode) = "S012" Then Continue For
                        End If
                    ElseIf UCase(swR.voucherTestWork) = "Y" Then
                        ' With only the voucher flag set, the logic mirrors the chronic-only case,
                        ' using S013 instead.
                        If (UCase(swR.testWorkStatus) = "LAST" And UCase(tempR.specialCode) <> "S013") Or (UCase(swR.testWorkStatus) = "FIRST" And UCase(tempR.specialCode) = "S013") Then Continue For
                    End If

' This label sits inside the Weibgu "2" block, so the jumps above continue with the remaining
' checks for the same record.
NextStep:
                    ' smartTestWork with status Y keeps only S015, and with R keeps all other
                    ' codes. mediRePrescribe with Y keeps only Sanghae "3". choronaSupport and
                    ' fastAntigenTest with Y keep everything except Sanghae "5". The remaining
                    ' flags in this clause, with Y, keep records with an empty Sanghae, and with R
                    ' keep those with a non-empty one.
                    If (UCase(swR.smartTestWork) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.specialCode) <> "S015" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.specialCode) = "S015"))) Or
                        (UCase(swR.mediRePrescribe) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "3" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = "3"))) Or
                        (UCase(swR.choronaSupport) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) = "5" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) <> "5"))) Or
                        (swR.isInspect = True And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Or
                        (UCase(swR.coronaHomeTherapy) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Or
                        (UCase(swR.coronaTherapyCenter) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Or
                        (UCase(swR.fastAntigenTest) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) = "5" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) <> "5"))) Or
                        (UCase(swR.coronaConfrontationTherapy) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Then Continue For

                    ' These checks ignore testWorkStatus. Tusukyn wins over Sw31: Tusukyn keeps
                    ' only records with an empty Sanghae, and Sw31 keeps only those with a
                    ' non-empty one.
                    If UCase(swR.Tusukyn) = "Y" Then
                        If UCase(tempR.Sanghae) <> "" Then Continue For
                    ElseIf UCase(swR.Sw31) = "Y" Then
                        If UCase(tempR.Sanghae) = "" Then Continue For
                    End If

                    ' Same Y/R pattern as above. Sw38 compares the trimmed Sanghae with "F", where
                    ' most other flags here compare UCase values. herbsTestWork with Y keeps only
                    ' S027.
                    If (UCase(swR.coronaSisulVisit) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Or
                        (UCase(swR.coronaSisulTherapy) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Or
                        (UCase(swR.coronaPsySisulVisit) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Or
                        (UCase(swR.Sw38) = "Y" And (UCase(swR.testWorkStatus) = "Y" And Trim(tempR.Sanghae) = "F" Or (UCase(swR.testWorkStatus) = "R" And Trim(tempR.Sanghae) <> "F"))) Or
                        (UCase(swR.coronaJangSisulVisit) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Or
                        (UCase(swR.sisulOutCheck) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.Sanghae) <> "" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.Sanghae) = ""))) Or
                        (UCase(swR.herbsTestWork) = "Y" And (UCase(swR.testWorkStatus) = "Y" And UCase(tempR.specialCode) = "S027" Or (UCase(swR.testWorkStatus) = "R" And UCase(tempR.specialCode) <> "S027"))) Then Continue For
                    '장애인 주치의와 장애인 주치의 검진 바우처 항목(S010, S036) 허용
                    If UCase(swR.장애인주치의) = "Y" And UCase(swR.장애인주치의검진바우처) = "Y" Then
                        ' With both flags set, FIRST keeps only S010, SECOND keeps only S036, and
                        ' LAST drops both. Codes are trimmed here rather than upper-cased.
                        If (UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.specialCode) <> "S010") _
                          Or (UCase(swR.testWorkStatus) = "SECOND" And Trim(tempR.specialCode) <> "S036") Then Continue For
                        If (UCase(swR.testWorkStatus) = "LAST" And (Trim(tempR.specialCode) = "S010" Or Trim(tempR.specialCode) = "S036")) Then Continue For
                    ElseIf UCase(swR.장애인주치의) = "Y" Then
                        ' With only 장애인주치의 set, FIRST keeps only S010 and LAST drops it.
                        If (UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.specialCode) <> "S010") Then Continue For
                        If (UCase(swR.testWorkStatus) = "LAST" And Trim(tempR.specialCode) = "S010") Then Continue For
                    ElseIf UCase(swR.장애인주치의검진바우처) = "Y" Then
                        ' With only the voucher flag set, FIRST keeps only S036 and LAST drops it.
                        If (UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.specialCode) <> "S036") _
                          Or (UCase(swR.testWorkStatus) = "LAST" And Trim(tempR.specialCode) = "S036") Then Continue For
                    End If

                    ' Each flag splits records between FIRST and LAST. The visit pilot puts empty
                    ' Sanghae in FIRST. outConsult puts Sanghae "4" in LAST. The 외래산정특례협진여부 flag
                    ' puts "F" in LAST. 일차의료만성질환 puts S012 in LAST.
                    If (UCase(swR.일차의료방문진료시범사업) = "Y" And ((UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.Sanghae) <> "") _
                        Or (UCase(swR.testWorkStatus) = "LAST" And Trim(tempR.Sanghae) = ""))) _
                        Or (UCase(swR.outConsult) = "Y" And ((UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.Sanghae) = "4") _
                        Or (UCase(swR.testWorkStatus) = "LAST" And Trim(tempR.Sanghae) <> "4"))) _
                        Or (UCase(swR.외래산정특례협진여부) = "Y" And ((UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.Sanghae) = "F") _
                        Or (UCase(swR.testWorkStatus) = "LAST" And Trim(tempR.Sanghae) <> "F"))) _
                        Or (UCase(swR.일차의료만성질환) = "Y" And ((UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.specialCode) = "S012") _
                        Or (UCase(swR.testWorkStatus) = "LAST" And Trim(tempR.specialCode) <> "S012"))) _
                        Then Continue For

                    ' In FIRST, a blank special code is set to F029 before the helper is asked.
                    ' Whether such a record is kept then depends on the helper's answer for F029,
                    ' and if kept it is added carrying F029. FIRST keeps only codes the helper
                    ' accepts; LAST drops them.
                    If UCase(swR.본인부담차등대상) = "Y" Then
                        If UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.specialCode) = "" Then
                            tempR.specialCode = "F029"
                        End If
                        isChadungKiho = 본인부담차등특정기호여부(tempR.specialCode)
                        If (UCase(swR.testWorkStatus) = "FIRST" And Not isChadungKiho) _
                            Or (UCase(swR.testWorkStatus) = "LAST" And isChadungKiho) _
                            Then
                            Continue For
                        End If
                    End If

                    '상종구조 전환 건 검사
                    If (UCase(swR.상종구조전환진료의뢰) = "Y" And ((UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.specialCode) <> "S046") _
                        Or (UCase(swR.testWorkStatus) = "LAST" And Trim(tempR.specialCode) = "S046"))) _
                        Or (UCase(swR.상종구조전환회송관리) = "Y" And ((UCase(swR.testWorkStatus) = "FIRST" And Trim(tempR.specialCode) <> "S047") _
                        Or (UCase(swR.testWorkStatus) = "LAST" And Trim(tempR.specialCode) = "S047"))) _
                        Then Continue For
                End If

            End If

            ' Reached only after every check that applies, including the 상종구조 FIRST/LAST checks on
            ' S046 and S047. The stored record includes any adjusted Symd or assigned F029.
            Call diseaseRecordAdd(dsR, tempR)

        Next i


        ' No path returns False, so callers get True even when no record was added.
        Return True
    End Function

End Module
