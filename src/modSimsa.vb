Option Strict Off
Option Explicit On

Imports cspModCommon

Partial Module modSimsa

    ''' <summary>
    ''' Splits the reviewed total in scR.totR into the patient share (bonKumak), the jang share
    ''' (jangKumak) and the claim (chungKumak), then copies the results into scR.giR. scR is
    ''' changed in place. odeR is only read, for dbYm, dbGubun and dbChunggu. KiYs entries are
    ''' used as percentages, divided by 100, wherever a flat factor is not written out. The
    ''' branches also depend on WSREC.Local and WSREC.CityYn.
    ''' </summary>
    Public Function bonCalculateOnSimsa(ByRef odeR As modChunggu.DBEntri, ByRef scR As cspCalculateStructure.clsCalculateStructure.simsaCheckRecord) As Boolean

        ' Every step below works on scR through this With block. totR carries the working amounts
        ' and giR receives the results. swR supplies the switch flags and kbysR the rate table
        ' KiYs. itR and wjR are read for a few extra codes. Because scR is passed ByRef, each
        ' intermediate change to totR.chongKumak, including the temporary removals, is made on the
        ' caller's record itself.
        With scR
            ' The op, ms and la parts are taken out of the total so that no rate in the block
            ' below applies to them. The restore after the block puts them back, and the op and ms
            ' parts are then charged on their own. E.g. a total of 300000 with op 50000, ms 30000
            ' and la 20000 leaves 200000 as the rate base.
            .totR.chongKumak = .totR.chongKumak - .totR.opChongKumak - .totR.msChongKumak - .totR.laChongKumak
            ' hideTuberKumak comes out only when positive. The matching restore after the rate
            ' block uses the same test, so a zero or negative value is neither removed nor added
            ' and leaves the total as it was.
            If .totR.hideTuberKumak > 0 Then .totR.chongKumak = .totR.chongKumak - .totR.hideTuberKumak

            ' A total of zero or less after the removals skips the whole rate block and leaves
            ' bonKumak at its incoming value. The restore, surcharge and rounding steps below
            ' still run.
            If .totR.chongKumak > 0 Then

                ' Weibgu "1" selects the rules in this half. Every other value goes to the
                ' Else branch far below.
                If Trim(.giR.Weibgu) = "1" Then
                    ' notAddIlsu is tested before any Yuhyung, Jongbl or switch rule, so it
                    ' overrides all of them in this half. None of the satJinchal removal and
                    ' restore steps inside the Select run on this path, so satJinchal stays inside
                    ' the 20 percent base.
                    If .swR.notAddIlsu = True Then
                        ' Flat 20 percent of the reduced total, with no flag or date
                        ' consulted. The Yuhyung overrides after the Select still apply.
                        .totR.bonKumak = .totR.chongKumak * 0.2
                    Else
                        ' Yuhyung is trimmed before matching, so surrounding spaces do not change
                        ' the case. Codes from "06" upward match neither case in this Select, and
                        ' bonKumak then keeps its incoming value until the Yuhyung overrides that
                        ' follow it.
                        Select Case Trim(.giR.Yuhyung)
                            ' This is a text comparison. "01" to "04" land here, and so does
                            ' an empty Yuhyung. A one-character code such as "4" sorts after
                            ' "05" and matches neither case, so codes must be two characters.
                            Case Is < "05"
                                ' satJinchal leaves the base only when Local is not "M", Symd is
                                ' at or after its cutoff and the amount is positive. The same test
                                ' after the flag branches adds it back, so both tests must stay
                                ' identical or the total would drift by satJinchal. E.g. 120000
                                ' with satJinchal 20000 gives a rate base of 100000.
                                If UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20131001" And .totR.satJinchal > 0 Then .totR.chongKumak = .totR.chongKumak - .totR.satJinchal
                                '2006.01.01 직원
                                If UCase(.swR.Sw6) = "Y" Or UCase(.swR.Sw3) = "S" Or UCase(.swR.Sw6) = "S" Or UCase(.swR.Sw9) = "S" _
                                Or UCase(.swR.Sw37) = "Y" Then

                                    ' The flags are tested in this order, so Sw9 "S" wins over
                                    ' Sw6 and Sw3 when several are set. If no inner test
                                    ' matches, such as Sw6 "S" before its cutoff, bonKumak
                                    ' keeps its incoming value.
                                    If UCase(.swR.Sw9) = "S" Then
                                        ' Meals (Sikdae) are split out and charged at
                                        ' KiYs(219), and the rest at a flat 5 percent. E.g. a
                                        ' total of 100000 with meals 10000 and KiYs(219) at 20
                                        ' gives 90000 x 0.05 + 10000 x 0.2 = 6500.
                                        .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * 0.05 + .totR.Sikdae * (.kbysR.KiYs(219) / 100)

                                    ElseIf Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then
                                        ' Sw6 "S" is reached only when Sw9 is not "S" and Symd is
                                        ' at or after its cutoff. An earlier Sw6 "S" record fails
                                        ' the Sw6 "Y" test below as well, so only Sw3 "S" after
                                        ' its own cutoff or Sw37 "Y" can still set bonKumak for
                                        ' it.
                                        .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(110) / 100) + .totR.Sikdae * (.kbysR.KiYs(219) / 100)

                                    ElseIf UCase(.swR.Sw6) = "Y" Then
                                        ' Symd is compared as text, so dates order correctly
                                        ' only as eight-digit year-month-day strings with
                                        ' leading zeros. The same holds for every Symd test in
                                        ' this function.
                                        If Trim(.Symd) >= "20080101" Then
                                            ' The non-meal part is charged at KiYs(197) and the
                                            ' meal part at KiYs(219). E.g. 80000 with meals 8000,
                                            ' KiYs(197) at 10 and KiYs(219) at 20 gives 72000 x
                                            ' 0.1 + 8000 x 0.2 = 7200 + 1600 = 8800.
                                            .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(197) / 100) + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                        Else
                                            ' Before the cutoff the meal amount is gasanSikdae
                                            ' at KiYs(214) instead of Sikdae at KiYs(219).
                                            .totR.bonKumak = (.totR.chongKumak - .totR.gasanSikdae) * (.kbysR.KiYs(197) / 100) + .totR.gasanSikdae * (.kbysR.KiYs(214) / 100)
                                        End If
                                    ElseIf Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                        ' Sw3 "S" applies only from its cutoff. An earlier record
                                        ' whose only set flag is Sw3 "S" falls through to Sw37,
                                        ' and without Sw37 "Y" it leaves bonKumak unchanged.
                                        .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(68) / 100) + .totR.Sikdae * (.kbysR.KiYs(219) / 100)

                                    ElseIf UCase(.swR.Sw37) = "Y" Then
                                        ' Sw37 "Y" is last in this chain, so it takes effect only
                                        ' when none of the Sw9, Sw6 and Sw3 tests above matched.
                                        ' Its rate KiYs(275) is also used for Sw37 in the Jongbl
                                        ' "2" and "7" case below.
                                        .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(275) / 100) + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                    End If

                                ElseIf UCase(.swR.Sw4) = "Y" Or UCase(.swR.Sw38) = "Y" Then

                                    ' Sw4 or Sw38 "Y" charge the patient the meal share only.
                                    If Trim(.Symd) >= "20080101" Then
                                        ' On this path the treatment part costs the patient
                                        ' nothing, and only meals are charged. E.g. meals of 12000
                                        ' with KiYs(219) at 20 give 2400, whatever the size of the
                                        ' rest of the total.
                                        .totR.bonKumak = .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                    Else
                                        ' Before the cutoff the meal amount is gasanSikdae at
                                        ' KiYs(214), the same meal rule the Sw6 "Y" branch above
                                        ' uses for earlier dates.
                                        .totR.bonKumak = .totR.gasanSikdae * (.kbysR.KiYs(214) / 100)
                                    End If
                                ElseIf UCase(.swR.Sw9) = "Y" Then
                                    ' Sw9 "Y" is a different path from Sw9 "S" above. It is
                                    ' reached only when none of Sw6 "Y", Sw3 "S", Sw6 "S", Sw9 "S"
                                    ' or Sw37 "Y" is set and neither Sw4 nor Sw38 is "Y".
                                    If Trim(.Symd) >= "20080101" Then
                                        ' With Sw8 "F005" only meals are charged. Other Sw8
                                        ' values add the rest at KiYs(220).
                                        If UCase(.swR.Sw8) = "F005" Then
                                            .totR.bonKumak = .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                        Else
                                            ' E.g. 100000 with meals 10000, KiYs(220) at 10 and
                                            ' KiYs(219) at 20 gives 90000 x 0.1 + 10000 x 0.2 =
                                            ' 9000 + 2000 = 11000.
                                            .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(220) / 100) + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                        End If
                                    Else
                                        ' Before the cutoff Sw8 is not consulted, and only
                                        ' gasanSikdae is charged, so the treatment part is free
                                        ' here as well.
                                        .totR.bonKumak = .totR.gasanSikdae * (.kbysR.KiYs(214) / 100)
                                    End If
                                ElseIf UCase(.swR.Sw12) = "F006" Then
                                    ' Sw12 goes through UCase before the comparison with "F006",
                                    ' so lower-case input matches too. This test comes before
                                    ' Sw16, Sw30 and the default path, so it wins when several of
                                    ' them are set.
                                    .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(249) / 100) + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                ElseIf UCase(.swR.Sw16) = "Y" Then
                                    ' Flat 30 percent on the amount without meals, in place of
                                    ' a KiYs rate.
                                    .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * 0.3 + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                ElseIf UCase(.swR.Sw30) = "Y" Then
                                    ' Sw30 "Y" and "S" apply different rates, KiYs(272) and
                                    ' KiYs(279), to the same non-meal base. Both add meals at
                                    ' KiYs(219), and Sw30 "Y" is tested first.
                                    .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(272) / 100) + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                ElseIf UCase(.swR.Sw30) = "S" Then
                                    .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(279) / 100) + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                Else
                                    ' This default path is reached only when none of the switch
                                    ' tests above matched. CT is charged at KiYs(3) here and is
                                    ' kept out of the later KiYs(8) base, so it is never charged
                                    ' at both rates.
                                    If .totR.CTkumak > 0 Then
                                        ' From here on this path adds to bonKumak rather than
                                        ' assigning it. It builds on whatever value the record
                                        ' carried in, since nothing in this function resets
                                        ' bonKumak first.
                                        .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(3) / 100)
                                    End If
                                    ' From the cutoff meals are Sikdae at KiYs(219), and before it
                                    ' gasanSikdae at KiYs(214). Either way the meals and CT are
                                    ' taken out of the KiYs(8) base below.
                                    If Trim(.Symd) >= "20080101" Then
                                        '' 입원환자 HIV/AIDS 감염환자 자부담율 경감 2018041.13
                                        If Trim(.itR.It10) >= "20160701" And Trim(.Symd) >= "20160701" Then
                                            ' Inpatient parts are split out only when both It10
                                            ' and Symd reach the cutoff. Otherwise meals and the
                                            ' rest are charged without that split.
                                            .totR.ibChongKumak = .totR.ibwonKumak1 + .totR.ibwonKumak2 + .totR.isolationRoomKumak
                                            ' Two inpatient parts at their own rates, plus the
                                            ' isolation room at a flat 10 percent. E.g. with
                                            ' KiYs(276) at 20 and KiYs(277) at 10, amounts of
                                            ' 50000, 30000 and 10000 give 10000 + 3000 + 1000 =
                                            ' 14000.
                                            .totR.ibBonKumak = .totR.ibwonKumak1 * (.kbysR.KiYs(276) / 100) + .totR.ibwonKumak2 * (.kbysR.KiYs(277) / 100) _
                                            + .totR.isolationRoomKumak * 0.1

                                            ' Rounded before the claim part is derived, so
                                            ' ibBonKumak plus ibChungKumak equals ibChongKumak
                                            ' exactly.
                                            .totR.ibBonKumak = RoundD(.totR.ibBonKumak, 1, True, "-")
                                            ' ibChungKumak is written only at this step in the
                                            ' whole function. Every other path leaves it at the
                                            ' value the record carried in.
                                            .totR.ibChungKumak = .totR.ibChongKumak - .totR.ibBonKumak

                                            ' The inpatient share is added to the CT share from
                                            ' the step above, not assigned over it.
                                            .totR.bonKumak = .totR.bonKumak + .totR.ibBonKumak
                                            ' Meals at KiYs(219) go on top of the CT and inpatient
                                            ' shares, and the meal amount is also taken out of the
                                            ' KiYs(8) base on the next line.
                                            .totR.bonKumak = .totR.bonKumak + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                            ' KiYs(8) applies only to what is left after CT,
                                            ' meals and the inpatient total, so none of these is
                                            ' charged twice. E.g. 200000 less CT 20000, meals
                                            ' 10000 and inpatient 90000 leaves 80000 at KiYs(8).
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.Sikdae - .totR.ibChongKumak) * (.kbysR.KiYs(8) / 100)
                                        Else
                                            ' Without the inpatient split none of the ib fields is
                                            ' written, and the inpatient amounts stay inside the
                                            ' KiYs(8) base.
                                            .totR.bonKumak = .totR.bonKumak + .totR.Sikdae * (.kbysR.KiYs(219) / 100)
                                            ' E.g. 150000 with CT 20000 and meals 10000 leaves
                                            ' 120000 at KiYs(8). With KiYs(8) at 20 that adds
                                            ' 24000 to the CT and meal shares.
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.Sikdae) * (.kbysR.KiYs(8) / 100)
                                        End If

                                    Else
                                        ' gasanSikdae is charged only when positive. The next
                                        ' line subtracts it from the base in every case, which
                                        ' changes nothing when it is zero.
                                        If .totR.gasanSikdae > 0 Then
                                            .totR.bonKumak = .totR.bonKumak + .totR.gasanSikdae * (.kbysR.KiYs(214) / 100)
                                        End If
                                        ' E.g. 100000 with CT 10000 and gasanSikdae 5000 leaves
                                        ' 85000 at KiYs(8). With KiYs(8) at 20 that adds 17000.
                                        .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.gasanSikdae) * (.kbysR.KiYs(8) / 100)
                                    End If

                                End If
                                ' Adds satJinchal back after every flag branch of this case, so
                                ' the restore, surcharge and remainder steps after the Select see
                                ' the full total. The test repeats the removal test word for word.
                                If UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20131001" And .totR.satJinchal > 0 Then .totR.chongKumak = .totR.chongKumak + .totR.satJinchal
                            ' "05" is matched exactly, so only the two-character form reaches this
                            ' case.
                            Case "05"
                                ' This is the same satJinchal removal as in the first case. The
                                ' matching restore sits at the end of this case, after both the
                                ' Jongbl split and the jang share.
                                If UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20131001" And .totR.satJinchal > 0 Then .totR.chongKumak = .totR.chongKumak - .totR.satJinchal
                                ' Jongbl "1", "4", "5" and "6" take this path. Any Jongbl
                                ' value not tested in this case leaves bonKumak unchanged.
                                If Trim(.giR.Jongbl) = "1" Or Trim(.giR.Jongbl) = "4" Or Trim(.giR.Jongbl) = "5" Or Trim(.giR.Jongbl) = "6" Then
                                    ' Sw30 "Y" and "S" take Sikdae out of the base, while the
                                    ' KiYs(9) default applies to the whole total with Sikdae
                                    ' included.
                                    If UCase(.swR.Sw30) = "Y" Then
                                        .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(273) / 100)
                                    ElseIf UCase(.swR.Sw30) = "S" Then
                                        .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(280) / 100)
                                    Else
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(9) / 100)
                                    End If
                                    ' From the cutoff a meal share is added on top of the
                                    ' amount above, except for Jongbl "4" and for Sw4 or Sw9
                                    ' "Y". Sw6 "S" uses KiYs(110) for it and everything else
                                    ' uses KiYs(178).
                                    If Trim(.Symd) >= "20170313" Then
                                        ' Jongbl "4", and any record with Sw4 or Sw9 "Y", skip the
                                        ' added meal share. Jongbl "1", "5" and "6" without those
                                        ' flags get it.
                                        If Trim(.giR.Jongbl) <> "4" And UCase(.swR.Sw4) <> "Y" And UCase(.swR.Sw9) <> "Y" Then
                                            If UCase(.swR.Sw6) = "S" Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.Sikdae * (.kbysR.KiYs(110) / 100)
                                            Else
                                                ' E.g. meals of 9000 with KiYs(178) at 20 add 1800
                                                ' to the share set above.
                                                .totR.bonKumak = .totR.bonKumak + .totR.Sikdae * (.kbysR.KiYs(178) / 100)
                                            End If
                                        End If
                                    End If

                                ElseIf Trim(.giR.Jongbl) = "2" Or Trim(.giR.Jongbl) = "7" Then
                                    ' Starts from the meal share alone. The branches below
                                    ' either replace it (Sw4 or Sw9 "Y", Sw9 "S") or add the
                                    ' treatment share on top of it.
                                    .totR.bonKumak = .totR.Sikdae * (.kbysR.KiYs(178) / 100)
                                    ' Sw4 or Sw9 "Y" clears the meal share just set, so these
                                    ' records pay nothing in this case. For Jongbl "7" the jang
                                    ' step below skips them too and leaves jangKumak at zero.
                                    If UCase(.swR.Sw4) = "Y" Or UCase(.swR.Sw9) = "Y" Then
                                        .totR.bonKumak = 0
                                    ElseIf UCase(.swR.Sw9) = "S" Then
                                        ' Sw8 values other than F019 and F020 keep the meal
                                        ' share unchanged.
                                        Select Case UCase(.swR.Sw8)
                                            ' F019 zeroes the share. For Jongbl "7" the matching
                                            ' Sw8 test below leaves jangKumak at zero as well.
                                            Case "F019"
                                                .totR.bonKumak = 0
                                            Case "F020"
                                                ' E.g. 60000 with meals 6000 and KiYs(178) at 20
                                                ' gives 54000 x 0.03 + 6000 x 0.2 = 1620 + 1200 =
                                                ' 2820.
                                                .totR.bonKumak = (.totR.chongKumak - .totR.Sikdae) * 0.03 + .totR.Sikdae * (.kbysR.KiYs(178) / 100)
                                        End Select
                                    ElseIf ((Trim(.Symd) >= "20131001" And UCase(.swR.Sw28) = "Y") Or UCase(.swR.Sw38) = "Y") = False Then
                                        ' Reached only when neither Sw28 "Y" (from its cutoff)
                                        ' nor Sw38 "Y" is set. With either flag the patient
                                        ' pays the meal share only.
                                        If Trim(.giR.Jy) = "5" Then
                                            ' Jy is compared here as trimmed text with "5", unlike
                                            ' the numeric Jy tests in the other half, so "05" does
                                            ' not match in this case.
                                            If Trim(.Symd) >= "20100101" And UCase(.swR.Sw6) = "S" Then
                                                ' From the cutoff the meal share is recomputed at
                                                ' KiYs(110), replacing the KiYs(178) share. Earlier
                                                ' dates keep it and only add the treatment share.
                                                If Trim(.Symd) >= "20170313" Then

                                                    .totR.bonKumak = .totR.Sikdae * (.kbysR.KiYs(110) / 100)
                                                End If
                                                ' E.g. from the cutoff, a total of 55000 with meals
                                                ' 5000 and KiYs(110) at 10 gives 5000 x 0.1 + 50000
                                                ' x 0.1 = 500 + 5000 = 5500.
                                                .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(110) / 100)
                                            Else
                                                ' The treatment share at KiYs(197) is added to the
                                                ' KiYs(178) meal share already in bonKumak.
                                                .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(197) / 100)
                                            End If

                                        ElseIf UCase(.swR.Sw37) = "Y" Then
                                            ' Sw37 "Y" is tested before Sw30, so it wins when both
                                            ' are set.
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(275) / 100)
                                        ElseIf UCase(.swR.Sw30) = "Y" Then
                                            ' Sw30 "Y" adds at KiYs(274) and Sw30 "S" at
                                            ' KiYs(281). These are different entries from the
                                            ' KiYs(272) and KiYs(279) used for the same flags in
                                            ' the "01" to "04" case.
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(274) / 100)
                                        ElseIf UCase(.swR.Sw30) = "S" Then
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(281) / 100)
                                        Else
                                            ' Default treatment rate for Jongbl "2" and "7" when
                                            ' no flag above matched, added to the KiYs(178) meal
                                            ' share.
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(10) / 100)
                                        End If

                                    End If

                                    ' Only Jongbl "7" gets a jang share here. For Jongbl "2"
                                    ' jangKumak keeps its incoming value. The share starts at zero
                                    ' and follows the same flag order as bonKumak above, but
                                    ' covers only the non-meal part.
                                    If Trim(.giR.Jongbl) = "7" Then
                                        .totR.jangKumak = 0
                                        If UCase(.swR.Sw4) <> "Y" And UCase(.swR.Sw9) <> "Y" Then
                                            ''2006.01.01 직원
                                            If UCase(.swR.Sw9) = "S" Then
                                                ' Sw8 values other than F019 and F020 leave
                                                ' jangKumak at the zero set above.
                                                Select Case UCase(.swR.Sw8)
                                                    ' F019 leaves jangKumak at zero, matching the zero
                                                    ' patient share set above.
                                                    Case "F019"
                                                    Case "F020"
                                                        ' E.g. 60000 with meals 6000 gives 54000 x 0.03 =
                                                        ' 1620, the same as the treatment part of the
                                                        ' patient share above. Since jangKumak is later
                                                        ' taken out of bonKumak, the patient keeps only the
                                                        ' 1200 meal share.
                                                        .totR.jangKumak = (.totR.chongKumak - .totR.Sikdae) * 0.03
                                                End Select

                                                '2008.01.01 난임 추가
                                            ElseIf ((Trim(.Symd) >= "20131001" And UCase(.swR.Sw28) = "Y") Or UCase(.swR.Sw38) = "Y") = False Then

                                                '2006.01.01
                                                If Trim(.giR.Jy) = "5" Then

                                                    ' This mirrors the patient-share split. Sw6 "S" from
                                                    ' its cutoff uses KiYs(110), and every other Jy "5"
                                                    ' record uses KiYs(197).
                                                    If Trim(.Symd) >= "20100101" And UCase(.swR.Sw6) = "S" Then
                                                        .totR.jangKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(110) / 100)
                                                    Else
                                                        ' E.g. 50000 with meals 5000 and KiYs(197) at 10
                                                        ' gives 4500. That amount is later taken out of
                                                        ' bonKumak, which leaves the patient the meal share.
                                                        .totR.jangKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(197) / 100)
                                                    End If
                                                ElseIf UCase(.swR.Sw37) = "Y" Then
                                                    .totR.jangKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(275) / 100)
                                                ElseIf UCase(.swR.Sw30) <> "Y" And UCase(.swR.Sw30) <> "S" Then
                                                    ' Sw30 "Y" or "S" leave jangKumak at zero, so with
                                                    ' those flags the whole patient share stays with the
                                                    ' patient.
                                                    .totR.jangKumak = (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(10) / 100)

                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' Restores satJinchal for the "05" case with the same test as its
                                ' removal, before the Yuhyung overrides below.
                                If UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20131001" And .totR.satJinchal > 0 Then .totR.chongKumak = .totR.chongKumak + .totR.satJinchal
                        End Select

                    End If
                    ' Applies after every branch above, the flat 20 percent path included.
                    If Trim(.giR.Yuhyung) = "07" Or Trim(.giR.Yuhyung) = "08" Then
                        .totR.bonKumak = 0
                    End If

                    '2009.12
                    If Trim(.giR.Yuhyung) = "06" Or Trim(.giR.Yuhyung) = "09" Then
                        ' This uses the reduced total, before op, ms, la and hideTuberKumak are
                        ' restored.
                        .totR.bonKumak = .totR.chongKumak
                    End If

                    If Trim(.giR.Yuhyung) = "07" And .giR.Saupkiho = "88" Then  '임신
                        .totR.bonKumak = .totR.chongKumak
                        .totR.chungKumak = 0
                    End If

                Else
                    '1. 만성질환 중증화장애인 아닌경우

                    If .swR.notAddIlsu = True Then
                        ' Flat 30 percent here, against 20 percent in the Weibgu "1" half. No
                        ' satJinchal removal applies on this path, so satJinchal stays in the
                        ' base.
                        .totR.bonKumak = .totR.chongKumak * 0.3
                    ElseIf (UCase(Trim(WSREC.Local)) <> "M") Then

                        ' Any Local other than "M" takes this branch. CityYn is tested only
                        ' when Local is "M".
                        Select Case Trim(.giR.Yuhyung)
                            ' This is a text comparison as in the first half, so "01" to "04" and
                            ' an empty Yuhyung land here.
                            Case Is < "05"
                                '2007.08
                                If Trim(.Symd) >= "20070801" Then

                                    ' Inside this branch Local is already not "M", so only the
                                    ' date and the amount decide the removal. The restore at the
                                    ' end of the cutoff block uses the same test.
                                    If UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20131001" And .totR.satJinchal > 0 Then .totR.chongKumak = .totR.chongKumak - .totR.satJinchal

                                    ' Jy values "1", "4" and "5" have their own rules. Any other
                                    ' trimmed Jy text goes to Case Else.
                                    Select Case Trim(.giR.Jy)
                                        Case "1"
                                            ' For Jy "1" the CT share is assigned, so it replaces
                                            ' any incoming bonKumak. The KiYs(8) step below then
                                            ' adds to it.
                                            If .totR.CTkumak > 0 Then
                                                '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                                If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                    ' For Nai 1 to 3 the CT rate is scaled by KiYs(217)
                                                    ' percent. E.g. KiYs(3) at 20 and KiYs(217) at 50
                                                    ' give 20 x 0.5 / 100 = 0.10, so CT of 40000 costs
                                                    ' 4000.
                                                    .totR.bonKumak = .totR.CTkumak * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100)

                                                Else
                                                    .totR.bonKumak = .totR.CTkumak * (.kbysR.KiYs(3) / 100)
                                                End If

                                            End If
                                            '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                            If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                ' psyChongKumak is taken out of the KiYs(8) base and
                                                ' charged at a flat 10 percent, scaled the same way
                                                ' for Nai 1 to 3. The CityYn branch and the last
                                                ' branch charge it at 20 percent.
                                                .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(8) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                                 .totR.psyChongKumak * (0.1 * (.kbysR.KiYs(217) / 100))

                                            Else
                                                ' E.g. 200000 with CT 20000 and psy 30000 leaves
                                                ' 150000 at KiYs(8). With KiYs(8) at 20 that gives
                                                ' 30000, plus 3000 for psy at 10 percent.
                                                .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(8) / 100) + _
                                                                 .totR.psyChongKumak * 0.1
                                            End If

                                            '2010.01.01
                                            If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw39) = "Y" And UCase(.swR.Sw40) = "R") Or _
                                           (UCase(.swR.Sw39) = "S" And UCase(.swR.Sw40) = "R") Or (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "R") Or _
                                           (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then
                                                ' Any of these flag combinations waives both the
                                                ' patient share and the jang share for Jy "1".
                                                .totR.bonKumak = 0
                                                .totR.jangKumak = 0

                                            End If
                                        ' Jy "4" does not split out CT or psy. It charges a flat
                                        ' share of the whole total, chosen by ackGubun.
                                        Case "4"
                                            ' ackGubun values other than "010" and "020" leave
                                            ' bonKumak unchanged.
                                            Select Case Trim(.giR.ackGubun)
                                                Case "010"
                                                    ' E.g. a total of 80000 gives 8000 here, and 16000
                                                    ' under "020" below.
                                                    .totR.bonKumak = .totR.chongKumak * 0.1
                                                Case "020"
                                                    .totR.bonKumak = .totR.chongKumak * 0.2
                                            End Select
                                        Case "5"
                                            ' Tested in this order, so Sw6 "S" after its cutoff
                                            ' wins over Nai 1 and the other flags. No match
                                            ' leaves bonKumak as it came in.
                                            If Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then
                                                .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(110) / 100)
                                            ElseIf Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                                ' Flat 5 percent for Nai 1 from its cutoff, but only
                                                ' when the Sw6 "S" test above failed.
                                                .totR.bonKumak = .totR.chongKumak * 0.05
                                            ElseIf UCase(.swR.Sw6) = "Y" Then
                                                ' Sw6 "Y" has no date test, unlike Sw6 "S" and Sw3
                                                ' "S" in this chain.
                                                .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(197) / 100)
                                            ElseIf Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                                .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(68) / 100)
                                            ElseIf UCase(.swR.Sw44) = "Y" Then
                                                ' Sw44 and Sw45 "Y" both give a flat 10 percent of
                                                ' the whole total, with no CT or psy split.
                                                .totR.bonKumak = .totR.chongKumak * (0.1)
                                            ElseIf UCase(.swR.Sw45) = "Y" Then
                                                .totR.bonKumak = .totR.chongKumak * (0.1)

                                            End If

                                        Case Else
                                            ' Sw23 "Y" with CT charges CT at KiYs(262) instead
                                            ' of KiYs(3). jinKumak, when present, is charged at
                                            ' KiYs(263), and psyChongKumak at a flat 10 percent.
                                            If UCase(.swR.Sw23) = "Y" And .totR.CTkumak > 0 Then
                                                ' For Nai 1 to 3 every rate in the formula is scaled
                                                ' by KiYs(217) percent, the flat 10 percent on psy
                                                ' included.
                                                If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                    If .totR.jinKumak > 0 Then
                                                        ' Each part is taken out of the KiYs(3) base before
                                                        ' being charged at its own rate. E.g. 100000 with CT
                                                        ' 20000, jin 10000 and psy 10000 leaves 60000 at
                                                        ' KiYs(3).
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.CTkumak - .totR.jinKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                                         .totR.CTkumak * (.kbysR.KiYs(262) * (.kbysR.KiYs(217) / 100) / 100) + .totR.jinKumak * (.kbysR.KiYs(263) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                                         .totR.psyChongKumak * ((0.1 * (.kbysR.KiYs(217) / 100)))
                                                    Else
                                                        ' Without jinKumak the base drops only CT and psy.
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                                         .totR.CTkumak * (.kbysR.KiYs(262) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                                         .totR.psyChongKumak * ((0.1 * (.kbysR.KiYs(217) / 100)))
                                                    End If
                                                Else
                                                    If .totR.jinKumak > 0 Then
                                                        ' E.g. 100000 with CT 20000, jin 10000 and psy
                                                        ' 10000, and KiYs(3), KiYs(262) and KiYs(263) at 30,
                                                        ' 20 and 10, gives 18000 + 4000 + 1000 + 1000 =
                                                        ' 24000.
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.CTkumak - .totR.jinKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                                                         .totR.CTkumak * (.kbysR.KiYs(262) / 100) + .totR.jinKumak * (.kbysR.KiYs(263) / 100) + _
                                                                         .totR.psyChongKumak * (0.1)
                                                    Else
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                                                         .totR.CTkumak * (.kbysR.KiYs(262) / 100) + _
                                                                         .totR.psyChongKumak * (0.1)
                                                    End If

                                                End If
                                            Else
                                                ' Without Sw23 "Y" and a positive CT, CT stays in
                                                ' the KiYs(3) base and has no rate of its own.
                                                If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                    If .totR.jinKumak > 0 Then
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.jinKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                         .totR.jinKumak * (.kbysR.KiYs(263) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                         .totR.psyChongKumak * ((0.1 * (.kbysR.KiYs(217) / 100)))
                                                    Else
                                                        ' E.g. KiYs(3) at 30 and KiYs(217) at 50 give a base
                                                        ' rate of 30 x 0.5 / 100 = 0.15, and psy is charged
                                                        ' at 0.1 x 0.5 = 0.05.
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                                         .totR.psyChongKumak * ((0.1 * (.kbysR.KiYs(217) / 100)))
                                                    End If
                                                Else
                                                    If .totR.jinKumak > 0 Then
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.jinKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                                         .totR.jinKumak * (.kbysR.KiYs(263) / 100) + .totR.psyChongKumak * (0.1)
                                                    Else
                                                        ' Sw16 "Y" puts a flat 30 percent in place of
                                                        ' KiYs(3).
                                                        If UCase(.swR.Sw16) = "Y" Then
                                                            .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (0.3) + .totR.psyChongKumak * (0.1)
                                                        Else
                                                            ' E.g. 100000 with psy 20000 and KiYs(3) at 30 gives
                                                            ' 80000 x 0.3 + 20000 x 0.1 = 24000 + 2000 = 26000.
                                                            .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + .totR.psyChongKumak * (0.1)
                                                        End If
                                                    End If
                                                End If
                                            End If

                                    End Select

                                    ' Restores satJinchal inside the same cutoff block that
                                    ' removed it, so earlier dates never remove or restore it.
                                    If UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20131001" And .totR.satJinchal > 0 Then .totR.chongKumak = .totR.chongKumak + .totR.satJinchal
                                Else
                                    ' Before the cutoff the split depends on Jy alone.
                                    If Trim(.giR.Jy) = "1" Then
                                        ' Before the cutoff CT and the rest are added to the
                                        ' incoming bonKumak, with no psy or Nai handling.
                                        If .totR.CTkumak > 0 Then
                                            .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(3) / 100)
                                        End If
                                        .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak) * (.kbysR.KiYs(8) / 100)
                                    ElseIf Trim(.giR.Jy) = "2" Then
                                        ' Jy "2" pays KiYs(3) percent of the whole total, CT
                                        ' included.
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(3) / 100)
                                    ElseIf Trim(.giR.Jy) = "3" Then
                                        ' Jy "3" pays the whole total only below the threshold
                                        ' KiYs(4). At or above it nothing is charged here.
                                        If .totR.chongKumak < .kbysR.KiYs(4) Then
                                            .totR.bonKumak = .totR.chongKumak
                                            '2001.06.05 error
                                            '2001.05
                                        End If
                                    ElseIf Trim(.giR.Jy) = "4" Then
                                        ' Jy "4" uses the same KiYs(4) test as Jy "3". E.g. with
                                        ' KiYs(4) at 15000, a total of 12000 is paid in full, and
                                        ' a total of 15000 adds nothing here.
                                        If .totR.chongKumak < .kbysR.KiYs(4) Then
                                            .totR.bonKumak = .totR.chongKumak
                                            '2001.06.05 error
                                            '2001.05
                                        End If
                                    ElseIf Trim(.giR.Jy) = 5 Then
                                        ' Reached through a numeric comparison of Jy with 5,
                                        ' since Option Strict is off, so "05" lands here as
                                        ' well as "5".
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(197) / 100)
                                    End If

                                End If

                            ' Case "05" in this branch has no satJinchal removal, so satJinchal
                            ' stays in the base for every Jongbl below.
                            Case "05"
                                If Trim(.giR.Jongbl) = "1" Then
                                    ' Before the cutoff Jongbl "1" uses KiYs(5) on the whole total
                                    ' and skips the waiver test that follows the Jy split.
                                    If Trim(.Symd) < "20070701" Then
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(5) / 100)
                                    Else
                                        ' Jy values other than "1" and "3" add nothing here, and
                                        ' bonKumak keeps its incoming value until the waiver test.
                                        Select Case Trim(.giR.Jy)
                                            Case "1"
                                                ' Adds to the incoming bonKumak rather than
                                                ' assigning it.
                                                .totR.bonKumak = .totR.bonKumak + .totR.chongKumak * (.kbysR.KiYs(9) / 100)
                                            Case "3"
                                                ' For Jy "3" only CT, at KiYs(216), and npInjKumak,
                                                ' at 10 percent, are charged. The rest of the total
                                                ' costs the patient nothing here.
                                                If .totR.CTkumak > 0 Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(216) / 100)
                                                End If
                                                If .totR.npInjKumak > 0 Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                                End If
                                        End Select
                                        ' These flag combinations waive both shares after the
                                        ' Jy split.
                                        If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                                       (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                                       (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then
                                            .totR.bonKumak = 0
                                            .totR.jangKumak = 0

                                        End If
                                    End If
                                ElseIf Trim(.giR.Jongbl) = "4" Or Trim(.giR.Jongbl) = "5" Or Trim(.giR.Jongbl) = "6" Then
                                    ' Sw51 "Y" takes trafficKumak out of the KiYs(5) base without
                                    ' charging it. E.g. 100000 with traffic 20000 and KiYs(5) at
                                    ' 10 gives 8000.
                                    If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                        .totR.bonKumak = (.totR.chongKumak - .totR.trafficKumak) * (.kbysR.KiYs(5) / 100)
                                    Else
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(5) / 100)
                                    End If
                                ElseIf Trim(.giR.Jongbl) = "2" Or Trim(.giR.Jongbl) = "7" Then
                                    ' For Jongbl "2" and "7", only CT and npInjKumak are charged
                                    ' here, and the rest of the total costs the patient nothing.
                                    ' Jy "4" picks the CT rate by flags, and every other Jy uses
                                    ' KiYs(12).
                                    If .totR.CTkumak > 0 Then
                                        If Trim(.giR.Jy) = "4" Then
                                            If Trim(.Symd) >= "20100101" And UCase(.swR.Sw6) = "S" Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(110) / 100)
                                            ElseIf UCase(.swR.Sw44) = "Y" Or UCase(.swR.Sw45) = "Y" Then
                                                ' Sw44 or Sw45 "Y" give a flat 5 percent on CT
                                                ' instead of a KiYs rate.
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)
                                            Else
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(197) / 100)
                                            End If
                                        Else
                                            .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(12) / 100)
                                        End If
                                    End If
                                    ' npInjKumak is charged at 10 percent on top of any CT
                                    ' share.
                                    If .totR.npInjKumak > 0 Then
                                        .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                    End If
                                    '2013.10.01
                                    If Trim(.Symd) >= "20131001" And UCase(.swR.Sw28) = "Y" Then
                                        ' Sw28 "Y" from its cutoff waives the whole patient
                                        ' share built so far, CT and npInjKumak included.
                                        .totR.bonKumak = 0
                                    End If
                                    ' Nai 1 from its cutoff also waives everything built so far.
                                    ' It is tested after Sw28, so either one clears the share.
                                    If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                        .totR.bonKumak = 0
                                    End If
                                    ' jangKumak is set only for Jongbl "7". For "2" it keeps its
                                    ' incoming value until the waiver below.
                                    If Trim(.giR.Jongbl) = "7" Then
                                        If Trim(.Symd) >= "20131001" And UCase(.swR.Sw28) = "Y" Then
                                            .totR.jangKumak = 0
                                        Else
                                            ' Daily amount KiYs(6) times days Ilsu times
                                            ' KiYs(69) percent. E.g. 1500 x 4 days x 50 percent
                                            ' = 3000.
                                            .totR.jangKumak = .kbysR.KiYs(6) * .giR.Ilsu * (.kbysR.KiYs(69) / 100)
                                        End If
                                        If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                            .totR.jangKumak = 0
                                        End If
                                        ' jangKumak is capped at bonKumak, so the later step that
                                        ' takes jangKumak out of bonKumak leaves zero rather than
                                        ' a negative share when the cap applies. E.g. a jang
                                        ' amount of 3000 with a patient share of 2000 becomes
                                        ' 2000.
                                        If .totR.bonKumak < .totR.jangKumak Then
                                            .totR.jangKumak = .totR.bonKumak
                                        End If
                                    End If

                                    ' Applied last, so the waiver clears both the CT and
                                    ' npInjKumak shares and jangKumak.
                                    If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                                   (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                                   (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then

                                        .totR.bonKumak = 0
                                        .totR.jangKumak = 0
                                    End If
                                End If
                        End Select

                    ElseIf WSREC.CityYn Then

                        ' Reached only when Local is "M" and CityYn is true. Here Jy "4" splits
                        ' out yeweYakKumak at KiYs(198) in place of the ackGubun rule, and Jongbl
                        ' "7" derives jangKumak from the patient share.
                        Select Case Trim(.giR.Yuhyung)
                            Case Is < "05"
                                '2007.08
                                If Trim(.Symd) >= "20070801" Then

                                    ' No satJinchal step appears in this branch, so satJinchal
                                    ' stays inside every base below.
                                    If Trim(.giR.Jy) = "1" Then
                                        If .totR.CTkumak > 0 Then
                                            '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                            If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                .totR.bonKumak = .totR.CTkumak * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100)
                                            Else
                                                .totR.bonKumak = .totR.CTkumak * (.kbysR.KiYs(3) / 100)
                                            End If

                                        End If
                                        '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                        If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                            ' psyChongKumak is charged at 20 percent in this
                                            ' branch.
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(8) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                             .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))
                                        Else
                                            ' E.g. 200000 with CT 20000 and psy 30000, with
                                            ' KiYs(8) at 20, adds 30000 + 6000 = 36000 to the CT
                                            ' share.
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(8) / 100) + _
                                                             .totR.psyChongKumak * (0.2)
                                        End If

                                        ' This waiver tests Sw38 "S" with Sw40 "Y", while the Jy
                                        ' "1" waiver in the branch above tests Sw39 with Sw40 "R".
                                        If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                               (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                               (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then
                                            ''2010.1.1 난임
                                            .totR.bonKumak = 0
                                            .totR.jangKumak = 0

                                        End If
                                    ElseIf Trim(.giR.Jy) = "4" Then
                                        If UCase(.swR.Sw23) = "Y" And .totR.CTkumak > 0 Then
                                            '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                            If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                ' yeweYakKumak is charged at KiYs(198) and CT at
                                                ' KiYs(262). Both come out of the KiYs(3) base.
                                                .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                .totR.yeweYakKumak * (.kbysR.KiYs(198) * (.kbysR.KiYs(217) / 100) / 100) + .totR.CTkumak * (.kbysR.KiYs(262) * (.kbysR.KiYs(217) / 100) / 100) + .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))

                                            Else
                                                ' E.g. 100000 with yeweYak 10000, CT 20000 and psy
                                                ' 10000, and KiYs(3), KiYs(198) and KiYs(262) at 30,
                                                ' 10 and 20, gives 18000 + 1000 + 4000 + 2000 =
                                                ' 25000.
                                                .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                                 .totR.yeweYakKumak * (.kbysR.KiYs(198) / 100) + .totR.CTkumak * (.kbysR.KiYs(262) / 100) + .totR.psyChongKumak * (0.2)
                                            End If

                                        Else
                                            '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                            If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                            .totR.yeweYakKumak * (.kbysR.KiYs(198) * (.kbysR.KiYs(217) / 100) / 100) + .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))

                                            Else
                                                ' Without Sw23 "Y" and a positive CT, CT stays in
                                                ' the KiYs(3) base.
                                                .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                                         .totR.yeweYakKumak * (.kbysR.KiYs(198) / 100) + .totR.psyChongKumak * (0.2)
                                            End If

                                        End If

                                    ElseIf Trim(.giR.Jy) = 5 Then
                                        ' The order differs from the branch above. Sw6 "Y" and Sw3
                                        ' "S" are tested before Nai 1 here, so they win over it.
                                        If Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then
                                            .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(110) / 100)
                                            '2006.01.01
                                        ElseIf UCase(.swR.Sw6) = "Y" Then
                                            .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(197) / 100)
                                        ElseIf Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                            .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(68) / 100)
                                        ElseIf Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                            ' For Nai 1 from the cutoff, the base is charged at
                                            ' a flat 10 percent, while yeweYakKumak and
                                            ' psyChongKumak keep the KiYs(217) scaling.
                                            .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.psyChongKumak) * (0.1) + .totR.yeweYakKumak * (.kbysR.KiYs(198) * (.kbysR.KiYs(217) / 100) / 100) + .totR.psyChongKumak * (0.1 * (.kbysR.KiYs(217) / 100))
                                        ElseIf UCase(.swR.Sw44) = "Y" Then
                                            ' Sw44 "Y" gives 20 percent here, while the same flag
                                            ' gives 10 percent in the other two branches.
                                            .totR.bonKumak = .totR.chongKumak * (0.2)
                                        ElseIf UCase(.swR.Sw45) = "Y" Then
                                            .totR.bonKumak = .totR.chongKumak * (0.1)
                                        End If
                                    Else
                                        If UCase(.swR.Sw23) = "Y" And .totR.CTkumak > 0 Then
                                            If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                .totR.bonKumak = (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                                 .totR.CTkumak * (.kbysR.KiYs(262) * (.kbysR.KiYs(217) / 100) / 100) + .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))

                                            Else
                                                .totR.bonKumak = (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                                                 .totR.CTkumak * (.kbysR.KiYs(262) / 100) + .totR.psyChongKumak * (0.2)
                                            End If

                                        Else
                                            If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                                .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                             .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))
                                            Else
                                                If UCase(.swR.Sw16) = "Y" Then
                                                    ' E.g. 100000 with psy 10000 gives 90000 x 0.3 +
                                                    ' 10000 x 0.2 = 27000 + 2000 = 29000.
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (0.3) + .totR.psyChongKumak * (0.2)
                                                Else
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + .totR.psyChongKumak * (0.2)
                                                End If

                                            End If

                                        End If
                                    End If

                                Else
                                    ' Before the cutoff only Jy and the date decide. psy, Nai and
                                    ' Sw23 are not consulted.
                                    If Trim(.giR.Jy) = "1" Then
                                        If .totR.CTkumak > 0 Then
                                            .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(3) / 100)
                                        End If
                                        .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak) * (.kbysR.KiYs(8) / 100)
                                    ElseIf Trim(.giR.Jy) = "4" Then
                                        '2007.08.01
                                        .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak) * (.kbysR.KiYs(3) / 100)
                                        ' yeweYakKumak is charged at KiYs(198) after being taken
                                        ' out of the KiYs(3) base on the line above.
                                        .totR.bonKumak = .totR.bonKumak + .totR.yeweYakKumak * (.kbysR.KiYs(198) / 100)

                                    ElseIf Trim(.giR.Jy) = 5 Then
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(197) / 100)
                                    ElseIf Trim(.Symd) < "20010701" Then
                                        ' Before the earliest cutoff, jinKumak is paid in full
                                        ' on top of KiYs(3) on the rest. E.g. 50000 with jin
                                        ' 10000 and KiYs(3) at 30 gives 12000 + 10000 = 22000.
                                        .totR.bonKumak = (.totR.chongKumak - .totR.jinKumak) * (.kbysR.KiYs(3) / 100)
                                        .totR.bonKumak = .totR.bonKumak + .totR.jinKumak
                                    Else
                                        ' From that earliest cutoff on, jinKumak stays in the
                                        ' KiYs(3) base with no extra charge.
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(3) / 100)
                                    End If
                                End If

                            ' Unlike the "05" case in the branch above, Jy "4" under Jongbl "1"
                            ' charges npInjKumak here, and Jongbl "7" derives jangKumak as a
                            ' percentage of the patient share.
                            Case "05"
                                If Trim(.giR.Jongbl) = "1" Then
                                    If Trim(.Symd) < "20070701" Then
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(5) / 100)
                                    Else
                                        Select Case Trim(.giR.Jy)
                                            Case "1"
                                                ' Here the KiYs(9) share is assigned, while the
                                                ' matching step in the branch above adds it to the
                                                ' incoming bonKumak.
                                                .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(9) / 100)
                                            Case "3"
                                                If .totR.CTkumak > 0 Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(216) / 100)
                                                End If
                                                If .totR.npInjKumak > 0 Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                                End If
                                            Case "4"
                                                ' With Tusukyn "Y", npInjKumak is not charged.
                                                If UCase(.swR.Tusukyn) <> "Y" Then
                                                    If .totR.npInjKumak > 0 Then
                                                        .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                                    End If
                                                End If

                                        End Select
                                        If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                                       (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                                       (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then
                                            ''2010.1.1 난임
                                            .totR.bonKumak = 0
                                            .totR.jangKumak = 0

                                        End If
                                    End If
                                ElseIf Trim(.giR.Jongbl) = "4" Or Trim(.giR.Jongbl) = "5" Or Trim(.giR.Jongbl) = "6" Then
                                    If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                        .totR.bonKumak = (.totR.chongKumak - .totR.trafficKumak) * (.kbysR.KiYs(5) / 100)
                                    Else
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(5) / 100)
                                    End If
                                ElseIf Trim(.giR.Jongbl) = "2" Or Trim(.giR.Jongbl) = "7" Then
                                    ' Jy "3" and "4" charge only CT and npInjKumak. Other Jy
                                    ' values are charged a share of the whole total in the Else
                                    ' below.
                                    If Trim(.giR.Jy) = "3" Or Trim(.giR.Jy) = "4" Then
                                        If .totR.CTkumak > 0 Then
                                            If Trim(.giR.Jy) = "4" Then
                                                ' Nai 1 from its cutoff comes first here, ahead of
                                                ' Sw6 "S", and gives a flat 5 percent on CT.
                                                If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)
                                                ElseIf Trim(.Symd) >= "20100101" And UCase(.swR.Sw6) = "S" Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(110) / 100)
                                                ElseIf UCase(.swR.Sw44) = "Y" Or UCase(.swR.Sw45) = "Y" Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)
                                                Else
                                                    .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(197) / 100)
                                                End If
                                            Else
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(12) / 100)

                                            End If
                                        End If
                                        If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then

                                        End If
                                        If .totR.npInjKumak > 0 Then
                                            .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                        End If
                                        '2013.10.01
                                        If Trim(.Symd) >= "20131001" And UCase(.swR.Sw28) = "Y" Then
                                            ' Sw28 "Y" clears the share before the jang step, so
                                            ' the jangKumak derived below is zero as well.
                                            .totR.bonKumak = 0
                                        End If
                                        If Trim(.giR.Jongbl) = "7" Then
                                            ' Here jangKumak is KiYs(69) percent of the patient
                                            ' share, not a daily amount as in the branch above.
                                            ' E.g. 4000 at 50 gives 2000, and once jangKumak is
                                            ' taken out of bonKumak the patient pays 2000.
                                            .totR.jangKumak = .totR.bonKumak * (.kbysR.KiYs(69) / 100)
                                        End If

                                    Else
                                        Select Case Trim(.giR.Jy)
                                            Case "1"
                                                .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(10) / 100)

                                            Case Else

                                                ' Every rate in this chain is applied to a base
                                                ' without npInjKumak, which is charged once at the
                                                ' end of the case.
                                                If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (0.05)

                                                ElseIf UCase(.swR.Sw47) = "Y" Then
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (0.05)
                                                ElseIf UCase(.swR.Sw47) = "E" Then
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (0.1)

                                                ElseIf Trim(.Symd) >= "20100101" And UCase(.swR.Sw6) = "S" Then
                                                    ' Sw51 "Y" with a positive trafficKumak also takes
                                                    ' traffic out of the base, and traffic is not
                                                    ' charged at all.
                                                    If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak - .totR.trafficKumak) * (.kbysR.KiYs(110) / 100)
                                                    Else
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (.kbysR.KiYs(110) / 100)
                                                    End If

                                                ElseIf UCase(.swR.Sw6) = "Y" Then
                                                    If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak - .totR.trafficKumak) * (.kbysR.KiYs(197) / 100)
                                                    Else
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (.kbysR.KiYs(197) / 100)
                                                    End If
                                                ElseIf UCase(.swR.Sw44) = "Y" Or UCase(.swR.Sw45) = "Y" Then
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (0.05)
                                                Else
                                                    If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                                        ' E.g. 100000 with npInj 10000, traffic 20000 and
                                                        ' KiYs(6) at 10 gives 70000 x 0.1 = 7000, and the
                                                        ' step below adds 1000 for npInj.
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak - .totR.trafficKumak) * (.kbysR.KiYs(6) / 100)
                                                    Else
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (.kbysR.KiYs(6) / 100)
                                                    End If
                                                End If

                                                ' Every base above excludes npInjKumak, so it is
                                                ' charged once, here.
                                                If .totR.npInjKumak > 0 Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                                End If

                                        End Select

                                        '2013.10.01
                                        If Trim(.Symd) >= "20131001" And UCase(.swR.Sw28) = "Y" Then
                                            .totR.bonKumak = 0
                                        End If

                                        ' This reads wjR.Jongbl, while the enclosing branch
                                        ' was chosen by giR.Jongbl.
                                        If Trim(.wjR.Jongbl) = "7" Then
                                            .totR.jangKumak = .totR.bonKumak * (.kbysR.KiYs(69) / 100)

                                        End If
                                    End If

                                    ' Applied after the Jy split, so the waiver clears both
                                    ' shares whichever rate was used.
                                    If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                                   (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                                   (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then

                                        .totR.bonKumak = 0
                                        .totR.jangKumak = 0
                                    End If
                                End If
                        End Select

                    Else
                        ' Reached when Local is "M" and CityYn is false.
                        If Trim(.giR.Yuhyung) < "05" Then
                            '2007.08
                            If Trim(.Symd) >= "20070801" Then

                                ' Reached when Local is "M" and CityYn is false. From the cutoff
                                ' the Jy "1" rules match the CityYn branch, with psyChongKumak at
                                ' 20 percent.
                                If Trim(.giR.Jy) = "1" Then
                                    If .totR.CTkumak > 0 Then
                                        '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                        If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                            .totR.bonKumak = .totR.CTkumak * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100)
                                        Else
                                            .totR.bonKumak = .totR.CTkumak * (.kbysR.KiYs(3) / 100)
                                        End If

                                    End If
                                    '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                    If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                        .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(8) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                         .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))
                                    Else
                                        .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(8) / 100) + _
                                                         .totR.psyChongKumak * (0.2)
                                    End If

                                    ' Uses the same waiver flags as the CityYn branch, and clears
                                    ' both shares after the CT and KiYs(8) steps.
                                    If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                           (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                           (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then
                                        ''2010.1.1 난임
                                        .totR.bonKumak = 0
                                        .totR.jangKumak = 0

                                    End If
                                ElseIf Trim(.giR.Jy) = "4" Then
                                    ''>> 작업치료(ALT) 작업치료 환자의 경우 일반 환자 자부담율이 적용됨.
                                    If UCase(.swR.Sw23) = "Y" And .totR.CTkumak > 0 Then
                                        '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                        If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                            .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                            .totR.yeweYakKumak * (.kbysR.KiYs(198) * (.kbysR.KiYs(217) / 100) / 100) + .totR.CTkumak * (.kbysR.KiYs(262) * (.kbysR.KiYs(217) / 100) / 100) + .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))

                                        Else
                                            .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                             .totR.yeweYakKumak * (.kbysR.KiYs(198) / 100) + .totR.CTkumak * (.kbysR.KiYs(262) / 100) + .totR.psyChongKumak * (0.2)
                                        End If

                                    Else
                                        '30일 이상 입원 범위별 자부담금 산정대상 정신질환자  추가  2018.06.27,    환자부담 10%된부분 20% 조정 2019.07.02 
                                        '2013.06.01 시설장비 가산 금액 자부담 경감 추가
                                        If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                            .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                        .totR.yeweYakKumak * (.kbysR.KiYs(198) * (.kbysR.KiYs(217) / 100) / 100) + .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))

                                        Else
                                            .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                                     .totR.yeweYakKumak * (.kbysR.KiYs(198) / 100) + .totR.psyChongKumak * (0.2)
                                        End If

                                    End If

                                ElseIf Trim(.giR.Jy) = 5 Then
                                    If Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(110) / 100)
                                        '2006.01.01
                                    ElseIf UCase(.swR.Sw6) = "Y" Then
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(197) / 100)
                                    ElseIf Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(68) / 100)
                                    ElseIf Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                        ' E.g. with KiYs(198) at 10 and KiYs(217) at 50, yeweYak
                                        ' of 10000 costs 500, while the rest of the base is
                                        ' charged at a flat 10 percent.
                                        .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak - .totR.psyChongKumak) * (0.1) + .totR.yeweYakKumak * (.kbysR.KiYs(198) * (.kbysR.KiYs(217) / 100) / 100) + .totR.psyChongKumak * (0.1 * (.kbysR.KiYs(217) / 100))
                                    ElseIf UCase(.swR.Sw44) = "Y" Then
                                        ' The order matches the CityYn branch, but Sw44 "Y" gives
                                        ' 10 percent here rather than 20.
                                        .totR.bonKumak = .totR.chongKumak * (0.1)
                                    ElseIf UCase(.swR.Sw45) = "Y" Then
                                        .totR.bonKumak = .totR.chongKumak * (0.1)
                                    End If
                                Else
                                    If UCase(.swR.Sw23) = "Y" And .totR.CTkumak > 0 Then
                                        If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                            .totR.bonKumak = (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                             .totR.CTkumak * (.kbysR.KiYs(262) * (.kbysR.KiYs(217) / 100) / 100) + .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))

                                        Else
                                            .totR.bonKumak = (.totR.chongKumak - .totR.CTkumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + _
                                                             .totR.CTkumak * (.kbysR.KiYs(262) / 100) + .totR.psyChongKumak * (0.2)
                                        End If

                                    Else
                                        If .swR.Nai >= 1 And .swR.Nai <= 3 Then
                                            .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) * (.kbysR.KiYs(217) / 100) / 100) + _
                                                         .totR.psyChongKumak * (0.2 * (.kbysR.KiYs(217) / 100))
                                        Else
                                            If UCase(.swR.Sw16) = "Y" Then
                                                .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (0.3) + .totR.psyChongKumak * (0.2)
                                            Else
                                                .totR.bonKumak = (.totR.chongKumak - .totR.psyChongKumak) * (.kbysR.KiYs(3) / 100) + .totR.psyChongKumak * (0.2)
                                            End If

                                        End If

                                    End If
                                End If

                            Else
                                ' Before the cutoff Jy "1" adds CT at KiYs(3) and the rest at
                                ' KiYs(8) to the incoming bonKumak.
                                If Trim(.giR.Jy) = "1" Then
                                    If .totR.CTkumak > 0 Then
                                        .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(3) / 100)
                                    End If
                                    .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.CTkumak) * (.kbysR.KiYs(8) / 100)
                                ElseIf Trim(.giR.Jy) = "2" Then
                                    '2007.08.01
                                    If .totR.chongKumak < .kbysR.KiYs(4) Then
                                        ' Jy "2" pays the whole total below KiYs(4), and
                                        ' KiYs(3) percent at or above it.
                                        .totR.bonKumak = .totR.chongKumak
                                        '2001.06.05 error
                                        '2001.05
                                    Else
                                        ' E.g. with KiYs(4) at 15000 and KiYs(3) at 30, a total of
                                        ' 10000 is paid in full, and a total of 20000 gives 6000.
                                        .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(3) / 100)
                                    End If

                                ElseIf Trim(.giR.Jy) = "3" Then

                                ElseIf Trim(.giR.Jy) = "4" Then
                                    '2007.08.01
                                    .totR.bonKumak = (.totR.chongKumak - .totR.yeweYakKumak) * (.kbysR.KiYs(3) / 100)
                                    .totR.bonKumak = .totR.bonKumak + .totR.yeweYakKumak * (.kbysR.KiYs(198) / 100)

                                ElseIf Trim(.giR.Jy) = 5 Then
                                    .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(197) / 100)
                                End If
                            End If

                        ElseIf Trim(.giR.Yuhyung) = "05" Then
                            ' The "05" rules here match the CityYn branch, except that Jy "1" adds
                            ' the KiYs(9) share to the incoming bonKumak instead of assigning it.
                            If Trim(.giR.Jongbl) = "1" Then
                                If Trim(.Symd) < "20070701" Then
                                    .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(5) / 100)
                                Else
                                    Select Case Trim(.giR.Jy)
                                        Case "1"
                                            .totR.bonKumak = .totR.bonKumak + .totR.chongKumak * (.kbysR.KiYs(9) / 100)
                                        Case "3"
                                            If .totR.CTkumak > 0 Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(216) / 100)
                                            End If
                                            If .totR.npInjKumak > 0 Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                            End If
                                        Case "4"
                                            If UCase(.swR.Tusukyn) <> "Y" Then
                                                If .totR.npInjKumak > 0 Then
                                                    .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                                End If
                                            End If

                                    End Select
                                    If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                                   (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                                   (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then
                                        .totR.bonKumak = 0
                                        .totR.jangKumak = 0

                                    End If
                                End If
                            ElseIf Trim(.giR.Jongbl) = "4" Or Trim(.giR.Jongbl) = "5" Or Trim(.giR.Jongbl) = "6" Then
                                If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                    .totR.bonKumak = (.totR.chongKumak - .totR.trafficKumak) * (.kbysR.KiYs(5) / 100)
                                Else
                                    .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(5) / 100)
                                End If
                            ElseIf Trim(.giR.Jongbl) = "2" Or Trim(.giR.Jongbl) = "7" Then
                                If Trim(.giR.Jy) = "3" Or Trim(.giR.Jy) = "4" Then
                                    If .totR.CTkumak > 0 Then
                                        If Trim(.giR.Jy) = "4" Then
                                            If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)
                                            ElseIf Trim(.Symd) >= "20100101" And UCase(.swR.Sw6) = "S" Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(110) / 100)
                                            ElseIf UCase(.swR.Sw44) = "Y" Or UCase(.swR.Sw45) = "Y" Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)
                                            Else
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(197) / 100)
                                            End If
                                        Else
                                            .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(12) / 100)

                                        End If
                                    End If
                                    If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                    End If
                                    If .totR.npInjKumak > 0 Then
                                        .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                    End If
                                    '2013.10.01
                                    If Trim(.Symd) >= "20131001" And UCase(.swR.Sw28) = "Y" Then
                                        .totR.bonKumak = 0
                                    End If
                                    If Trim(.giR.Jongbl) = "7" Then
                                        ' jangKumak is KiYs(69) percent of the patient share after
                                        ' the Sw28 step, as in the CityYn branch.
                                        .totR.jangKumak = .totR.bonKumak * (.kbysR.KiYs(69) / 100)

                                    End If
                                Else

                                    Select Case Trim(.giR.Jy)
                                        Case "1"
                                            .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(10) / 100)

                                        Case Else
                                            If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                                ' Adds to the incoming bonKumak, while the flag
                                                ' branches below assign it outright.
                                                .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.npInjKumak) * 0.05

                                            Else
                                                '2013.06.27
                                                If UCase(.swR.Sw47) = "Y" Then
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (0.05)
                                                    '2018.10
                                                ElseIf UCase(.swR.Sw47) = "E" Then
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (0.1)
                                                ElseIf Trim(.Symd) >= "20100101" And UCase(.swR.Sw6) = "S" Then
                                                    If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak - .totR.trafficKumak) * (.kbysR.KiYs(110) / 100)
                                                    Else
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (.kbysR.KiYs(110) / 100)
                                                    End If
                                                ElseIf UCase(.swR.Sw6) = "Y" Then
                                                    If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak - .totR.trafficKumak) * (.kbysR.KiYs(197) / 100)
                                                    Else
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (.kbysR.KiYs(197) / 100)
                                                    End If
                                                ElseIf UCase(.swR.Sw44) = "Y" Or UCase(.swR.Sw45) = "Y" Then
                                                    .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (0.05)
                                                Else
                                                    If UCase(.swR.Sw51) = "Y" And .totR.trafficKumak > 0 Then
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak - .totR.trafficKumak) * (.kbysR.KiYs(6) / 100)
                                                    Else
                                                        .totR.bonKumak = (.totR.chongKumak - .totR.npInjKumak) * (.kbysR.KiYs(6) / 100)
                                                    End If

                                                End If

                                            End If
                                            If .totR.npInjKumak > 0 Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.npInjKumak * (0.1)
                                            End If

                                    End Select

                                    '2013.10.01
                                    If Trim(.Symd) >= "20131001" And UCase(.swR.Sw28) = "Y" Then
                                        .totR.bonKumak = 0
                                    End If
                                    If Trim(.wjR.Jongbl) = "7" Then
                                        .totR.jangKumak = .totR.bonKumak * (.kbysR.KiYs(69) / 100)

                                    End If
                                End If


                                ' The waiver runs after the Jy split and the jang step, and clears
                                ' both shares whichever rate was used.
                                If UCase(.swR.Sw38) = "Y" Or (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                               (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                               (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then

                                    .totR.bonKumak = 0
                                    .totR.jangKumak = 0

                                End If
                            End If

                        End If
                    End If
                End If
            End If

            ' Restores the parts removed at the top. It must come after the whole rate block
            ' and before the surcharges below, which charge opChongKumak and msChongKumak on
            ' their own.
            .totR.chongKumak = .totR.chongKumak + .totR.opChongKumak + .totR.msChongKumak + .totR.laChongKumak
            ' Restores hideTuberKumak with the same positive test used at the top, so the total is
            ' back to its incoming value before the surcharges.
            If .totR.hideTuberKumak > 0 Then .totR.chongKumak = .totR.chongKumak + .totR.hideTuberKumak

            ' The op surcharge applies only to Yuhyung "04" with Gongsangchk sorting before
            ' "1" as text, such as empty or "0". E.g. opChongKumak of 50000 adds 10000.
            If (.totR.opChongKumak > 0 And Trim(.giR.Yuhyung) = "04") And Trim(.giR.Gongsangchk) < "1" Then
                ' This adds to whatever bonKumak the branches above left, so the op share sits on
                ' top of any rate share.
                .totR.bonKumak = .totR.bonKumak + (.totR.opChongKumak * (0.2))

            End If
            ' Only the part of msChongKumak beyond msChongKumakEx is charged, at 10 percent,
            ' and only with chronicTestWork "Y". E.g. 30000 less 10000 adds 2000.
            If (UCase(.swR.chronicTestWork) = "Y" And (.totR.msChongKumak - .totR.msChongKumakEx > 0) And Trim(.giR.Yuhyung) = "04") And Trim(.giR.Gongsangchk) < "1" Then
                '2013.6.27
                .totR.bonKumak = .totR.bonKumak + ((.totR.msChongKumak - .totR.msChongKumakEx) * (0.1))

            End If
            '2013.04.12
            If Trim(.giR.Yuhyung) = "07" Or Trim(.giR.Yuhyung) = "08" Then
                ' Yuhyung "07" or "08" clears the patient share on the restored total, the op and
                ' ms surcharges just added included. For "07" with dbYm at or after its cutoff
                ' month, jhBonKumak then replaces it.
                .totR.bonKumak = 0
                '2013.05.21
                If Trim(.giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307" Then .totR.bonKumak = .totR.jhBonKumak
                '2013.06.21
                If (Trim(.giR.Weibgu) = "1" And (UCase(odeR.dbGubun) = "K" Or UCase(odeR.dbGubun) = "S")) Then
                    ' yulAek becomes "0" with Sw5 "Y" and "9" otherwise. It is set only for
                    ' Weibgu "1" with dbGubun "K" or "S", and keeps its value in other cases.
                    If UCase(.swR.Sw5) = "Y" Then
                        .giR.yulAek = "0"
                    Else
                        .giR.yulAek = "9"
                    End If
                End If
            End If
            If Trim(.giR.Yuhyung) = "06" Or Trim(.giR.Yuhyung) = "09" Then
                ' For "06" and "09" the patient pays the whole restored total, with op, ms, la and
                ' hideTuberKumak included. E.g. a total of 250000 that was reduced to 200000 at
                ' the top gives 250000 here.
                .totR.bonKumak = .totR.chongKumak
            End If
            ' jangKumak is taken out of the patient share here, so the patient pays only what jang
            ' does not cover. E.g. a share of 20000 with jang 5000 leaves 15000.
            .totR.bonKumak = .totR.bonKumak - .totR.jangKumak

            '2007.08.01
            '1. 외국인
            '2. 기타
            If ((Trim(.giR.Yuhyung) = "04" And (Trim(.giR.Weibgu) = "2"))) And ((UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20070801") Or (UCase(WSREC.Local) = "M" And Trim(.Symd) >= "20090701")) Then
                ' Weibgu "2" with Yuhyung "04" uses RoundD precision 2, from a date cutoff
                ' that differs for Local "M". Every other case uses precision 1.
                .totR.bonKumak = RoundD(.totR.bonKumak, 2, True, "-")
            Else
                'C 2006.03.06
                .totR.bonKumak = RoundD(.totR.bonKumak, 1, True, "-")

            End If

            ' Rounded before the remainder, so any rounding difference falls into chungKumak.
            .totR.jangKumak = RoundD(.totR.jangKumak, 1, True, "-")

            ' chungKumak is taken as the remainder here, so the total, patient, jang and claim
            ' amounts add up apart from the rounding of this remainder. E.g. a total of 100000
            ' with patient 30000 and jang 5000 gives a claim of 65000.
            .totR.chungKumak = RoundD(.totR.chongKumak - .totR.bonKumak - .totR.jangKumak, 1, True, "-")

            ' Every branch below that sets giR.chongKumak includes this giR.drugMargin in the
            ' record total.
            .giR.drugMargin = RoundD(.totR.drugMargin, 1, True, "-")
            ' Reset on every call, so branches that do not set bohunKumak or bhbonKumak leave
            ' zero rather than a stale value.
            .giR.bohunKumak = 0
            '2007.8.1
            .giR.bhbonKumak = 0

            ' Gongsangchk "4" adds aChong and bChong to the record total, and bChung takes
            ' whatever the other parts leave of it.
            If Trim(.giR.Gongsangchk) = "4" Then     '2012.01.01
                '2007.05.18
                .giR.chongKumak = (.giR.aChong + .giR.bChong) + .totR.chongKumak + .giR.drugMargin + .giR.achongKumak
                ' Gongsangchk "4" is tested before Yuhyung, so its rules apply whatever the
                ' Yuhyung.
                .giR.chongKumak = RoundD(.giR.chongKumak, 1, True, "-")
                If UCase(.swR.Sw25) = "Y" Then '2008.01.01 산재
                    ' The claim is fixed from the patient share before that share is scaled by
                    ' KiYs(265) below. The part scaled away therefore does not move into
                    ' chungKumak and ends up in bChung instead.
                    .totR.chungKumak = .totR.chongKumak - .totR.bonKumak

                    '2007.8.1
                    If ((Trim(.giR.Weibgu) = "2" And Trim(.giR.Yuhyung) = "04")) Then
                        ' bhbonKumak is KiYs(265) percent of aChong plus bChong. It goes through
                        ' RoundD with 2 for Weibgu "2" with Yuhyung "04", and with 1 otherwise.
                        .giR.bhbonKumak = ((.giR.aChong + .giR.bChong) * (.kbysR.KiYs(265) / 100))
                        .giR.bhbonKumak = RoundD(.giR.bhbonKumak, 2, True, "-")
                        ' E.g. a patient share of 20000 with KiYs(265) at 30 becomes 6000.
                        .totR.bonKumak = (.totR.bonKumak * (.kbysR.KiYs(265) / 100))
                        .totR.bonKumak = RoundD(.totR.bonKumak, 2, True, "-")

                    Else
                        .giR.bhbonKumak = ((.giR.aChong + .giR.bChong) * (.kbysR.KiYs(265) / 100))
                        ' (교육)장형(실제부담금).rtf
                        .giR.bhbonKumak = RoundD(.giR.bhbonKumak, 1, True, "-")
                        ' (교육)장형(실제부담금).rtf
                        .totR.bonKumak = (.totR.bonKumak * (.kbysR.KiYs(265) / 100))
                        .totR.bonKumak = RoundD(.totR.bonKumak, 1, True, "-")
                    End If

                    ' bChung is the residue, so the parts subtracted here plus bChung equal
                    ' giR.chongKumak exactly.
                    .giR.bChung = .giR.chongKumak - .totR.bonKumak - .totR.chungKumak - .totR.jangKumak - .giR.bhbonKumak - .giR.drugMargin - .giR.achongKumak

                    ' pbChungKumak must take pBonKumak's old value before pBonKumak is
                    ' recomputed. Then pBonKumak becomes KiYs(265) percent of it and
                    ' pbChungKumak keeps the rest. E.g. 10000 at 30 percent gives 3000 and
                    ' 7000.
                    .giR.pbChungKumak = .giR.pBonKumak
                    ''2010.01.01
                    .giR.pBonKumak = (.giR.pbChungKumak * (.kbysR.KiYs(265) / 100))
                    .giR.pBonKumak = RoundD(.giR.pBonKumak, 1, True, "-")
                    .giR.pbChungKumak = (.giR.pbChungKumak - .giR.pBonKumak)
                    .giR.pbChungKumak = RoundD(.giR.pbChungKumak, 1, True, "-")
                Else
                    ' Without Sw25 "Y" the claim is computed with the patient share still in
                    ' place. bonKumak is then cleared, so that share moves into bChung along with
                    ' aChong and bChong.
                    .totR.chungKumak = .totR.chongKumak - .totR.bonKumak - .totR.jangKumak
                    .totR.chungKumak = RoundD(.totR.chungKumak, 1, True, "-")

                    '2006.01.01
                    .totR.bonKumak = 0
                    .totR.chungKumak = RoundD(.totR.chungKumak, 1, True, "-")

                    ' E.g. a record total of 150000 with claim 100000, jang 5000 and drugMargin
                    ' and achongKumak at zero leaves bChung at 45000.
                    .giR.bChung = .giR.chongKumak - .totR.bonKumak - .totR.chungKumak - .totR.jangKumak - .giR.drugMargin - .giR.achongKumak
                    ' The whole former pBonKumak moves to pbChungKumak, and the patient part
                    ' is cleared.
                    .giR.pbChungKumak = .giR.pBonKumak
                    .giR.pBonKumak = 0
                End If
                ''2008.01.01 산재 추가
            ElseIf Trim(.giR.Yuhyung) = "04" Then
                ' Gongsangchk "1", "8" and "9" put the whole total in the claim.
                If (Trim(.giR.Gongsangchk) = "1" Or Trim(.giR.Gongsangchk) = "8" Or Trim(.giR.Gongsangchk) = "9") Then
                    ' aChong and bChong are not added here, unlike under Gongsangchk "4" and "7".
                    .giR.chongKumak = .totR.chongKumak + .giR.drugMargin + .giR.achongKumak
                    .giR.chongKumak = RoundD(.giR.chongKumak, 1, True, "-")

                    .totR.bonKumak = 0
                    ' The whole restored total becomes the claim. jangKumak keeps its value, and
                    ' giR.bChung is not set in this branch.
                    .totR.chungKumak = .totR.chongKumak
                ElseIf Trim(.giR.Gongsangchk) = "7" Then
                    ' Gongsangchk "7" adds aChong and bChong to the record total, as "4" does.
                    .giR.chongKumak = (.giR.aChong + .giR.bChong) + .totR.chongKumak + .giR.drugMargin + .giR.achongKumak
                    .giR.chongKumak = RoundD(.giR.chongKumak, 1, True, "-")
                    If UCase(.swR.Sw25) = "Y" Then '2008.01.01 산재
                        ' The claim is zeroed, and the patient share is KiYs(265) percent of
                        ' the whole total, not of the earlier patient share as under "4".
                        .totR.chungKumak = 0

                        '2007.8.1
                        If ((Trim(.giR.Weibgu) = "2" And Trim(.giR.Yuhyung) = "04")) Then
                            .giR.bhbonKumak = ((.giR.aChong + .giR.bChong) * (.kbysR.KiYs(265) / 100))
                            .giR.bhbonKumak = RoundD(.giR.bhbonKumak, 2, True, "-")
                            .totR.bonKumak = (.totR.chongKumak * (.kbysR.KiYs(265) / 100))
                            .totR.bonKumak = RoundD(.totR.bonKumak, 2, True, "-")
                        Else
                            .giR.bhbonKumak = ((.giR.aChong + .giR.bChong) * (.kbysR.KiYs(265) / 100))
                            ' (교육)장형(실제부담금).rtf
                            .giR.bhbonKumak = RoundD(.giR.bhbonKumak, 1, True, "-")
                            ' (교육)장형(실제부담금).rtf
                            .totR.bonKumak = .totR.chongKumak * (.kbysR.KiYs(265) / 100)
                            .totR.bonKumak = RoundD(.totR.bonKumak, 1, True, "-")
                        End If


                        ' bChung collects the record total not taken by the other parts. E.g. a
                        ' record of 120000 with patient 30000, claim 0, jang 0 and bhbon 6000
                        ' leaves 84000 when drugMargin and achongKumak are zero.
                        .giR.bChung = .giR.chongKumak - .totR.bonKumak - .totR.chungKumak - .totR.jangKumak - .giR.bhbonKumak - .giR.drugMargin - .giR.achongKumak
                        ''2010.01.01
                        .giR.pBonKumak = .giR.pChongKumak * (.kbysR.KiYs(265) / 100)
                        ' pBonKumak is KiYs(265) percent of pChongKumak and pbChungKumak the
                        ' rest. pChungKumak is cleared.
                        .giR.pBonKumak = RoundD(.giR.pBonKumak, 1, True, "-")
                        ' E.g. pChongKumak 10000 at 30 percent gives pBonKumak 3000 and
                        ' pbChungKumak 7000.
                        .giR.pbChungKumak = (.giR.pChongKumak - .giR.pBonKumak)
                        .giR.pbChungKumak = RoundD(.giR.pbChungKumak, 1, True, "-")
                        .giR.pChungKumak = 0
                    Else
                        ' Without Sw25 "Y" both shares are zero. bChung keeps everything
                        ' except achongKumak, and pbChungKumak takes the whole pChongKumak.
                        .totR.bonKumak = 0
                        .totR.chungKumak = 0
                        .giR.bChung = .giR.chongKumak - .totR.bonKumak - .totR.chungKumak - .giR.achongKumak
                        .giR.pBonKumak = 0
                        .giR.pChungKumak = 0
                        .giR.pbChungKumak = .giR.pChongKumak
                    End If

                    '2007.05.01
                ElseIf UCase(.giR.Gongsangchk) = "C" Then       '보훈
                    ' For "C" the patient share is rebuilt from scratch, which drops whatever the
                    ' rate block produced. aChong and bChong are left out of the record total.
                    .giR.chongKumak = .totR.chongKumak + .giR.drugMargin + .giR.achongKumak
                    .giR.chongKumak = RoundD(.giR.chongKumak, 1, True, "-")
                    ' Weibgu "1" charges boSikdae at KiYs(8), plus the Sw30 "Y" or "S" rates
                    ' on the amount without Sikdae. Other Weibgu values pay nothing.
                    If Trim(.giR.Weibgu) = "1" Then
                        '2012.01.01
                        If UCase(.swR.Sw30) = "Y" Then      '2012.01.01
                            '2010.01.01
                            .totR.bonKumak = (((.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(273) / 100)) + (.totR.boSikdae * (.kbysR.KiYs(8) / 100)))
                        Else
                            If UCase(.swR.Sw30) = "S" Then      '2014.01.01
                                '2010.01.01
                                .totR.bonKumak = (((.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(280) / 100)) + (.totR.boSikdae * (.kbysR.KiYs(8) / 100)))
                            Else
                                '2010.01.01
                                .totR.bonKumak = .totR.boSikdae * (.kbysR.KiYs(8) / 100)
                            End If
                        End If
                    Else
                        .totR.bonKumak = 0
                    End If
                    .totR.bonKumak = RoundD(.totR.bonKumak, 1, True, "-")
                    ' The remainder here does not subtract jangKumak.
                    .totR.chungKumak = .totR.chongKumak - .totR.bonKumak
                    .totR.chungKumak = RoundD(.totR.chungKumak, 1, True, "-")
                ElseIf Trim(.Symd) >= "20090401" And (UCase(.giR.Gongsangchk) = "E" Or UCase(.giR.Gongsangchk) = "F") Then

                    ' E and F take this path only from their cutoff. Earlier dates fall to the
                    ' last Else.
                    .giR.chongKumak = .totR.chongKumak + .giR.drugMargin + .giR.achongKumak
                    .giR.chongKumak = RoundD(.giR.chongKumak, 1, True, "-")
                    ' Both shares restart at zero, so the additions to bonKumak and jangKumak
                    ' below build from nothing and not from the rate block above.
                    .totR.bonKumak = 0
                    .totR.jangKumak = 0

                    '2001.07.01
                    If .totR.hideTuberKumak > 0 Then .totR.chongKumak = .totR.chongKumak - .totR.hideTuberKumak
                    '2006.01.01 직원 군인
                    If Trim(.giR.Weibgu) = "1" Then
                        ' satJinchal is taken out again for this path. The matching restore
                        ' follows the switch branches and comes before the remainder.
                        If UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20131001" And .totR.satJinchal > 0 Then .totR.chongKumak = .totR.chongKumak - .totR.satJinchal
                        ' Jy "1" charges only boSikdae at KiYs(8), before the waiver test.
                        If Trim(.giR.Jy) = "1" Then
                            .totR.bonKumak = .totR.boSikdae * (.kbysR.KiYs(8) / 100)
                            If UCase(.swR.Sw38) = "Y" Or _
                                   (UCase(.swR.Sw38) = "S" And UCase(.swR.Sw40) = "Y") Or _
                                   (UCase(.swR.opTestWork) = "Y" And UCase(.swR.Sw40) = "Y") Or _
                                   (UCase(.swR.Sw52) = "Y" And UCase(.swR.Sw53) = "Y") Then
                                .totR.bonKumak = 0
                                .totR.jangKumak = 0

                            End If
                        ElseIf Trim(.giR.Jy) = "5" Or UCase(.swR.Sw6) = "Y" Or UCase(.swR.Sw6) = "S" Or UCase(.swR.Sw3) = "S" Then

                            ' Starts from boSikdae at KiYs(8). The flags below add the
                            ' treatment share.
                            .totR.bonKumak = .totR.boSikdae * (.kbysR.KiYs(8) / 100)

                            ' In this block the same share goes to bonKumak for "E" and to
                            ' jangKumak for "F".
                            If UCase(.swR.Sw9) = "S" Then
                                ' Under Sw9 "S" only F020 adds anything. F019 and every other Sw8
                                ' value leave the boSikdae share as set above.
                                Select Case UCase(.swR.Sw8)
                                    Case "F019"
                                    Case "F020"
                                        If UCase(.giR.Gongsangchk) = "E" Then
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * 0.03
                                        Else
                                            .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * 0.03
                                        End If

                                End Select
                            Else
                                ' It9 "1" uses KiYs(250) unless Sw3 "S" applies after its
                                ' cutoff.
                                If Trim(.itR.It9) = "1" Then
                                    If UCase(.giR.Gongsangchk) = "E" Then
                                        If Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(68) / 100)
                                        Else
                                            .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(250) / 100)
                                        End If

                                    Else
                                        If Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                            .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(68) / 100)
                                        Else
                                            .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(250) / 100)
                                        End If
                                    End If
                                ElseIf UCase(.giR.Gongsangchk) = "E" Then
                                    '2006.01.01 북한이탈주민 이송과정에서 발생한 요양급여비용 우선지급

                                    If Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then
                                        .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(110) / 100)
                                        '2006.01.01
                                    ElseIf UCase(.swR.Sw6) = "Y" Then   '2001.04.01
                                        .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(197) / 100)
                                    ElseIf Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                        '2013.06.21 구급차 교수/간호사 자부담 전액 경감
                                        '2007.7, 2012.01.01, 2013.06.21
                                        Select Case UCase(.swR.Sw8)
                                            ' These Sw8 codes are charged a flat 5 percent in
                                            ' place of KiYs(68).
                                            Case "V800", "V801", "V810", "V811"
                                                .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (0.05)

                                            Case Else
                                                .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(68) / 100)
                                        End Select

                                    End If


                                ElseIf Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then
                                    ' For "F" the same flag tests add to jangKumak, which leaves
                                    ' bonKumak at the boSikdae share.
                                    .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(110) / 100)
                                    ''2006.01.01 직원
                                ElseIf UCase(.swR.Sw6) = "Y" Then   '2001.04.01
                                    .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(197) / 100)
                                ElseIf Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                    '2013.06.21 구급차 교수/간호사 자부담 전액 경감
                                    '2007.8, 2012.01.01
                                    Select Case UCase(.swR.Sw8)
                                        Case "V800", "V801", "V810", "V811"
                                            .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * (0.05)

                                        Case Else
                                            .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(68) / 100)
                                    End Select

                                End If

                            End If
                        Else
                            '2006.01.01 군인
                            If UCase(.swR.Sw37) = "Y" Then
                                ' Reached when Jy is neither "1" nor "5" and none of Sw6 "Y", Sw6
                                ' "S" or Sw3 "S" is set.
                                .totR.bonKumak = .totR.boSikdae * (.kbysR.KiYs(8) / 100)
                                If UCase(.giR.Gongsangchk) = "E" Then
                                    .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(275) / 100)
                                Else
                                    .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(275) / 100)
                                End If

                            Else
                                '''2012.01.01
                                If UCase(.swR.Sw30) = "Y" Then

                                    ' With Sw30 "Y", bonKumak is assigned outright and
                                    ' jangKumak is cleared, so "E" and "F" are treated alike.
                                    .totR.bonKumak = ((.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(274) / 100)) + (.totR.boSikdae * (.kbysR.KiYs(8) / 100))
                                    .totR.jangKumak = 0
                                Else
                                    '2014.01.01
                                    If UCase(.swR.Sw30) = "S" Then

                                        .totR.bonKumak = ((.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(281) / 100)) + (.totR.boSikdae * (.kbysR.KiYs(8) / 100))
                                        .totR.jangKumak = 0
                                        '2006.01.01 군인
                                    Else
                                        If Trim(.itR.It9) = "1" Then
                                            .totR.bonKumak = .totR.boSikdae * (.kbysR.KiYs(8) / 100)
                                            If UCase(.giR.Gongsangchk) = "E" Then
                                                .totR.bonKumak = .totR.bonKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(250) / 100)
                                            Else
                                                .totR.jangKumak = .totR.jangKumak + (.totR.chongKumak - .totR.Sikdae) * (.kbysR.KiYs(250) / 100)
                                            End If
                                        Else
                                            .totR.bonKumak = .totR.boSikdae * (.kbysR.KiYs(8) / 100)

                                            If UCase(.giR.Gongsangchk) = "E" Then
                                                ' The isolation room is charged a flat 5 percent and
                                                ' the rest, without meals, at KiYs(199). E.g. 100000
                                                ' with meals 10000, isolation 20000 and KiYs(199) at
                                                ' 20 gives 1000 + 14000 = 15000.
                                                .totR.bonKumak = .totR.bonKumak + .totR.isolationRoomKumak * 0.05 + (.totR.chongKumak - .totR.Sikdae - .totR.isolationRoomKumak) * (.kbysR.KiYs(199) / 100)
                                            Else
                                                ' E.g. the same amounts under "F" put 15000 in
                                                ' jangKumak, and the patient keeps only the boSikdae
                                                ' share.
                                                .totR.jangKumak = .totR.jangKumak + .totR.isolationRoomKumak * 0.05 + (.totR.chongKumak - .totR.Sikdae - .totR.isolationRoomKumak) * (.kbysR.KiYs(199) / 100)

                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Restores satJinchal before the rounding and remainder below, so the
                        ' claim still covers it in full.
                        If UCase(WSREC.Local) <> "M" And Trim(.Symd) >= "20131001" And .totR.satJinchal > 0 Then .totR.chongKumak = .totR.chongKumak + .totR.satJinchal
                        ' Both shares are rounded before the remainder, so rounding
                        ' differences fall into chungKumak.
                        .totR.bonKumak = RoundD(.totR.bonKumak, 1, True, "-")
                        .totR.jangKumak = RoundD(.totR.jangKumak, 1, True, "-")

                        ' The claim here leaves out hideTuberKumak, which stays out of chongKumak
                        ' until the restore after this If.
                        .totR.chungKumak = .totR.chongKumak - .totR.bonKumak - .totR.jangKumak
                        .totR.chungKumak = RoundD(.totR.chungKumak, 1, True, "-")
                        ' yulAek is set here only for dbGubun "L".
                        If UCase(odeR.dbGubun) = "L" Then
                            If UCase(.swR.Sw5) = "Y" Then
                                .giR.yulAek = "0"
                            Else
                                .giR.yulAek = "9"
                            End If
                        End If

                    Else
                        ' For Weibgu other than "1" the op, ms and la parts are taken out again,
                        ' since the total was restored after the rate block. The matching restore
                        ' comes before the rounding at the end of this branch.
                        .totR.chongKumak = .totR.chongKumak - .totR.opChongKumak - .totR.msChongKumak - .totR.laChongKumak
                        ' A reduced total of zero or less skips all share rules and leaves both
                        ' shares at zero from the reset above. The restore and remainder still
                        ' run.
                        If .totR.chongKumak > 0 Then
                            ' With Local other than "M" only CT is charged, and the rest of the
                            ' total costs the patient nothing here.
                            If UCase(Trim(WSREC.Local)) <> "M" Then

                                '2007.08.01        1. 임신 2. 외국인 3. 기타
                                If .totR.CTkumak > 0 Then

                                    ' bonKumak is zero from the reset above when this block
                                    ' starts, so these additions amount to assignments. Jy "5"
                                    ' picks the CT rate by Nai and flags, and every other Jy uses
                                    ' KiYs(199).
                                    If Trim(.giR.Jy) = "5" Then
                                        '2019.05.03
                                        If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                            .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)

                                        ElseIf Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then

                                            '2006.01.01 의료급여
                                            .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(110) / 100)
                                        ElseIf UCase(.swR.Sw6) = "Y" Then

                                            .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(197) / 100)
                                        ElseIf Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then

                                            '2013.06.21 구급차 교수/간호사 자부담 전액 경감
                                            '2007.8,2012.01.01 
                                            Select Case UCase(.swR.Sw8)
                                                Case "V800", "V801", "V810", "V811"
                                                    .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)
                                                Case Else
                                                    .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(68) / 100)

                                            End Select
                                        End If

                                    Else
                                        .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(199) / 100)

                                    End If

                                End If

                                '2019.05.03
                                If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                End If

                                '2013.10.01
                                If Trim(.Symd) >= "20131001" And UCase(.swR.Sw27) = "Y" Then
                                    ' Sw27 "Y" from its cutoff clears the patient share. For "F"
                                    ' the next step clears jangKumak as well.
                                    .totR.bonKumak = 0
                                End If

                                ' For "F" with Sw27 "Y" from its cutoff, jangKumak is waived
                                ' as well as the patient share.
                                If UCase(.giR.Gongsangchk) = "F" And (Trim(.Symd) >= "20131001" And UCase(.swR.Sw27) = "Y") Then
                                    .totR.jangKumak = 0
                                End If
                                '2007.08.01

                                If (Trim(.Symd) >= "20070801" And UCase(.giR.Gongsangchk) <> "F") Then
                                    ' RoundD with 2 runs here only for "E" from its cutoff. For
                                    ' "F" the value reaches only the RoundD with 1 at the end of
                                    ' the branch.
                                    .totR.bonKumak = RoundD(.totR.bonKumak, 2, True, "-") '2여기 대상자에대하여 소숫점 둘째자리 처리
                                End If

                                If UCase(.swR.Sw38) = "Y" Then
                                    '2010.1.1 난임
                                    .totR.bonKumak = 0
                                    .totR.jangKumak = 0
                                End If
                            Else
                                ' With Local "M", Jy "3" and "4" charge only CT. Other Jy values
                                ' are charged a share of the whole total below.
                                If Trim(.giR.Jy) = "3" Or Trim(.giR.Jy) = "4" Then
                                    If .totR.CTkumak > 0 Then
                                        If Trim(.giR.Jy) = "4" Then
                                            If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)

                                            ElseIf Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(110) / 100)
                                                '2006.01.01 의료급여
                                            ElseIf UCase(.swR.Sw6) = "Y" Then
                                                .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(197) / 100)
                                            ElseIf Trim(.Symd) >= "20090701" And UCase(.swR.Sw3) = "S" Then
                                                '2013.06.21 구급차 교수/간호사 자부담 전액 경감
                                                '2007.8,2012.01.01
                                                Select Case UCase(.swR.Sw8)
                                                    Case "V800", "V801", "V810", "V811"
                                                        .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (0.05)
                                                    Case Else
                                                        .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(68) / 100)
                                                End Select

                                            End If
                                        Else
                                            '2006.01.01 외국인                                      
                                            .totR.bonKumak = .totR.bonKumak + .totR.CTkumak * (.kbysR.KiYs(199) / 100)

                                        End If
                                    End If
                                    '2019.05.03
                                    If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                    End If

                                    '2013.10.01
                                    If Trim(.Symd) >= "20131001" And UCase(.swR.Sw27) = "Y" Then
                                        .totR.bonKumak = 0
                                    End If
                                    ' Passed through RoundD with 2 before jangKumak is derived
                                    ' from it for "F".
                                    .totR.bonKumak = RoundD(.totR.bonKumak, 2, True, "-")
                                    '2007.12.22

                                    If UCase(.giR.Gongsangchk) = "F" Then
                                        ' For "F", jangKumak is KiYs(69) percent of the
                                        ' already rounded bonKumak.
                                        .totR.jangKumak = .totR.bonKumak * (.kbysR.KiYs(69) / 100)
                                    End If

                                Else
                                    If Trim(.giR.Jy) = "5" Then
                                        '2019.01.15 소득이 없는 18세이상 만성정신질환자자
                                        If Trim(.Symd) >= "20190101" And .swR.Nai = 1 Then
                                            ' Since both shares were reset to zero, adding here is
                                            ' the same as assigning. E.g. a total of 100000 gives
                                            ' 5000.
                                            .totR.bonKumak = .totR.bonKumak + .totR.chongKumak * (0.05)
                                        ElseIf Trim(.Symd) >= "20091201" And UCase(.swR.Sw6) = "S" Then
                                            .totR.bonKumak = .totR.bonKumak + .totR.chongKumak * .kbysR.KiYs(110) / 100
                                        Else
                                            '2006.01.01 의료급여
                                            .totR.bonKumak = .totR.bonKumak + .totR.chongKumak * .kbysR.KiYs(197) / 100
                                        End If
                                    Else
                                        ' Jy other than "5" pays KiYs(199) percent of the whole
                                        ' total. E.g. 100000 at 20 gives 20000.
                                        .totR.bonKumak = .totR.bonKumak + .totR.chongKumak * .kbysR.KiYs(199) / 100
                                    End If
                                    '2013.10.01
                                    If Trim(.Symd) >= "20131001" And UCase(.swR.Sw27) = "Y" Then
                                        .totR.bonKumak = 0
                                    End If
                                    .totR.bonKumak = RoundD(.totR.bonKumak, 2, True, "-")

                                    If UCase(.giR.Gongsangchk) = "F" Then
                                        ' E.g. a rounded share of 20000 with KiYs(69) at 50 gives
                                        ' jangKumak 10000, which is taken out of bonKumak below.
                                        .totR.jangKumak = .totR.bonKumak * (.kbysR.KiYs(69) / 100)
                                    End If
                                End If
                                ' Sw38 "Y" clears both shares for Local "M". Unlike most waivers
                                ' in this function, it is tested alone.
                                If UCase(.swR.Sw38) = "Y" Then
                                    .totR.bonKumak = 0
                                    .totR.jangKumak = 0
                                End If
                            End If
                        End If
                        ' Restores the parts removed at the start of this branch before the shares
                        ' are rounded and the claim is taken.
                        .totR.chongKumak = .totR.chongKumak + .totR.opChongKumak + .totR.msChongKumak + .totR.laChongKumak

                        .totR.bonKumak = RoundD(.totR.bonKumak, 1, True, "-")
                        .totR.jangKumak = RoundD(.totR.jangKumak, 1, True, "-")

                        ' jangKumak is moved out of the patient share, as after the rate block.
                        ' E.g. 20000 with jang 10000 leaves 10000.
                        .totR.bonKumak = .totR.bonKumak - .totR.jangKumak

                        ' E.g. a total of 100000 with patient 10000 and jang 10000 leaves a claim
                        ' of 80000.
                        .totR.chungKumak = .totR.chongKumak - .totR.bonKumak - .totR.jangKumak
                        .totR.chungKumak = RoundD(.totR.chungKumak, 1, True, "-")
                    End If

                    '2007.08
                    If .totR.hideTuberKumak > 0 Then .totR.chongKumak = .totR.chongKumak + .totR.hideTuberKumak

                    ' Sw13 "S" records 90 percent of the patient share as bohunKumak and "Y"
                    ' records 60 percent, without changing the share itself. E.g. 12345 gives
                    ' 11110.5 or 7407 before RoundD.
                    If UCase(.swR.Sw13) = "Y" Or UCase(.swR.Sw13) = "S" Then '보훈
                        If UCase(.swR.Sw13) = "S" Then
                            .giR.bohunKumak = RoundD(.totR.bonKumak * 0.9, 1, True, "-")
                        Else
                            .giR.bohunKumak = RoundD(.totR.bonKumak * 0.6, 1, True, "-")
                        End If
                        ' Bohun and bohunNO come from wjR, trimmed.
                        .giR.Bohun = Trim(.wjR.Wj12)
                        .giR.bohunNO = Trim(.wjR.Wj13)
                    End If
                Else
                    '2007.05.18
                    .giR.chongKumak = .totR.chongKumak + .giR.drugMargin + .giR.achongKumak
                    .giR.chongKumak = RoundD(.giR.chongKumak, 1, True, "-")
                    If UCase(.swR.Sw13) = "Y" Or UCase(.swR.Sw13) = "S" Then '보훈
                        If UCase(.swR.Sw13) = "S" Then
                            .giR.bohunKumak = RoundD(.totR.bonKumak * 0.9, 1, True, "-")
                        Else
                            .giR.bohunKumak = RoundD(.totR.bonKumak * 0.6, 1, True, "-")
                        End If
                        .giR.Bohun = Trim(.wjR.Wj12)
                        .giR.bohunNO = Trim(.wjR.Wj13)
                    End If
                End If

            ElseIf Trim(.giR.Yuhyung) = "05" And Trim(.wjR.Jongbl) = "9" Then

                ' With Jongbl "9" on wjR, neither the patient nor jang pays anything. The
                ' claim is the record total less achongKumak, so it includes aChong, bChong
                ' and drugMargin.
                .giR.chongKumak = .giR.aChong + .giR.bChong + .totR.chongKumak + .giR.drugMargin + .giR.achongKumak

                .giR.chongKumak = RoundD(.giR.chongKumak, 1, True, "-")

                .totR.bonKumak = 0
                .totR.jangKumak = 0
                '2007.08.01
                .totR.chungKumak = .giR.chongKumak - .giR.achongKumak

                .giR.bChung = 0    '2007.08.01
            Else
                ' All remaining cases keep the shares from the common steps above and set only the
                ' record total and the bohun amounts.
                .giR.chongKumak = .totR.chongKumak + .giR.drugMargin + .giR.achongKumak
                .giR.chongKumak = RoundD(.giR.chongKumak, 1, True, "-")
                If UCase(.swR.Sw13) = "Y" Or UCase(.swR.Sw13) = "S" Then '보훈
                    If UCase(.swR.Sw13) = "S" Then
                        .giR.bohunKumak = RoundD(.totR.bonKumak * 0.9, 1, True, "-")
                    Else
                        .giR.bohunKumak = RoundD(.totR.bonKumak * 0.6, 1, True, "-")
                    End If
                    .giR.Bohun = Trim(.wjR.Wj12)
                    .giR.bohunNO = Trim(.wjR.Wj13)

                End If


            End If
            '2007.12.22
            .giR.bChung = RoundD(.giR.bChung, 1, True, "-")
            ' giR receives the final patient, claim, CT and jang amounts only here, after every
            ' branch has run.
            .giR.Bon = .totR.bonKumak
            .giR.Chung = .totR.chungKumak
            .giR.ctChong = .totR.CTkumak
            .giR.Jangkikum = .totR.jangKumak
            ' mriChong and Daebulkum are zeroed on every call.
            .giR.mriChong = 0
            .giR.Daebulkum = 0
            ' The visit counts and visit amounts are copied unchanged from totR.
            .giR.jinchalHaesu = .totR.jinHaesu
            .giR.jinChongkum = .totR.jinKumak
            .giR.disJinchalHaesu = .totR.disJinHaesu
            .giR.disJinChongkum = .totR.disJinKumak
            ' Chunggu is stored as trimmed text.
            .giR.Chunggu = Trim(CStr((odeR.dbChunggu)))
            ' sChong must be saved before the margin is added on the next line. Swapping the
            ' two lines would store the total including drugMargin.
            .giR.sChong = .giR.Chong
            ' Chong and Chung get totR.drugMargin, not the giR.drugMargin that went through RoundD
            ' earlier.
            .giR.Chong = .giR.Chong + .totR.drugMargin
            .giR.Chung = .giR.Chung + .totR.drugMargin
        End With

        ' Every path reaches this line, and no value other than True is returned. Any
        ' exception propagates to the caller.
        Return True
    End Function


End Module
