' Filters one claim's chamgo records against the switch flags in the ay record, the gi record
' fields and the odeR settings, then writes each record that passes as one or more gc rows. Every
' rule either clears okFlag, which stops the write, or skips the record at once with Continue For.
' A record that passes is cut into text pieces, and gcStructureSetting builds a gcRecord for each
' piece. The running sequence number in bl is shared across the whole array. When odeR.dbSde is
' "S" each row is inserted at once; otherwise insert statements are collected and run together at
' the end.
Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon.modCommon


Partial Module modCheck

    ''' <summary>
    ''' cgR is read from index 1 up to UBound, so any element at index 0 is never examined or
    ''' written. giR and ayR are only read. Nothing here changes odeR, although it is passed ByRef.
    ''' </summary>
    Private Sub gcTableInsert(ByRef odeR As DBEntri, ByVal cgR() As cspCalculateStructure.clsCalculateStructure.chamgoRecord,
                              ByVal giR As cspCalculateStructure.clsCalculateStructure.giRecord,
                              ByVal ayR As cspCalculateStructure.clsCalculateStructure.ayRecord)

        ' bl is the row sequence number handed to gcStructureSetting. It grows by one per written
        ' row across all records, not per record, so the second piece of the third record may get
        ' 5.
        Dim i As Integer, k As Integer, bl As Integer
        Dim jj As Integer, jg As Integer, BC As Integer
        Dim Wk_Str As String
        Dim Wk_SubText() As String
        Dim JSTable As gcRecord
        Dim lStr As List(Of String)
        Dim lcTable As String

        ' bl is set to 0 so that the first row written gets sequence number 1.
        bl = 0
        JSTable = New gcRecord
        lStr = New List(Of String)

        ' lcTable is resolved once, before the loop, and is only used by the batched execution at
        ' the end of the method.
        lcTable = getGcBase(odeR.dbGFile)

        For i = 1 To UBound(cgR)
            ' okFlag is fresh for each record. It is only cleared by the whitelist block below and
            ' by the rules that also skip the record.
            Dim okFlag As Boolean = True
            With cgR(i)
                ' With Sw1 = "Y", only listed codes keep okFlag True. The record still passes
                ' through the later rules, but it is not written. Comparisons are case-insensitive
                ' through UCase, and spGubun is trimmed.
                If UCase(ayR.Sw1) = "Y" Then
                    ' spGubun "2" or "3" selects the J-code list. Without dbDRGNew, every such
                    ' record is blocked outright.
                    If Trim(.spGubun) = "2" Or Trim(.spGubun) = "3" Then
                        If odeR.dbDRGNew Then
                            If Not (UCase(.spCode) = "JS002" Or
                                    UCase(.spCode) = "JS003" Or
                                    UCase(.spCode) = "JS004" Or
                                    UCase(.spCode) = "JS005" Or
                                    UCase(.spCode) = "JS006" Or
                                    UCase(.spCode) = "JS007" Or
                                    UCase(.spCode) = "JS008" Or
                                    UCase(.spCode) = "JS009" Or
                                    UCase(.spCode) = "JS010" Or
                                    UCase(.spCode) = "JS013" Or
                                    UCase(.spCode) = "JT001" Or
                                    UCase(.spCode) = "JT003" Or
                                    UCase(.spCode) = "JT005" Or
                                    UCase(.spCode) = "JT013" Or
                                    UCase(.spCode) = "JR015" Or
                                    UCase(.spCode) = "JT020" Or
                                    UCase(.spCode) = "JT026" Or
                                    UCase(.spCode) = "JT029" Or
                                    UCase(.spCode) = "JX999") Then
                                okFlag = False
                            End If
                        Else
                            ' No J-code exception applies when dbDRGNew is False.
                            okFlag = False
                        End If
                    Else
                        ' The M-code list depends on dbDRGNew, and the list for False is the
                        ' longer one. For example, with spGubun "1" and spCode "mt006", dbDRGNew
                        ' True clears okFlag because MT006 is absent from the short list. With
                        ' False, MT006 is in the long list and the record stays writable.
                        If odeR.dbDRGNew Then
                            If Not (UCase(.spCode) = "MS004" Or
                                    UCase(.spCode) = "MS011" Or
                                    UCase(.spCode) = "MT001" Or
                                    UCase(.spCode) = "MT002" Or
                                    UCase(.spCode) = "MT003" Or
                                    UCase(.spCode) = "MT014" Or
                                    UCase(.spCode) = "MT031" Or
                                    UCase(.spCode) = "MT036" Or
                                    UCase(.spCode) = "MT038" Or
                                    UCase(.spCode) = "MT039" Or
                                    UCase(.spCode) = "MT041" Or
                                    UCase(.spCode) = "MT060" Or
                                    UCase(.spCode) = "MT998" Or
                                    UCase(.spCode) = "MX999") Then
                                okFlag = False
                            End If
                        ElseIf Not (UCase(.spCode) = "MS004" Or
                                    UCase(.spCode) = "MS011" Or
                                    UCase(.spCode) = "MS013" Or
                                    UCase(.spCode) = "MT001" Or
                                    UCase(.spCode) = "MT002" Or
                                    UCase(.spCode) = "MT003" Or
                                    UCase(.spCode) = "MT006" Or
                                    UCase(.spCode) = "MT007" Or
                                    UCase(.spCode) = "MT014" Or
                                    UCase(.spCode) = "MT031" Or
                                    UCase(.spCode) = "MT034" Or
                                    UCase(.spCode) = "MT035" Or
                                    UCase(.spCode) = "MT036" Or
                                    UCase(.spCode) = "MT038" Or
                                    UCase(.spCode) = "MT039" Or
                                    UCase(.spCode) = "MT041" Or
                                    UCase(.spCode) = "MT060" Or
                                    UCase(.spCode) = "MT998" Or
                                    UCase(.spCode) = "MX999") Then
                            okFlag = False
                        End If
                    End If
                End If

                ' Sw32 "Y" rules: MT001 with Chamgo "N" is dropped at status FIRST. MT002 with
                ' F009 or F010 is kept only at FIRST.
                If UCase(ayR.Sw32) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT001"
                            If UCase(.Chamgo) = "N" And UCase(ayR.testWorkStatus) = "FIRST" Then
                                Continue For
                            End If
                        Case "MT002"
                            If UCase(.Chamgo) = "F009" Or UCase(.Chamgo) = "F010" Then
                                If UCase(ayR.testWorkStatus) <> "FIRST" Then
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                End If

                ' Sw32 "S" rules: MT001 with Chamgo "F" is dropped at FIRST. MT002 with V010 and
                ' every MT014 are kept only at FIRST. The empty Then branches mean "keep"; the
                ' Else branch skips.
                If UCase(ayR.Sw32) = "S" Then
                    Select Case UCase(.spCode)
                        Case "MT001"
                            If UCase(.Chamgo) = "F" And UCase(ayR.testWorkStatus) = "FIRST" Then
                                Continue For
                            End If
                        Case "MT002"
                            If UCase(.Chamgo) = "V010" Then
                                If UCase(ayR.testWorkStatus) = "FIRST" Then
                                Else
                                    Continue For
                                End If
                            End If
                        Case "MT014"
                            If UCase(ayR.testWorkStatus) = "FIRST" Then
                            Else
                                Continue For
                            End If
                    End Select
                End If

                ' Sw33 "Y": MT001 with Chamgo "R" is dropped when the status is "Y". MT002 with
                ' F012 survives only when the status is "Y".
                If UCase(ayR.Sw33) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT001"
                            If UCase(.Chamgo) = "R" Then
                                If UCase(ayR.testWorkStatus) = "Y" Then
                                    Continue For
                                End If
                            End If
                        Case "MT002"
                            If UCase(.Chamgo) = "F012" Then
                                If UCase(ayR.testWorkStatus) = "Y" Then
                                Else
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                End If

                ' Sw39 "Y": MT002 with S003 or S008 survives only at status "R".
                If UCase(ayR.Sw39) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT002"
                            If UCase(.Chamgo) = "S003" Or UCase(.Chamgo) = "S008" Then
                                If UCase(ayR.testWorkStatus) = "R" Then
                                Else
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                End If

                ' Sw39 "S" splits MT002 in two. S002 and S029 need status "R", and every other
                ' MT002 Chamgo needs status "Y", so an MT002 record cannot pass at both statuses.
                If UCase(ayR.Sw39) = "S" Then
                    Select Case UCase(.spCode)
                        Case "MT002"
                            If UCase(.Chamgo) = "S002" Or UCase(.Chamgo) = "S029" Then
                                If UCase(ayR.testWorkStatus) = "R" Then
                                Else
                                    Continue For
                                End If
                            Else
                                If UCase(ayR.testWorkStatus) = "Y" Then
                                Else
                                    Continue For
                                End If
                            End If
                        ' Under Sw39 "S", MT066 is written only when the status is "R".
                        Case "MT066"
                            If UCase(ayR.testWorkStatus) = "R" Then

                            Else
                                Continue For
                            End If
                        Case Else
                    End Select
                End If

                ' opTestWork "Y": MT002 with S011 survives only at status "R".
                If UCase(ayR.opTestWork) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT002"
                            If UCase(.Chamgo) = "S011" Then
                                If UCase(ayR.testWorkStatus) = "R" Then
                                Else
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                End If

                ' Sw52 "Y" rules are reversed from the blocks above. MT002 with F022 is dropped at
                ' "R", and any other MT002 is dropped at "Y". MT014 is dropped at "Y", and JT018
                ' is dropped at "R".
                If UCase(ayR.Sw52) = "Y" Then

                    Select Case UCase(.spCode)
                        Case "MT002"
                            If UCase(.Chamgo) = "F022" Then
                                If UCase(ayR.testWorkStatus) = "R" Then
                                    Continue For
                                End If
                            Else
                                If UCase(ayR.testWorkStatus) = "Y" Then
                                    Continue For
                                End If
                            End If
                        Case "MT014"
                            If UCase(ayR.testWorkStatus) = "Y" Then
                                Continue For
                            End If
                        Case "JT018"
                            If UCase(ayR.testWorkStatus) = "R" Then
                                Continue For
                            End If
                        Case Else
                    End Select
                End If

                ' The branches are exclusive, and the case where both flags are set is checked
                ' first. With both set, S012 needs status SECOND and S013 needs LAST. With one
                ' flag alone, its own Chamgo needs LAST, and the other Chamgo is not checked.
                If UCase(ayR.chronicTestWork) = "Y" And UCase(ayR.voucherTestWork) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT002"
                            If UCase(.Chamgo) = "S012" Then
                                If UCase(ayR.testWorkStatus) = "SECOND" Then
                                Else
                                    Continue For
                                End If
                            ElseIf UCase(.Chamgo) = "S013" Then
                                If UCase(ayR.testWorkStatus) = "LAST" Then
                                Else
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                ElseIf UCase(ayR.chronicTestWork) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT002"
                            If UCase(.Chamgo) = "S012" Then
                                If UCase(ayR.testWorkStatus) = "LAST" Then
                                Else
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                ElseIf UCase(ayR.voucherTestWork) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT002"
                            If UCase(.Chamgo) = "S013" Then
                                If UCase(ayR.testWorkStatus) = "LAST" Then
                                Else
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                End If

                ' For Weibgu "2", MT001 with Chamgo "J" is dropped unless sisulOutCheck is "Y".
                If Trim(giR.Weibgu) = "2" And UCase(ayR.sisulOutCheck) <> "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT001"
                            If UCase(.Chamgo) = "J" Then
                                Continue For
                            End If
                        Case Else
                    End Select
                End If

                ' smartTestWork "Y": MT002 with S015 survives only at status "Y".
                If UCase(ayR.smartTestWork) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT002"
                            If UCase(.Chamgo) = "S015" Then
                                If UCase(ayR.testWorkStatus) = "Y" Then
                                Else
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                End If
                ' MT059 is dropped for a re-prescription unless the status is "Y".
                If UCase(ayR.mediRePrescribe) = "Y" And UCase(ayR.testWorkStatus) <> "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT059"
                            Continue For
                        Case Else
                    End Select
                End If

                ' These code-specific rules always run, whatever the switch flags are.
                Select Case UCase(.spCode)
                    Case "MT043"
                        ' MT043 is dropped outright for dbGubun "N" or "P", or when Etc1 is "2".
                        ' Otherwise, Weibgu decides which test follows.
                        If UCase(odeR.dbGubun) = "N" Or UCase(odeR.dbGubun) = "P" Or UCase(giR.Etc1) = "2" Then
                            Continue For
                        Else
                            ' For Weibgu "1", MT043 survives only with itVCode Z002, Z005, Z007 or
                            ' Z009.
                            If Trim(giR.Weibgu) = "1" Then
                                If UCase(ayR.itVCode) <> "Z002" And UCase(ayR.itVCode) <> "Z005" And UCase(ayR.itVCode) <> "Z007" And UCase(ayR.itVCode) <> "Z009" Then
                                    Continue For
                                End If
                            Else
                                ' Only the first corona flag found set in this ElseIf chain is
                                ' tested, so the order matters. For example, with
                                ' coronaHomeTherapy and fastAntigenTest both "Y", choronaSupport
                                ' "N" and status "R", the record is dropped because the first
                                ' branch demands status "Y". The later branch would have accepted
                                ' it. If no flag is set, MT043 is kept.
                                If UCase(ayR.coronaHomeTherapy) = "Y" Then
                                    If UCase(ayR.choronaSupport) = "Y" Or UCase(ayR.testWorkStatus) = "Y" Then

                                    Else
                                        Continue For
                                    End If
                                ElseIf UCase(ayR.coronaTherapyCenter) = "Y" Then
                                    If UCase(ayR.choronaSupport) = "Y" Or UCase(ayR.testWorkStatus) = "Y" Then

                                    Else
                                        Continue For
                                    End If
                                ElseIf UCase(ayR.fastAntigenTest) = "Y" Then
                                    If UCase(ayR.choronaSupport) = "Y" Or UCase(ayR.testWorkStatus) = "R" Then

                                    Else
                                        Continue For
                                    End If
                                ElseIf UCase(ayR.coronaConfrontationTherapy) = "Y" Then
                                    If UCase(ayR.choronaSupport) = "Y" Or UCase(ayR.testWorkStatus) = "Y" Then

                                    Else
                                        Continue For
                                    End If
                                ElseIf UCase(ayR.coronaSisulVisit) = "Y" Then
                                    If UCase(ayR.choronaSupport) = "Y" Or UCase(ayR.testWorkStatus) = "Y" Then

                                    Else
                                        Continue For
                                    End If
                                ElseIf UCase(ayR.coronaSisulTherapy) = "Y" Then
                                    If UCase(ayR.choronaSupport) = "Y" Or UCase(ayR.testWorkStatus) = "Y" Then

                                    Else
                                        Continue For
                                    End If
                                ElseIf UCase(ayR.choronaSupport) = "Y" Then
                                    If UCase(ayR.testWorkStatus) = "R" Then

                                    Else
                                        Continue For
                                    End If
                                ElseIf UCase(ayR.coronaPsySisulVisit) = "Y" Then
                                    If UCase(ayR.choronaSupport) = "Y" Or UCase(ayR.testWorkStatus) = "Y" Then

                                    Else
                                        Continue For
                                    End If
                                ElseIf UCase(ayR.coronaJangSisulVisit) = "Y" Then
                                    If UCase(ayR.choronaSupport) = "Y" Or UCase(ayR.testWorkStatus) = "Y" Then

                                    Else
                                        Continue For
                                    End If
                                Else

                                End If
                            End If
                        End If
                    ' Val reads the leading number of Etc1, so "3" or "3x" drops MS004. A blank or
                    ' non-numeric Etc1 gives 0 and keeps it.
                    Case "MS004"
                        If Val(giR.Etc1) > 0 Then
                            Continue For
                        End If
                End Select
                ' For Weibgu "2", Yuhyung "05" and Sw31 "Y", MT014 needs a non-blank
                ' msg4SpecialCode.
                If Trim(giR.Weibgu) = "2" And Trim(giR.Yuhyung) = "05" And Trim(ayR.Sw31) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT014"
                            If Trim(ayR.msg4SpecialCode) = "" Then
                                Continue For
                            End If
                        Case Else
                    End Select
                End If

                ' For the Z002, Z005, Z007 and Z009 itVCode values, MT014 is written only when
                ' ayR.isMT014 is True.
                Select Case UCase(ayR.itVCode)
                    Case "Z002", "Z005", "Z007", "Z009"
                        Select Case UCase(.spCode)
                            Case "MT014"
                                If ayR.isMT014 = False Then
                                    Continue For
                                End If
                            Case Else
                        End Select
                    Case Else
                End Select
                ' MX999 is the free-text code. These two tests look for listed terms inside Chamgo
                ' through chamgoFinding.
                If UCase(.spCode) = "MX999" Then
                    If chamgoFinding(.Chamgo, "코로나19확진환자,코로나19의사환자,코로나19원인미상폐렴,코로나19유증상자") Then
                        ' Ymd is trimmed and compared as text with a fixed eight-character
                        ' literal, so the order is character by character. Either side of the Or
                        ' alone drops the record: an earlier Ymd with Weibgu "1" and an itVCode
                        ' outside the Z list, or Weibgu "2" with choronaSupport "Y" and a status
                        ' other than "R".
                        If (Trim(.Ymd) < "20230831" And (Trim(giR.Weibgu) = "1" And UCase(ayR.itVCode) <> "Z002" And UCase(ayR.itVCode) <> "Z005" And UCase(ayR.itVCode) <> "Z007" And UCase(ayR.itVCode) <> "Z009")) Or (Trim(giR.Weibgu) = "2" And UCase(ayR.choronaSupport) = "Y" And UCase(ayR.testWorkStatus) <> "R") Then
                            Continue For
                        End If
                    End If
                    ' Each flag and status pair is paired with its own list of six entries, and
                    ' each list leaves out one entry that the others share. For example, the
                    ' coronaHomeTherapy list has no H/ entry, and the isInspect list has no C/
                    ' entry. AndAlso and OrElse stop at the first pair whose terms are found, and
                    ' that drops the record.
                    If Trim(giR.Weibgu) = "2" Then
                        If ((ayR.isInspect = True And UCase(ayR.testWorkStatus) = "Y") AndAlso chamgoFinding(.Chamgo, "H/재택치료,T/외래진료센터,E/노인요양시설,G/요양시설,E/정신요양재활시설,E/장애인거주시설")) _
                        OrElse ((UCase(ayR.coronaHomeTherapy) = "Y" And UCase(ayR.testWorkStatus) = "Y") AndAlso chamgoFinding(.Chamgo, "C/건강진단결과서,T/외래진료센터,E/노인요양시설,G/요양시설,E/정신요양재활시설,E/장애인거주시설")) _
                        OrElse ((UCase(ayR.coronaTherapyCenter) = "Y" And UCase(ayR.testWorkStatus) = "Y") AndAlso chamgoFinding(.Chamgo, "C/건강진단결과서,H/재택치료,E/노인요양시설,G/요양시설,E/정신요양재활시설,E/장애인거주시설")) _
                        OrElse ((UCase(ayR.fastAntigenTest) = "Y" And UCase(ayR.testWorkStatus) = "R") AndAlso chamgoFinding(.Chamgo, "C/건강진단결과서,T/외래진료센터,E/노인요양시설,G/요양시설,E/정신요양재활시설,E/장애인거주시설")) _
                        OrElse ((UCase(ayR.coronaConfrontationTherapy) = "Y" And UCase(ayR.testWorkStatus) = "Y") AndAlso chamgoFinding(.Chamgo, "C/건강진단결과서,T/외래진료센터,E/노인요양시설,G/요양시설,E/정신요양재활시설,E/장애인거주시설")) _
                        OrElse ((UCase(ayR.coronaSisulVisit) = "Y" And UCase(ayR.testWorkStatus) = "Y") AndAlso chamgoFinding(.Chamgo, "C/건강진단결과서,T/외래진료센터,H/재택치료,G/요양시설,E/정신요양재활시설,E/장애인거주시설")) _
                        OrElse ((UCase(ayR.coronaSisulTherapy) = "Y" And UCase(ayR.testWorkStatus) = "Y") AndAlso chamgoFinding(.Chamgo, "C/건강진단결과서,T/외래진료센터,H/재택치료,E/노인요양시설,E/정신요양재활시설,E/장애인거주시설")) _
                        OrElse ((UCase(ayR.coronaPsySisulVisit) = "Y" And UCase(ayR.testWorkStatus) = "Y") AndAlso chamgoFinding(.Chamgo, "C/건강진단결과서,T/외래진료센터,H/재택치료,G/요양시설,E/노인요양시설,E/장애인거주시설")) _
                        OrElse ((UCase(ayR.coronaJangSisulVisit) = "Y" And UCase(ayR.testWorkStatus) = "Y") AndAlso chamgoFinding(.Chamgo, "C/건강진단결과서,T/외래진료센터,H/재택치료,G/요양시설,E/노인요양시설,E/정신요양재활시설")) Then
                            Continue For
                        End If
                    End If
                End If

                ' Sw38 "Y": MT014 is dropped at status "R".
                If Trim(ayR.Sw38) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT014"
                            If UCase(ayR.testWorkStatus) = "R" Then
                                Continue For
                            End If
                        Case Else
                    End Select
                End If
                ' With 외래산정특례협진여부 set, MT014 is dropped at status LAST.
                If UCase(ayR.외래산정특례협진여부) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT014"
                            If UCase(ayR.testWorkStatus) = "LAST" Then
                                okFlag = False
                                Continue For
                            End If
                        Case Else
                    End Select
                End If

                ' MT018 with Chamgo M099 is dropped unless 코로나19진단검사여부 is "Y". It is also dropped
                ' when choronaSupport is "Y" and the status is "R", even if that flag is "Y".
                If UCase(ayR.코로나19진단검사여부) <> "Y" Or (UCase(ayR.choronaSupport) = "Y" And UCase(ayR.testWorkStatus) = "R") Then
                    Select Case UCase(.spCode)
                        Case "MT018"
                            If UCase(.Chamgo) = "M099" Then
                                okFlag = False
                                Continue For
                            End If
                        Case Else
                    End Select
                End If
                ' With 일차의료방문진료시범사업 set, MT002 with S017 or S035 is dropped at LAST. Other Chamgo
                ' values are not touched.
                If UCase(ayR.일차의료방문진료시범사업) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT002"
                            Select Case UCase(.Chamgo)
                                Case "S017", "S035"
                                    If UCase(ayR.testWorkStatus) = "LAST" Then
                                        okFlag = False
                                        Continue For
                                    End If
                            End Select
                        Case Else
                    End Select
                End If
                ' With 상종구조전환진료의뢰 set, MT066 is dropped at LAST.
                If UCase(ayR.상종구조전환진료의뢰) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT066"
                            If UCase(ayR.testWorkStatus) = "LAST" Then
                                okFlag = False
                                Continue For
                            End If
                        Case Else
                    End Select
                End If
                ' MT076 can only be written when 상종구조전환회송관리 is "Y". For Weibgu "1" it then also
                ' needs itJabo "3". For other Weibgu values it survives unless the status is LAST.
                If UCase(ayR.상종구조전환회송관리) = "Y" Then
                    Select Case UCase(.spCode)
                        Case "MT076"
                            If Trim(giR.Weibgu) = "1" Then
                                If Trim(giR.itJabo) = "3" Then
                                    ' The jump lands on the write step and passes over the okFlag
                                    ' reset and skip on the next lines. okFlag keeps whatever
                                    ' value the Sw1 whitelist gave it.
                                    GoTo ContinueStructure
                                End If
                                okFlag = False
                                Continue For
                            Else
                                If UCase(ayR.testWorkStatus) = "LAST" Then
                                    okFlag = False
                                    Continue For
                                End If
                            End If
                        Case Else
                    End Select
                Else
                    ' Without 상종구조전환회송관리, every MT076 record is skipped.
                    Select Case UCase(.spCode)
                        Case "MT076"
                            okFlag = False
                            Continue For
                        Case Else
                    End Select
                End If
