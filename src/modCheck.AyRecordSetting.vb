' Merges one day's treatment record (adR, cdR) into an accumulated summary row in ccR.ayR, and the
' caller sees those changes because every record parameter is ByRef. The row is chosen by an index
' lookup. When Npyn is "Y", a shorter path picks the row by the Sw2 code, merges a reduced set of
' counters, flags and sub-records, then exits. Otherwise the function may first append notes to
' cdR.cgR, such as day-count milestones. It then runs DRG checks or calculation, accumulates day
' counts, amounts and flags into the row, and finally joins cdR's sub-record arrays into it. Notes
' added earlier are therefore carried into the row by the joins at the end.
Imports System.Data.OleDb
Imports cspCalculateStructure
Imports cspModCommon
Imports cspModCommon.clsCalcModule

Partial Module modCheck
    ''' <summary>
    ''' Returns True once the record has been merged. Returns False only in two cases: when
    ''' drgCalculate20120701 fails, or when error 201 is recorded. In both cases the row's
    ''' accumulation below is skipped. Svymd is compared with the record date to decide whether an
    ''' outpatient record adds a day to Ilsu. adR.totR.yakKumak and cdR.cgR / cdR.trR may be
    ''' modified in place.
    ''' </summary>
    Private Function ayRecordSetting(ByRef odeR As modChunggu.DBEntri,
                                     ByRef ccR As checkCaculateRecord,
                                     ByRef adR As clsCalculateStructure.calculateDateRecord,
                                     ByRef cdR As checkDateRecord,
                                     ByVal clsCalculate As Object,
                                     ByVal Svymd As String) As Boolean
        Dim idx As Integer
        ' The Npyn "Y" path is self-contained and always ends with Exit Function at the bottom of
        ' this block.
        If UCase(Trim(adR.swR.Npyn)) = "Y" Then
            ' Dates are fixed-width yyyyMMdd strings, so string comparison matches chronological
            ' order. Before 20090101, an outpatient record (Weibgu "2") forces Sw2 to "0", or to
            ' "1" when Chojae is "A".
            If Trim(adR.jrR.Weibgu) = "2" And Trim(adR.jrR.Ymd) < "20090101" Then
                adR.swR.Sw2 = "0"
                If UCase(adR.jrR.Chojae) = "A" Then adR.swR.Sw2 = "1"
            End If
            ' From 20090101 onward, Sw2 becomes "0" for every Weibgu value. An inpatient record
            ' dated before 2009 keeps whatever Sw2 it arrived with.
            If Trim(adR.jrR.Ymd) >= "20090101" Then adR.swR.Sw2 = "0"
            ' The row index depends on the normalised Sw2, which is also stored in Sugagubun
            ' below. Normalising first keeps the lookup and the stored value consistent.
            idx = ayNpIndexSeek(ccR, adR.swR.Sw2)

            With ccR.ayR(idx)
                .Hanbang = cdR.Hanbang
                .Jy = cdR.Jy
                .ackGubun = cdR.ackGubun
                .Sugagubun = Trim(adR.swR.Sw2)

                ' Symd and Eymd widen to the earliest and latest record dates, and an empty value
                ' means no record has been merged yet. Example: Symd "20240305" with a record
                ' dated "20240301" becomes "20240301".
                If Trim(.Symd) = "" Or Trim(.Symd) > Trim(adR.jrR.Ymd) Then
                    .Symd = adR.jrR.Ymd
                End If

                If Trim(.Eymd) = "" Or Trim(.Eymd) < Trim(adR.jrR.Ymd) Then
                    .Eymd = adR.jrR.Ymd
                End If

                If UCase(Trim(adR.swR.susulChk)) = "Y" Then
                    .Susulyn = "Y"
                End If

                ' On this path an outpatient record dated on Svymd adds no day at all, even when
                ' the row's Ilsu is still zero.
                If Trim(adR.jrR.Weibgu) = "2" Then
                    If Trim(Svymd) <> Trim(adR.jrR.Ymd) Then
                        .Ilsu = .Ilsu + 1
                    End If
                Else
                    .Ilsu = .Ilsu + 1
                End If

                ' Only outpatient records with Jy 2, 3 or 4 reach this block. Yuhyung "04" with Jy
                ' "4" always adds the patient amount bonKumak. Otherwise, a claim (Chung > 0) adds
                ' one AIlsu day, and no claim adds bonKumak instead.
                If Trim(adR.jrR.Weibgu) = "2" And (Trim(adR.jrR.Jy) = "2" Or Trim(adR.jrR.Jy) = "3" Or Trim(adR.jrR.Jy) = "4") Then
                    If Trim(adR.jrR.Yuhyung) = "04" And Trim(adR.jrR.Jy) = "4" Then
                        .ABonKumak = .ABonKumak + adR.totR.bonKumak
                    ElseIf adR.jrR.Chung > 0 Then
                        .AIlsu = .AIlsu + 1
                    Else
                        .ABonKumak = .ABonKumak + adR.totR.bonKumak
                    End If
                End If

                ' For outpatients the record's own day is excluded. Example: weTotDay 3 adds 2 to
                ' ToyakIlsu, and weTotDay 0 adds nothing. Other records add teMedDay unchanged.
                If Trim(adR.jrR.Weibgu) = "2" Then
                    If adR.chkR.weTotDay > 0 Then
                        .ToyakIlsu = .ToyakIlsu + adR.chkR.weTotDay - 1
                    End If
                ElseIf adR.chkR.teMedDay > 0 Then
                    .ToyakIlsu = .ToyakIlsu + adR.chkR.teMedDay
                End If

                ' Counted once per qualifying outpatient record: Yuhyung "05", on or after
                ' 20080401, Outyn "Y" and Cherbang not "Y".
                If Trim(adR.jrR.Weibgu) = "2" And Trim(adR.jrR.Yuhyung) = "05" _
                And Trim(adR.jrR.Ymd) >= "20080401" And UCase(adR.swR.Cherbang) <> "Y" _
                And UCase(adR.swR.Outyn) = "Y" Then
                    .ToyakHaesu = .ToyakHaesu + 1
                End If

                If Trim(adR.jrR.Weibgu) = "2" Then
                    .MedIlsu = .MedIlsu + adR.chkR.weTotDay
                Else
                    If adR.chkR.teMedDay > 0 Then
                        .MedIlsu = .MedIlsu + adR.chkR.teMedDay + adR.chkR.teIbMedDay
                    Else
                        .MedIlsu = .MedIlsu + adR.chkR.ibTotDay
                    End If
                End If

                If adR.chkR.injTotDay > 0 Then
                    .InjIlsu = .InjIlsu + adR.chkR.injTotDay
                End If

                ' For inpatients, teMedDay is added on top only when the row already holds
                ' injection days, including those just added at 84. Example: InjIlsu 0 plus
                ' injTotDay 2 gives 2, then teMedDay 5 makes it 7.
                If Trim(adR.jrR.Weibgu) = "1" Then
                    If .InjIlsu > 0 And adR.chkR.teMedDay > 0 Then .InjIlsu = .InjIlsu + adR.chkR.teMedDay
                End If

                ' The first-visit and revisit counters are plain running sums over all merged
                ' records.
                .Chocnt = .Chocnt + adR.chkR.choCnt
                .Jaecnt = .Jaecnt + adR.chkR.jaeCnt
                .Chosimcnt = .Chosimcnt + adR.chkR.choSimCnt
                .Jaesimcnt = .Jaesimcnt + adR.chkR.jaeSimCnt
                .disChosimcnt = .disChosimcnt + adR.chkR.choSimDisCnt
                .disJaesimcnt = .disJaesimcnt + adR.chkR.jaeSimDisCnt

                ' Dd is converted to a number and used as the day-of-month index, so a record with
                ' Dd "07" marks slot 7 with "9". Repeated records on the same day leave the same
                ' mark.
                .Naewonil(myVal(adR.jrR.Dd)) = "9"

                ' The first outpatient record with a numeric Yewe sets the value, and later
                ' records never overwrite it.
                If Trim(.Yewe) = "" And Trim(adR.jrR.Yewe) <> "" Then
                    If adR.jrR.Weibgu = "2" Then
                        If IsNumeric(adR.jrR.Yewe) = True Then
                            .Yewe = Trim(adR.jrR.Yewe)
                        End If
                    End If
                End If

                ' Inpatient records feed these four totals from the ib/te counters, and outpatient
                ' records feed them from the we counters. NpToyak and NpChongto both take weTotDay
                ' for outpatients.
                If Trim(adR.jrR.Weibgu) = "1" Then
                    .NpToyak = .NpToyak + adR.chkR.teMedDay
                    .NpChongto = .NpChongto + adR.chkR.ibTotDay
                    .Nbhaesu = .Nbhaesu + adR.chkR.ibImMedDay
                    .Wihaesu = .Wihaesu + adR.chkR.ibImMedDay
                Else
                    .NpToyak = .NpToyak + adR.chkR.weTotDay
                    .NpChongto = .NpChongto + adR.chkR.weTotDay
                    .Nbhaesu = .Nbhaesu + adR.chkR.weImMedDay
                    .Wihaesu = .Wihaesu + adR.chkR.weImMedDay
                End If

                ' Bohoja is set to "9" at most once, by the first outpatient record with Chojae
                ' "A".
                If Trim(.Bohoja) = "" And Trim(adR.jrR.Chojae) = "A" And Trim(adR.jrR.Weibgu) = "2" Then
                    .Bohoja = "9"
                End If

                ' Jongbl is overwritten on every call, so it always reflects ccR.wjR at the time
                ' of the latest merge.
                .Jongbl = Trim(ccR.wjR.Jongbl)

                If adR.chkR.presHaesu > 0 Then
                    .Cherhaesu = .Cherhaesu + adR.chkR.presHaesu
                End If


                ' When these conditions hold and the record is claimed, the record's own yakKumak
                ' is replaced by KiYs(111). The caller sees that change, but this path never adds
                ' it to the row's Yakkum.
                If (Trim(adR.jrR.Ymd) > "20000630" And UCase(Trim(adR.swR.Cherbang)) = "Y") _
                Or (Trim(adR.jrR.Ymd) >= "20080401" And UCase(adR.swR.Outyn) <> "Y") Then
                    If adR.jrR.Chung > 0 Then
                        adR.totR.yakKumak = adR.kbysR.KiYs(111)
                    End If
                End If

                ' These flags are overwritten on every call, so the last merged record decides
                ' them.
                .Sw13 = adR.swR.Sw13
                .Sw25 = adR.swR.Sw25
                .It9 = ccR.itR.It9
                .Sw27 = adR.swR.Sw27
                .Sw28 = adR.swR.Sw28
                .swNai = adR.swR.Nai
                .Sw23 = adR.swR.Sw23
                .Npyn = adR.swR.Npyn
                .Sw29 = adR.swR.Sw29
                .vCode = adR.swR.vCode
                .sjGubun = adR.jrR.sjGubun
                .notAddIlsu = adR.swR.notAddIlsu
                .Sanghae = adR.swR.Sw21
                .Sw8 = adR.swR.Sw8
                .Sw9 = adR.swR.Sw9

                ' isMT014 is sticky: once any merged record sets it to True, later records cannot
                ' clear it.
                If .isMT014 = False Then
                    .isMT014 = adR.swR.isMT014
                End If

                .spyGubun = ccR.itR.spyGubun

                .itSanghae = ccR.itR.It7
                .보훈감면환자 = adR.swR.보훈감면환자

                .Sex = adR.jrR.Sex
                ' Age, Jinchal, jinchalName and the doctor fields are first-wins. Jinchal and
                ' jinchalName are filled together, and so are the three doctor fields, which are
                ' all keyed on docMeonheo being empty.
                If Trim(.Age) = "" Then .Age = adR.jrR.Age
                If Trim(.Jinchal) = "" Then
                    .Jinchal = adR.jrR.Jinchal
                    .jinchalName = adR.jrR.jinchalName
                End If

                If Trim(.docMeonheo) = "" Then
                    .docJinchal = Trim(adR.jrR.docJinchal)

                    .docKind = Trim(adR.jrR.docKind)
                    .docMeonheo = Trim(adR.jrR.docMeonheo)
                End If

                .vsCode = adR.swR.vsCode

                ' The whole kbysR structure from ccR replaces the row's copy on each merge.
                .kbysR = ccR.kbysR

                ' The sub-record arrays are used from index 1, so an upper bound of 0 means the
                ' record has none to join.
                If UBound(cdR.cgR) > 0 Then
                    Call chamgoRecordJoin(.cgR, cdR.cgR)
                End If

                If UBound(cdR.dsR) > 0 Then
                    Call diseaseRecordJoin(.dsR, cdR.dsR)
                End If
                If UBound(cdR.pcR) > 0 Then
                    Call prescriptionCodeRecordJoin(.pcR, cdR.pcR)
                End If
                If UBound(cdR.trR) > 0 Then
                    Call treatmentRecordJoin(odeR, .trR, cdR.trR, adR, ccR.itR)
                End If
                If UBound(cdR.ylR) > 0 Then
                    Call ysCodeListRecordJoin(.ylR, cdR.ylR)
                End If

            End With
            ' Returning here skips the milestone notes, DRG handling and the full field merge used
            ' for all other records.
            ayRecordSetting = True
            Exit Function
        End If

        ' Milestone notes are written only when all of these hold: inpatient record, date on or
        ' after 20040801, kSetup4 "Y" for the record's Saup, Yuhyung at or below "05", and Jaboyn
        ' below "1". The note text embeds the date, so 20240315 is shown as 2024년03월15일.
        If Trim(adR.jrR.Weibgu) = "1" And Trim(adR.jrR.Ymd) >= "20040801" And UCase(Trim(WKSREC(adR.jrR.Saup).kSetup4)) = "Y" And Trim(adR.jrR.Yuhyung) <= "05" And Trim(ccR.itR.Jaboyn) < "1" Then
            ' From 20200101, day 271 of the stay also gets a note. Before that date only days 181
            ' and 361 do.
            If Trim(adR.jrR.Ymd) >= "20200101" Then
                If ccR.itR.Ibwonilsu = 181 Then
                    Call chamgoAdd(cdR.cgR, "181일째: " & Format(myVal(adR.jrR.Ymd), "0000년00월00일"), adR.jrR.Ymd, "1", "MX999", "", 0, "", False, 0, False)
                ElseIf ccR.itR.Ibwonilsu = 271 Then
                    Call chamgoAdd(cdR.cgR, "271일째: " & Format(myVal(adR.jrR.Ymd), "0000년00월00일"), adR.jrR.Ymd, "1", "MX999", "", 0, "", False, 0, False)
                ElseIf ccR.itR.Ibwonilsu = 361 Then
                    Call chamgoAdd(cdR.cgR, "361일째: " & Format(myVal(adR.jrR.Ymd), "0000년00월00일"), adR.jrR.Ymd, "1", "MX999", "", 0, "", False, 0, False)
                End If
            Else
                If ccR.itR.Ibwonilsu = 181 Then
                    Call chamgoAdd(cdR.cgR, "181일째: " & Format(myVal(adR.jrR.Ymd), "0000년00월00일"), adR.jrR.Ymd, "1", "MX999", "", 0, "", False, 0, False)
                ElseIf ccR.itR.Ibwonilsu = 361 Then
                    Call chamgoAdd(cdR.cgR, "361일째: " & Format(myVal(adR.jrR.Ymd), "0000년00월00일"), adR.jrR.Ymd, "1", "MX999", "", 0, "", False, 0, False)
                End If
            End If
        End If

        ' Outpatient records call dateKwamokChamgoAdd only when they are dated before 20130701 or
        ' have Yuhyung above "05".
        If Trim(adR.jrR.Weibgu) = "2" Then
            If Not (Trim(adR.jrR.Ymd) >= "20130701" And Trim(adR.jrR.Yuhyung) <= "05") Then
                Call dateKwamokChamgoAdd(odeR, cdR, adR.jrR.Ymd) '외래 통합 체크
            End If
        End If

        ' Unlike the Npyn path, the row here is chosen by ackGubun, Jy and the switch record
        ' together.
        idx = ayIndexSeek(ccR, cdR.ackGubun, cdR.Jy, adR.swR)

        With ccR.ayR(idx)
            .Hanbang = cdR.Hanbang
            ' On the DRG path (Sw1 "Y"), the calculation runs on a single record of the stay. When
            ' the month and the admission are both from 201207 onward, that record is the
            ' discharge date (Teymd). Otherwise it is the admission date (Ibymd).
            If UCase(Trim(adR.swR.Sw1)) = "Y" Then
                If Trim(odeR.dbYm) >= "201207" And Trim(ccR.itR.Ibymd) >= "20120701" Then
                    If Trim(ccR.itR.Teymd) = Trim(adR.jrR.Ymd) Then
                        ' A failed calculation returns False before any counter is updated. Only
                        ' Hanbang has already been written to the row at this point.
                        If Not drgCalculate20120701(odeR, ccR.ayR(idx), cdR.cgR, adR, ccR.wjR, ccR.itR, clsCalculate, cdR.jcTable) Then
                            ayRecordSetting = False
                            Exit Function
                        End If
                        ' drgSebuInsert adds entries to cdR.trR, and those reach the row only
                        ' because treatmentRecordJoin runs later, at the end of this function.
                        If odeR.dbDRGNew = True And Trim(.drgSebu) <> "" Then
                            Call drgSebuInsert(cdR.trR, .drgSebu, ccR.itR.Ibymd)
                        End If
                    End If
                Else
                    If Trim(ccR.itR.Ibymd) = Trim(adR.jrR.Ymd) Then
                        drgCalculate(odeR, ccR.ayR(idx), adR, ccR.itR, clsCalculate)
                    End If
                End If
            Else
                ' The AndAlso chain short-circuits, so drgYesSeek and eelExist are only called
                ' after every cheaper field test has passed. eelExist also stops error 201 from
                ' being recorded twice for the same chart and Yuhyung.
                If UCase(odeR.dbYh) <> "H" AndAlso WSREC.HanLocalYn = False _
                AndAlso UCase(WKSREC(adR.jrR.Saup).kSetup4) <> "Y" _
                AndAlso Trim(adR.jrR.Weibgu) = "1" _
                AndAlso Trim(adR.jrR.Yuhyung) = "04" _
                AndAlso Trim(ccR.itR.Ibymd) >= "20120701" _
                AndAlso Trim(ccR.itR.It17) <> "4" _
                AndAlso Trim(ccR.itR.Teymd) = Trim(adR.jrR.Ymd) _
                AndAlso drgYesSeek(adR.jrR.Saup, adR.jrR.Chart, adR.jrR.Yuhyung, ccR.itR.Ibymd, ccR.itR.Chungymd, ccR.itR.Teymd, ccR.wjR.Jumin) _
                AndAlso eelExist(adR.jrR.Chart, adR.jrR.Yuhyung, "201") = False Then
                    ' Recording error 201 makes the function return False, so this record is not
                    ' merged into the row.
                    Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "201", odeR.eclR(201).errorName, adR.jrR.Ymd, "", "", "", "", "", "")

                    ayRecordSetting = False

                    Exit Function
                End If
            End If

            .Jy = cdR.Jy
            .ackGubun = cdR.ackGubun
            ' jinHaesu takes the upper bound of the 1-based dkR array, which is the entry count.
            ' It is replaced by 1 whenever WSREC.Local is not "M".
            .jinHaesu = UBound(cdR.dkR)

            If UCase(WSREC.Local) <> "M" Then
                .jinHaesu = 1
            End If

            ' Ymd always holds the date of the most recently merged record, regardless of order.
            .Ymd = Trim(adR.jrR.Ymd)

            If Trim(.Symd) = "" Or Trim(.Symd) > Trim(adR.jrR.Ymd) Then
                .Symd = adR.jrR.Ymd
            End If

            If Trim(.Eymd) = "" Or Trim(.Eymd) < Trim(adR.jrR.Ymd) Then
                .Eymd = adR.jrR.Ymd
            End If

            If UCase(Trim(adR.swR.susulChk)) = "Y" Then
                .Susulyn = "Y"
            End If

            ' An outpatient record counts a day when its date differs from Svymd. When it matches
            ' Svymd, it still counts if the row has no days yet. Example: a row with Ilsu 0 and a
            ' record on Svymd gets 1, while a row with Ilsu 2 stays at 2.
            If Trim(adR.jrR.Weibgu) = "2" Then
                If Trim(Svymd) <> Trim(adR.jrR.Ymd) Then
                    .Ilsu = .Ilsu + 1
                ElseIf Trim(Svymd) = Trim(adR.jrR.Ymd) And .Ilsu = 0 Then
                    .Ilsu = .Ilsu + 1
                End If
            Else
                .Ilsu = .Ilsu + 1
            End If

            ' The A-fields are updated for outpatient records in three cases: Jy "1" with Yuhyung
            ' "05" and Gajungyn "Y"; ackGubun "090" or "091"; or Jy "5" from 20090401 with
            ' Gongsang "E" or "F".
            If Trim(adR.jrR.Weibgu) = "2" And ((Trim(adR.jrR.Jy) = "1" And Trim(adR.jrR.Yuhyung) = "05" And UCase(adR.swR.Gajungyn) = "Y") _
                Or Trim(.ackGubun) = "090" Or Trim(.ackGubun) = "091" _
                Or (Trim(adR.jrR.Jy) = "5" And Trim(adR.jrR.Ymd) >= "20090401" _
                    And (UCase(adR.jrR.Gongsang) = "E" Or UCase(adR.jrR.Gongsang) = "F"))) Then
                ' When Local is not "M", a Yuhyung "04" record under ackGubun "091" always adds
                ' bonKumak. Any other qualifying record adds an AIlsu day when it carries a claim
                ' amount, and adds bonKumak when it does not.
                If UCase(Trim(WSREC.Local)) <> "M" And Trim(adR.jrR.Yuhyung) = "04" And Trim(.ackGubun) = "091" Then
                    .ABonKumak = .ABonKumak + adR.totR.bonKumak
                ElseIf adR.totR.chungKumak > 0 Then
                    .AIlsu = .AIlsu + 1
                Else
                    .ABonKumak = .ABonKumak + adR.totR.bonKumak
                End If
            End If

            ' Herbal-medicine (Hanbang) rows use the H-suffixed day counters in place of the
            ' regular ones.
            If cdR.Hanbang = True Then
                If adR.chkR.teMedDayH > 0 Or adR.chkR.teMedDay2H > 0 Or adR.chkR.weTotDayH > 0 Or adR.chkR.herbsDay > 0 Then
                    If Trim(adR.jrR.Weibgu) = "2" Then
                        ' During an herbs test work with status "R", herbsDay is added whole.
                        ' Otherwise weTotDayH is added minus the record's own day.
                        If UCase(adR.swR.herbsTestWork) = "Y" And UCase(adR.swR.testWorkStatus) = "R" Then
                            .ToyakIlsu = .ToyakIlsu + adR.chkR.herbsDay
                        ElseIf adR.chkR.weTotDayH > 0 Then
                            .ToyakIlsu = .ToyakIlsu + adR.chkR.weTotDayH - 1
                        End If
                    Else
                        ' Inpatient records add the larger of teMedDay2H and teMedDayH, and a tie
                        ' goes to teMedDayH. Example: 4 and 4 adds 4.
                        If adR.chkR.teMedDay2H > adR.chkR.teMedDayH Then
                            If adR.chkR.teMedDay2H > 0 Then
                                .ToyakIlsu = .ToyakIlsu + adR.chkR.teMedDay2H
                            End If
                        ElseIf adR.chkR.teMedDayH > 0 Then
                            .ToyakIlsu = .ToyakIlsu + adR.chkR.teMedDayH
                        End If
                    End If
                End If
            Else
                If adR.chkR.teMedDay > 0 Or adR.chkR.teMedDay2 > 0 Or adR.chkR.etcInjDay > 0 Or adR.chkR.weTotDay > 0 Or adR.chkR.weEmMedDay Then
                    If Trim(adR.jrR.Weibgu) = "2" Then
                        ' Yuhyung "05" with Tusukyn "Y" adds no medication days. Otherwise the
                        ' larger of weTotDay and etcInjDay, minus one, is added; nothing is added when both are zero.
                        If Not (Trim(adR.jrR.Yuhyung) = "05" And UCase(adR.swR.Tusukyn) = "Y") Then
                            If adR.chkR.weTotDay >= adR.chkR.etcInjDay Then
                                If adR.chkR.weTotDay > 0 Then .ToyakIlsu = .ToyakIlsu + adR.chkR.weTotDay - 1
                            Else
                                .ToyakIlsu = .ToyakIlsu + adR.chkR.etcInjDay - 1
                            End If
                        End If
                    Else
                        ' Inpatient records add the larger of teMedDay2 and teMedDay, with ties
                        ' going to teMedDay. Nothing is added when both are zero.
                        If adR.chkR.teMedDay2 > adR.chkR.teMedDay Then
                            If adR.chkR.teMedDay2 > 0 Then
                                .ToyakIlsu = .ToyakIlsu + adR.chkR.teMedDay2
                            End If
                        ElseIf adR.chkR.teMedDay > 0 Then
                            .ToyakIlsu = .ToyakIlsu + adR.chkR.teMedDay
                        End If
                    End If
                End If
            End If

            ' rDay accumulates dpMedDay for inpatient records only.
            If Trim(adR.jrR.Weibgu) = "1" And adR.chkR.dpMedDay > 0 Then
                .rDay = .rDay + adR.chkR.dpMedDay
            End If

            ' Each qualifying record counts as one ToyakHaesu: an outpatient record with Outyn "Y"
            ' and Cherbang not "Y", that is either Yuhyung "05" from 20080401 or Yuhyung "04" from
            ' 20090401 with Gongsang "E" or "F".
            If Trim(adR.jrR.Weibgu) = "2" And UCase(adR.swR.Cherbang) <> "Y" And UCase(adR.swR.Outyn) = "Y" And _
                ((Trim(adR.jrR.Yuhyung) = "05" And Trim(adR.jrR.Ymd) >= "20080401") _
                    Or (Trim(adR.jrR.Yuhyung) = "04" And Trim(adR.jrR.Ymd) >= "20090401" And (UCase(adR.jrR.Gongsang) = "E" Or UCase(adR.jrR.Gongsang) = "F"))) Then
                .ToyakHaesu = .ToyakHaesu + 1
            End If

            ' For outpatients, MedIlsu adds the whole weTotDay(H), with no minus-one. For
            ' inpatients it adds teMedDay(H) plus teIbMedDay(H) when teMedDay(H) is positive, and
            ' the ib total otherwise.
            If cdR.Hanbang = True Then
                If Trim(adR.jrR.Weibgu) = "2" Then
                    .MedIlsu = .MedIlsu + adR.chkR.weTotDayH
                Else
                    If adR.chkR.teMedDayH > 0 Then
                        .MedIlsu = .MedIlsu + adR.chkR.teMedDayH + adR.chkR.teIbMedDayH
                    Else
                        .MedIlsu = .MedIlsu + adR.chkR.ibTotDayH
                    End If
                End If
            Else
                If Trim(adR.jrR.Weibgu) = "2" Then
                    .MedIlsu = .MedIlsu + adR.chkR.weTotDay
                Else
                    If adR.chkR.teMedDay > 0 Then
                        .MedIlsu = .MedIlsu + adR.chkR.teMedDay + adR.chkR.teIbMedDay
                    Else
                        .MedIlsu = .MedIlsu + adR.chkR.ibTotDay
                    End If
                End If

                ' Injection days are summed only for non-Hanbang rows, and both branches add the
                ' same value.
                If adR.chkR.injTotDay > 0 Then
                    If Trim(adR.jrR.Weibgu) = "2" Then
                        .InjIlsu = .InjIlsu + adR.chkR.injTotDay
                    Else
                        .InjIlsu = .InjIlsu + adR.chkR.injTotDay
                    End If
                End If
            End If

            ' This extension applies to Hanbang rows as well, using the regular teMedDay counter.
            If Trim(adR.jrR.Weibgu) = "1" Then
                If .InjIlsu > 0 And adR.chkR.teMedDay > 0 Then .InjIlsu = .InjIlsu + adR.chkR.teMedDay
            End If

            .Chocnt = .Chocnt + adR.chkR.choCnt
            .Jaecnt = .Jaecnt + adR.chkR.jaeCnt
            .Chosimcnt = .Chosimcnt + adR.chkR.choSimCnt
            .Jaesimcnt = .Jaesimcnt + adR.chkR.jaeSimCnt
            .disChosimcnt = .disChosimcnt + adR.chkR.choSimDisCnt
            .disJaesimcnt = .disJaesimcnt + adR.chkR.jaeSimDisCnt

            ' The visit-day mark works as on the Npyn path: the day number taken from Dd indexes
            ' Naewonil.
            .Naewonil(myVal(adR.jrR.Dd)) = "9"

            ' Every field from here to the coronavirus flags is overwritten on each merge, so the
            ' last merged record wins.
            .Jongbl = Trim(ccR.wjR.Jongbl)
            .Gongsang = Trim(adR.jrR.Gongsang)
            .Sw1 = adR.swR.Sw1
            .Sw3 = adR.swR.Sw3
            .Sw4 = adR.swR.Sw4
            .Sw5 = adR.swR.Sw5
            .Sw6 = adR.swR.Sw6
            .Sw7 = adR.swR.Sw7
            .Sw8 = adR.swR.Sw8
            .Sw9 = adR.swR.Sw9
            .Sw12 = adR.swR.Sw12
            .Sw13 = adR.swR.Sw13
            .Sw16 = adR.swR.Sw16
            .Sw18 = adR.swR.Sw18


            .Sw20 = adR.swR.Sw20
            .Sw23 = adR.swR.Sw23
            .Sw25 = adR.swR.Sw25
            .GajungYN = adR.swR.Gajungyn
            .It9 = ccR.itR.It9

            .Sw26 = adR.swR.Sw26
            .Sw27 = adR.swR.Sw27
            .Sw28 = adR.swR.Sw28
            .Sw29 = adR.swR.Sw29
            .Sw30 = adR.swR.Sw30
            .Sw31 = adR.swR.Sw31
            .Sw32 = adR.swR.Sw32
            .Sw33 = adR.swR.Sw33
            .Sw34 = adR.swR.Sw34
            .Sw35 = adR.swR.Sw35
            .Sw36 = adR.swR.Sw36
            .Sw37 = adR.swR.Sw37
            .Sw38 = adR.swR.Sw38
            .Sw39 = adR.swR.Sw39
            .Sw40 = adR.swR.Sw40
            .Sw44 = adR.swR.Sw44
            .Sw45 = adR.swR.Sw45
            .Sw46 = adR.swR.Sw46
            .Sw47 = adR.swR.Sw47
            .Sw51 = adR.swR.Sw51
            .Sw52 = adR.swR.Sw52
            .Sw53 = adR.swR.Sw53
            .mansugAdded = adR.swR.Sw41
            .hyupjinYn = adR.swR.Hyupjinyn
            .swNai = adR.swR.Nai
            .opTestWork = adR.swR.opTestWork
            .chronicTestWork = adR.swR.chronicTestWork
            .voucherTestWork = adR.swR.voucherTestWork
            .testWorkStatus = adR.swR.testWorkStatus
            .vCode = adR.swR.vCode
            .notAddIlsu = adR.swR.notAddIlsu
            .sisulOutCheck = adR.swR.sisulOutCheck
            .smartTestWork = adR.swR.smartTestWork

            .mediRePrescribe = adR.swR.mediRePrescribe
            .roomException = adR.swR.roomException
            .highRiskPregnant = adR.swR.highRiskPregnant
            .itVCode = ccR.itR.vCode
            .choronaSupport = adR.swR.choronaSupport

            ' isMT014 stays True once set by any merged record.
            If .isMT014 = False Then
                .isMT014 = adR.swR.isMT014
            End If

            .isInspect = adR.swR.isInspect


            .coronaHomeTherapy = adR.swR.coronaHomeTherapy
            .coronaHomeTheapyIndex = adR.swR.coronaHomeTheapyIndex
            .coronaTherapyCenter = adR.swR.coronaTherapyCenter
            .coronaConfrontationTherapy = adR.swR.coronaConfrontationTherapy
            .coronaSisulVisit = adR.swR.coronaSisulVisit
            .coronaSisulTherapy = adR.swR.coronaSisulTherapy
            .coronaPsySisulVisit = adR.swR.coronaPsySisulVisit
            .coronaJangSisulVisit = adR.swR.coronaJangSisulVisit

            .herbsTestWork = adR.swR.herbsTestWork
            .herbsDisease = adR.swR.herbsDisease
            ' The three doctor fields are filled together, only once, keyed on docMeonheo being
            ' empty.
            If Trim(.docMeonheo) = "" Then
                .docJinchal = Trim(adR.jrR.docJinchal)

                .docKind = Trim(adR.jrR.docKind)
                .docMeonheo = Trim(adR.jrR.docMeonheo)
            End If

            ' jinKumak is accumulated only for outpatient Yuhyung "04" records that have Sw24 "Y"
            ' and a positive amount.
            If Trim(adR.jrR.Weibgu) = "2" And Trim(adR.jrR.Yuhyung) = "04" _
                    And UCase(adR.swR.Sw24) = "Y" And adR.totR.jinKumak > 0 Then
                .jinKumak = .jinKumak + adR.totR.jinKumak
            End If


            ' When these conditions hold and the record is claimed, its yakKumak is replaced by
            ' KiYs(111) before the addition below. The caller also sees the replaced value in
            ' adR.totR.
            If (Trim(adR.jrR.Yuhyung) = "05" Or (Trim(adR.jrR.Yuhyung) = "04" _
                     And Trim(adR.jrR.Ymd) >= "20090401" _
                     And (UCase(adR.jrR.Gongsang) = "E" Or UCase(adR.jrR.Gongsang) = "F"))) _
                And ((Trim(adR.jrR.Ymd) > "20000630" And UCase(Trim(adR.swR.Cherbang)) = "Y") _
                     Or (Trim(adR.jrR.Ymd) >= "20080401" And UCase(adR.swR.Outyn) <> "Y")) _
                And adR.totR.chungKumak > 0 Then
                adR.totR.yakKumak = adR.kbysR.KiYs(111)
            End If

            If adR.totR.yakKumak > 0 Then
                .Yakkum = .Yakkum + adR.totR.yakKumak
            End If


            ' Tusukyn is sticky: once "Y", later records cannot change it. Until then it follows
            ' the latest record, upper-cased.
            If UCase(.Tusukyn) <> "Y" Then
                .Tusukyn = UCase(adR.swR.Tusukyn)
            End If


            .acceptNO = Trim(ccR.wjR.Wj15)
            .vouchNO = Trim(ccR.wjR.Wj16)
            .jaboKiho = Trim(ccR.wjR.Wj17)

            '약제 관련계산
            If Trim(adR.jrR.Ymd) >= "20090601" And UBound(cdR.pcR) > 0 Then
                Dim myungju As String
                ' The CT001 note text is looked up once per record. When it is found, it is
                ' attached to prescriptions from 20090601 onward.
                myungju = myungChamgoSeek(odeR.dbJDbName, cdR.jcTable, adR.jrR, "CT001",
                                          False, False, False, "",
                                          Nothing, ccR.cdsR.jinryoDS)
                If Trim(myungju) <> "" Then
                    If UCase(odeR.dbSde) = "S" Then
                        myungju = "동일성분의약품중복처방사유," & myungju
                    End If
                    Dim ilsu As Integer = 0
                    ' ilsu holds the previous Gyobu, so consecutive prescriptions with the same
                    ' Gyobu produce a single note. Example: Gyobu 1, 1, 2 adds two notes, keyed
                    ' "20240315" & "00001" and "20240315" & "00002". Non-adjacent repeats such as
                    ' 1, 2, 1 produce three.
                    For ii As Integer = 1 To UBound(cdR.pcR)
                        If ilsu <> cdR.pcR(ii).Gyobu Then
                            Call chamgoAdd(cdR.cgR, myungju, adR.jrR.Ymd, "4", "CT001", "", 0, adR.jrR.Ymd & Format(Val(cdR.pcR(ii).Gyobu), "00000"), False, 0, False)
                            ilsu = cdR.pcR(ii).Gyobu
                        End If
                    Next
                End If

                ' A CT003 note with body "Y" is added under the same once-per-Gyobu-run rule. It
                ' is prefixed when dbSde is "S".
                If UCase(adR.swR.비대면진료시범사업) = "Y" Then
                    myungju = "Y"
                    If UCase(odeR.dbSde) = "S" Then
                        myungju = "비대면처방," & myungju
                    End If
                    Dim ilsu As Integer = 0
                    For ii As Integer = 1 To UBound(cdR.pcR)
                        If ilsu <> cdR.pcR(ii).Gyobu Then
                            Call chamgoAdd(cdR.cgR, myungju, adR.jrR.Ymd, "4", "CT003", "", 0, adR.jrR.Ymd & Format(Val(cdR.pcR(ii).Gyobu), "00000"), False, 0, False)
                            ilsu = cdR.pcR(ii).Gyobu
                        End If
                    Next
                End If
            End If

            ' Only inpatient Sw18 records whose wdrgImjongDate parses as a date reach this block.
            ' The first date is kept, and the last is the largest seen; an empty lastImjongDate
            ' compares below any date.
            If Trim(adR.jrR.Weibgu) = "1" And UCase(adR.swR.Sw18) = "Y" And Trim(adR.swR.wdrgImjongDate) <> "" _
                    And IsDate(Format(myVal(adR.swR.wdrgImjongDate), "0000-00-00")) Then
                If Trim(.wdrgFirstImjongDate) = "" Then
                    .wdrgFirstImjongDate = adR.swR.wdrgImjongDate
                End If

                If Trim(adR.swR.wdrgImjongDate) > Trim(.lastImjongDate) Then
                    .lastImjongDate = adR.swR.wdrgImjongDate
                End If

                ' When first and last differ, the end date is the last date plus one day, capped
                ' at the discharge date Teymd. Example: first 20240301 and last 20240310 give
                ' 20240311, which becomes 20240310 if Teymd is 20240310.
                If Trim(.wdrgFirstImjongDate) = Trim(.lastImjongDate) Then
                    .wdrgLastImjongDate = .lastImjongDate
                Else
                    .wdrgLastImjongDate = Format(DateAdd("d", 1, Format(myVal(.lastImjongDate), "0000-00-00")), "yyyyMMdd")
                End If

                If Trim(.wdrgLastImjongDate) > Trim(ccR.itR.Teymd) Then
                    .wdrgLastImjongDate = ccR.itR.Teymd
                End If
            End If

            .Sanghae = adR.swR.Sw21

            ' msg4SpecialCode is updated only by outpatient Yuhyung "05" records.
            If Trim(adR.jrR.Weibgu) = "2" And Trim(adR.jrR.Yuhyung) = "05" Then
                .msg4SpecialCode = adR.msg4R.admSpecialcode
            End If
            .resClinic = adR.swR.resClinic
            .spyGubun = ccR.itR.spyGubun
            .fastAntigenTest = adR.swR.fastAntigenTest
            .jrGubun = adR.jrR.Jr1

            .Sex = adR.jrR.Sex
            If Trim(.Age) = "" Then .Age = adR.jrR.Age
            If Trim(.Jinchal) = "" Then
                .Jinchal = adR.jrR.Jinchal
                .jinchalName = adR.jrR.jinchalName
            End If
            .otherTherapy = adR.swR.otherTherapy
            .otherStatus = adR.swR.otherStatus

            ' otherIndex is reset on each merge, so it keeps a value only while the latest record
            ' has otherTherapy "Y".
            .otherIndex = 0
            If UCase(.otherTherapy) = "Y" Then
                .otherIndex = adR.swR.otherIndex
            End If


            .itSanghae = ccR.itR.It7

            '코로나 추가 [CV191]
            .coronaTherapy = adR.swR.coronaTherapy
            .장애인주치의 = adR.swR.장애인주치의
            .장애인주치의검진바우처 = adR.swR.장애인주치의검진바우처
            .일차의료방문진료시범사업 = adR.swR.일차의료방문진료시범사업
            .일차의료방문진료특정대상자 = adR.swR.일차의료방문진료특정대상자

            .bsType = adR.swR.bsType
            .outConsult = adR.swR.outConsult
            .외래산정특례협진여부 = adR.swR.외래산정특례협진여부
            .코로나19진단검사여부 = adR.swR.코로나19진단검사여부
            .비대면진료시범사업 = adR.swR.비대면진료시범사업
            .자립준비대상자 = adR.swR.자립준비대상자 '건강검진 관련 추가 [CI001]
            .보훈감면환자 = adR.swR.보훈감면환자 '건강검진 관련 추가 [CI001]
            .일차의료만성질환 = adR.swR.일차의료만성질환 '건강검진 관련 추가 [CI001]
            .본인부담차등대상 = adR.swR.본인부담차등대상 '건강검진 관련 추가 [CI001]


            .상종구조전환진료의뢰 = adR.swR.상종구조전환진료의뢰 '상급종합병원 구조전환 [CV144]
            .상종구조전환회송관리 = adR.swR.상종구조전환회송관리

            .vsCode = adR.swR.vsCode

            ' The whole kbysR structure is replaced on each merge, as on the Npyn path.
            .kbysR = ccR.kbysR

            ' The joins run last so that notes added above (milestones, CT001, CT003) and the DRG
            ' detail entries in cdR are all carried into the row.
            If UBound(cdR.cgR) > 0 Then
                Call chamgoRecordJoin(.cgR, cdR.cgR)
            End If

            If UBound(cdR.dsR) > 0 Then
                Call diseaseRecordJoin(.dsR, cdR.dsR)
            End If
            If UBound(cdR.pcR) > 0 Then
                Call prescriptionCodeRecordJoin(.pcR, cdR.pcR)
            End If
            If UBound(cdR.trR) > 0 Then
                Call treatmentRecordJoin(odeR, .trR, cdR.trR, adR, ccR.itR)
            End If
            If UBound(cdR.ylR) > 0 Then
                Call ysCodeListRecordJoin(.ylR, cdR.ylR)
            End If

        End With
        ' Reached only when neither the DRG calculation failed nor error 201 was recorded.
        ayRecordSetting = True

    End Function
End Module