' Target of the MT076 jump above. Every other record reaches this label only by falling through
' all the rules.
ContinueStructure:
                ' Records cleared only by the Sw1 whitelist stop here. This is the one place where
                ' okFlag matters.
                If okFlag Then
                    ' In "S" mode, rows go straight to gcInsertTable, one call per row, against
                    ' dbGFile and dbGDbName. lStr stays empty, so the batch call at the end
                    ' receives no statements from this path.
                    If UCase(odeR.dbSde) = "S" Then
                        ReDim Wk_SubText(0)
                        ' The codes are matched after Trim only, without UCase. MX999 and JX999
                        ' are split on CRLF so that each line becomes its own row. Every other
                        ' code yields one row holding the whole trimmed Chamgo.
                        If Trim(cgR(i).spCode) = "MX999" Or Trim(cgR(i).spCode) = "JX999" Then
                            Wk_SubText = Split(cgR(i).Chamgo, vbCrLf)
                        Else
                            Wk_SubText(0) = Trim(cgR(i).Chamgo)
                        End If

                        ' Blank lines, such as one left by a trailing CRLF, are skipped without
                        ' using up a sequence number.
                        For jj = 0 To UBound(Wk_SubText)
                            If Trim(Wk_SubText(jj)) <> "" Then
                                bl = bl + 1
                                JSTable = gcStructureSetting(cgR(i), giR, bl, Wk_SubText(jj))
                                gcInsertTable(JSTable, odeR.dbGFile, odeR.dbGDbName)
                            End If
                        Next
                    Else
                        ' Outside "S" mode, MX999 and JX999 text is cut into slices of 690 units
                        ' as measured by HLen. Other codes get exactly one slice, the first 690
                        ' units.
                        If Trim(cgR(i).spCode) = "MX999" Or Trim(cgR(i).spCode) = "JX999" Then
                            BC = HLen(cgR(i).Chamgo)
                            ' The ceiling is computed by integer division plus a remainder check.
                            ' For example, BC = 1500 gives 1500 \ 690 = 2 with remainder 120, so
                            ' jg = 3. BC = 0 gives jg = 0, and no row is written.
                            jg = BC \ 690
                            If BC Mod 690 > 0 Then jg = jg + 1
                        Else
                            jg = 1
                        End If
                        For k = 1 To jg
                            ' Slice start positions are 1-based. For k = 1, 2, 3 they are 1, 691
                            ' and 1381.
                            jj = (k - 1) * 690 + 1
                            Wk_Str = HMid(cgR(i).Chamgo, jj, 690, False)
                            ' CRLF is replaced first, so that each pair becomes one space rather
                            ' than two. Lone CR and LF are handled after that.
                            Wk_Str = Replace(Wk_Str, vbCrLf, " ")
                            Wk_Str = Replace(Wk_Str, vbCr, " ")
                            Wk_Str = Replace(Wk_Str, vbLf, " ")
                            ' The cleaned slice passes through GetStr before the blank check. A
                            ' slice that ends up blank is skipped and takes no sequence number.
                            Wk_Str = GetStr(Wk_Str, 0)
                            If Trim(Wk_Str) <> "" Then
                                bl = bl + 1
                                JSTable = gcStructureSetting(cgR(i), giR, bl, Wk_Str)
                                ' The rows are not inserted here. Each one is turned into an
                                ' insert statement by getGcInsert and kept for the batch call
                                ' below.
                                lStr.Add(getGcInsert(JSTable))
                            End If
                        Next
                    End If
                End If
            End With
        Next

        ' This runs once, after all records, with every collected statement and the table name
        ' resolved before the loop. It is reached in "S" mode too, with an empty list.
        excecutSqlList(lcTable, lStr, odeR.dbGDbName)
    End Sub

End Module
