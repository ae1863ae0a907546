' Splits the totals held in scR.totR into bonKumak, jangKumak and chungKumak, then copies these
' results and several other totals into scR.giR, all in one pass of bonCalculateOnSimsaAdd. The
' method first strips the tejang, corona, chuna and hideTuber parts out of chongKumak. It then
' picks a rate formula from Weibgu, Yuhyung, Jongbl, Jy, the swR flags, the Symd string and WSREC,
' and adds every stripped part except tejang back, charging each its own share. A second stage
' keyed on Gongsangchk rewrites the amounts for some cases and fills giR totals, pBonKumak,
' pbChungKumak and bohunKumak; a last block sets Jiwon and the plain giR copies. Rates are KiYs
' entries divided by 100, and modCommon.RoundD is applied between steps, so the order of the steps
' decides which adjustments survive.
Option Strict Off
Option Explicit On

Imports cspCalculate.clsCalculate
Imports cspModCommon

Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' scR is passed ByRef and every result is written into its totR and giR members, so callers
    ''' read the outcome from the record, not from the return value. The Boolean is set to True only
    ''' at the very end, and any exception raised by the helpers or by an array read propagates to
    ''' the caller. Inside the With block a leading dot always means scR.totR, so scR.totR.jinKumak
    ''' written out in full names the same field as .jinKumak.
    ''' </summary>
    Public Function bonCalculateOnSimsaAdd(ByRef scR As cspCalculateStructure.clsCalculateStructure.simsaCheckRecord) As Boolean

        With scR.totR
            ' Reduces chongKumak to the base that the rate formulas below work on. Example:
            ' chongKumak 150000 with tejangKumak 10000, coronaKumak 5000 and chunaChongKumak 15000
            ' leaves 120000. Corona, chuna and hideTuber are added back once the rate selection is
            ' done. tejangKumak is not restored anywhere in this method.
            .chongKumak = .chongKumak - .tejangKumak - .coronaKumak - .chunaChongKumak

            ' hideTuberKumak is taken out only when it is positive, so a zero or negative value
            ' stays in the base. The same positivity test guards adding it back after the rates.
            If .hideTuberKumak > 0 Then
                .chongKumak = .chongKumak - .hideTuberKumak
            End If

            ' A base of zero or less skips every rate formula. The only charge then is 0.2 of
            ' coronaKumak, added to whatever bonKumak held on entry. Example: an original
            ' chongKumak of 3000 that is all corona leaves a base of 0 here and adds 600.
            If .chongKumak <= 0 Then
                If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)
            Else
                ' Weibgu "1" selects the family of formulas that split the base around Sikdae and
                ' gasanSikdae. Any other Weibgu value, including an empty one, goes to the Else
                ' family further down. There Sikdae plays no part, and the formulas work on
                ' CTkumak, psyChongKumak, jinKumak, yeweYakKumak and npInjKumak.
                If Trim(scR.giR.Weibgu) = "1" Then
                    ' With notAddIlsu set, every other flag is ignored and bonKumak is overwritten
                    ' with a flat 0.2 of the base plus corona. Example: a base of 100000 and
                    ' coronaKumak 5000 give 21000. The Yuhyung overrides after this If still
                    ' apply.
                    If scR.swR.notAddIlsu Then '입원일수 계산제외 200809
                        .bonKumak = (.chongKumak + .coronaKumak) * 0.2
                    Else
                        ' Trim(Yuhyung) < "05" is a string comparison. "01" to "04" pass, "05" and
                        ' higher fail, and an empty string or a lone "0" also passes. Values above
                        ' "05" match neither this If nor the ElseIf, so nothing is assigned here
                        ' and only the overrides that follow can set bonKumak.
                        If Trim(scR.giR.Yuhyung) < "05" Then '건강보험
                            ' When Local is not "M", Symd is at or past the cutoff and satJinchal
                            ' is positive, satJinchal is taken out of the base while the formulas
                            ' run. The same three tests are read again after the formulas to add
                            ' it back. The pair stays balanced only while nothing in between
                            ' changes satJinchal, Symd or WSREC.Local. Symd is compared as a
                            ' string, which orders equal-length digit strings the same as their
                            ' numeric values.
                            If UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20131001" And .satJinchal > 0 Then
                                .chongKumak = .chongKumak - .satJinchal
                            End If

                            ' Five flag values lead into one group of Sikdae-split formulas, and
                            ' the tests inside it are ordered. Sw9 "S" wins over everything, then
                            ' Sw6 "S" with the Symd cutoff, Sw6 "Y", Sw3 "S" with its cutoff, and
                            ' finally Sw37 "Y". If Sw6 or Sw3 is "S" but Symd is before its cutoff
                            ' and no later test matches, no branch assigns and bonKumak keeps its
                            ' entry value.
                            If UCase(scR.swR.Sw6) = "Y" Or UCase(scR.swR.Sw3) = "S" Or UCase(scR.swR.Sw6) = "S" Or UCase(scR.swR.Sw9) = "S" Or UCase(scR.swR.Sw37) = "Y" Then
                                If UCase(scR.swR.Sw9) = "S" Then
                                    ' Every formula in this group charges the part outside Sikdae
                                    ' and Sikdae itself at separate rates: (chongKumak - Sikdae) *
                                    ' rate + Sikdae * KiYs(219)/100. Example with the fixed 5%:
                                    ' base 100000, Sikdae 20000 and KiYs(219) = 50 give 80000 *
                                    ' 0.05 + 20000 * 0.5 = 4000 + 10000 = 14000.
                                    .bonKumak = (.chongKumak - .Sikdae) * 0.05 + .Sikdae * (scR.kbysR.KiYs(219) / 100) '식대제외 일반시설 5%
                                ElseIf Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                    .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(110) / 100) + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                                ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                    ' Before the Symd cutoff this branch uses gasanSikdae and
                                    ' KiYs(214) in place of Sikdae and KiYs(219). The same swap
                                    ' recurs in every Weibgu "1" branch that carries this date
                                    ' test.
                                    If Trim(scR.Symd) >= "20080101" Then
                                        .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(197) / 100) + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                                    Else
                                        .bonKumak = (.chongKumak - .gasanSikdae) * (scR.kbysR.KiYs(197) / 100) + .gasanSikdae * (scR.kbysR.KiYs(214) / 100)
                                    End If
                                ElseIf Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                    .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(68) / 100) + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                                ElseIf UCase(scR.swR.Sw37) = "Y" Then
                                    .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(275) / 100) + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                                End If
                            ElseIf UCase(scR.swR.Sw4) = "Y" Or UCase(scR.swR.Sw38) = "Y" Then '작은병원이면
                                If Trim(scR.Symd) >= "20080101" Then '일반시설 = 각종 + 식대
                                    .bonKumak = .Sikdae * (scR.kbysR.KiYs(219) / 100)
                                Else
                                    .bonKumak = .gasanSikdae * (scR.kbysR.KiYs(214) / 100)
                                End If
                            ElseIf UCase(scR.swR.Sw9) = "Y" Then '중소병원 일반시설
                                If Trim(scR.Symd) >= "20080101" Then
                                    ' Sw8 "F005" switches to the Sikdae-only charge. Any other Sw8
                                    ' value also charges the rest of the base, at KiYs(220).
                                    If UCase(scR.swR.Sw8) = "F005" Then '보건지소이면
                                        .bonKumak = .Sikdae * (scR.kbysR.KiYs(219) / 100)
                                    Else
                                        .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(220) / 100) + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                                    End If
                                Else
                                    .bonKumak = .gasanSikdae * (scR.kbysR.KiYs(214) / 100)
                                End If
                            ElseIf UCase(scR.swR.Sw12) = "F006" Then '민간RI
                                .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(249) / 100) + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                            ElseIf UCase(scR.swR.Sw16) = "Y" Then '재활시설
                                .bonKumak = (.chongKumak - .Sikdae) * 0.3 + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                            ElseIf UCase(scR.swR.Sw30) = "Y" Then
                                .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(272) / 100) + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                            ElseIf UCase(scR.swR.Sw30) = "S" Then
                                .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(279) / 100) + .Sikdae * (scR.kbysR.KiYs(219) / 100)
                            Else '일반병원
                                If .CTkumak > 0 Then
                                    .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(3) / 100))
                                End If

                                If Trim(scR.Symd) >= "20080101" Then
                                    ' When both It10 and Symd are at or past the same cutoff, the
                                    ' ibwon amounts and isolationRoomKumak are charged separately
                                    ' and stored in their own ib fields. Example: ibwonKumak1
                                    ' 30000 at KiYs(276) = 20, ibwonKumak2 10000 at KiYs(277) = 30
                                    ' and isolation 5000 at 0.1 give ibBonKumak 6000 + 3000 + 500
                                    ' = 9500. ibChungKumak is then 45000 - 9500 = 35500.
                                    ' ibBonKumak passes through RoundD before it is used, so
                                    ' ibChungKumak and bonKumak both take the same figure.
                                    If Trim(scR.itR.It10) >= "20160701" And Trim(scR.Symd) >= "20160701" Then
                                        .ibChongKumak = .ibwonKumak1 + .ibwonKumak2 + .isolationRoomKumak
                                        .ibBonKumak = .ibwonKumak1 * (scR.kbysR.KiYs(276) / 100) + .ibwonKumak2 * (scR.kbysR.KiYs(277) / 100) + .isolationRoomKumak * 0.1
                                        .ibBonKumak = modCommon.RoundD(.ibBonKumak, 1)
                                        .ibChungKumak = .ibChongKumak - .ibBonKumak
                                        .bonKumak = .bonKumak + .ibBonKumak

                                        .bonKumak = .bonKumak + (.Sikdae * (scR.kbysR.KiYs(219) / 100))
                                        ' The KiYs(8) remainder leaves out CTkumak, Sikdae and
                                        ' ibChongKumak, each charged at its own rate above;
                                        ' dropping any of them from this subtraction would charge
                                        ' it twice. Example: base 200000, CT 20000, Sikdae 20000
                                        ' and ibChong 45000 leave 115000, which with KiYs(8) = 20
                                        ' adds 23000.
                                        .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .Sikdae - .ibChongKumak) * (scR.kbysR.KiYs(8) / 100))
                                    Else
                                        .bonKumak = .bonKumak + (.Sikdae * (scR.kbysR.KiYs(219) / 100))
                                        .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .Sikdae) * (scR.kbysR.KiYs(8) / 100))
                                    End If

                                Else
                                    ' Before the cutoff gasanSikdae replaces Sikdae both as the
                                    ' amount charged at KiYs(214) and in the subtraction that
                                    ' forms the KiYs(8) remainder.
                                    If .gasanSikdae > 0 Then
                                        .bonKumak = .bonKumak + (.gasanSikdae * (scR.kbysR.KiYs(214) / 100))
                                    End If
                                    .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .gasanSikdae) * (scR.kbysR.KiYs(8) / 100))
                                End If
                            End If

                            ' Corona is charged at a fixed 0.2 on top of whichever formula ran.
                            ' Because coronaKumak was taken out of the base at the start, it is
                            ' not also charged at that formula's rate. Example: coronaKumak 5000
                            ' adds 1000.
                            If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                            ' Restores satJinchal under exactly the tests that removed it, so
                            ' chongKumak leaves this branch with the same value it entered with.
                            If UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20131001" And .satJinchal > 0 Then
                                .chongKumak = .chongKumak + .satJinchal
                            End If

                        ElseIf Trim(scR.giR.Yuhyung) = "05" Then '의료보호
                            ' The same temporary removal of satJinchal as in the Yuhyung < "05"
                            ' branch. It is undone under the same tests at the end of this ElseIf.
                            If UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20131001" And .satJinchal > 0 Then
                                .chongKumak = .chongKumak - .satJinchal
                            End If
                            ' Jongbl "1", "4", "5" and "6" share one formula set. Sw30 "Y" or "S"
                            ' charge only the part outside Sikdae, at KiYs(273) or KiYs(280).
                            ' Otherwise the whole base, Sikdae included, is charged at KiYs(9).
                            If Trim(scR.giR.Jongbl) = "1" Or Trim(scR.giR.Jongbl) = "4" Or Trim(scR.giR.Jongbl) = "5" Or Trim(scR.giR.Jongbl) = "6" Then '의료급여1종
                                If UCase(scR.swR.Sw30) = "Y" Then
                                    .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(273) / 100)
                                ElseIf UCase(scR.swR.Sw30) = "S" Then
                                    .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(280) / 100)
                                Else
                                    .bonKumak = .chongKumak * (scR.kbysR.KiYs(9) / 100)
                                End If

                                '20170313.시설장려금
                                If Trim(scR.Symd) >= "20170313" Then
                                    ' Past this Symd cutoff an extra Sikdae charge is added,
                                    ' except for Jongbl "4" or Sw4/Sw9 "Y". For the Sw30 branches
                                    ' this is the only Sikdae charge; in the KiYs(9) branch Sikdae
                                    ' was already inside the base, so it is charged at both rates.
                                    ' Example: Sikdae 20000 with KiYs(178) = 20 adds 4000.
                                    If Not (Trim(scR.giR.Jongbl) = "4" Or UCase(scR.swR.Sw4) = "Y" Or UCase(scR.swR.Sw9) = "Y") Then
                                        If UCase(scR.swR.Sw6) = "S" Then
                                            .bonKumak = .bonKumak + (.Sikdae * (scR.kbysR.KiYs(110) / 100))
                                        Else
                                            .bonKumak = .bonKumak + (.Sikdae * (scR.kbysR.KiYs(178) / 100)) '시설장려금
                                        End If
                                    End If
                                End If

                                If .coronaKumak > 0 Then
                                    .bonKumak = .bonKumak + (.coronaKumak * 0.2)
                                End If

                            ElseIf Trim(scR.giR.Jongbl) = "2" Or Trim(scR.giR.Jongbl) = "7" Then '의료급여2종
                                ' Jongbl "2" and "7" start from a Sikdae-only charge at KiYs(178).
                                ' The branches below then zero it, overwrite it, or add the
                                ' remainder on top. Sw4 or Sw9 "Y" zero it outright.
                                .bonKumak = .Sikdae * (scR.kbysR.KiYs(178) / 100) '시설장려금

                                If UCase(scR.swR.Sw4) = "Y" Or UCase(scR.swR.Sw9) = "Y" Then '작은병원
                                    .bonKumak = 0
                                Else
                                    If UCase(scR.swR.Sw9) = "S" Then   '중소병원 3%
                                        ' This Select Case has no Case Else, so Sw9 "S" with any
                                        ' Sw8 other than "F019" or "F020" keeps the Sikdae-only
                                        ' charge. "F019" zeroes it. "F020" replaces it with 3% of
                                        ' the rest plus the same Sikdae charge. Example: base
                                        ' 100000, Sikdae 20000 and KiYs(178) = 20 give 2400 + 4000
                                        ' = 6400.
                                        Select Case UCase(scR.swR.Sw8)
                                            Case "F019"
                                                .bonKumak = 0
                                            Case "F020"
                                                .bonKumak = (.chongKumak - .Sikdae) * 0.03 + .Sikdae * (scR.kbysR.KiYs(178) / 100)
                                        End Select
                                    Else
                                        ' This If has an empty Then part. With Symd at or past the
                                        ' cutoff and Sw28 or Sw38 "Y", no remainder is charged,
                                        ' and bonKumak stays at the Sikdae-only charge.
                                        If Trim(scR.Symd) >= "20131001" And (UCase(scR.swR.Sw28) = "Y" Or UCase(scR.swR.Sw38) = "Y") Then '건강보험 일반사설 2013
                                        Else
                                            If Trim(scR.giR.Jy) = "5" Then '의료급여1종 2010년1월1일
                                                ' For Jy "5" with Sw6 "S" past the first cutoff, a
                                                ' later cutoff resets bonKumak to Sikdae at
                                                ' KiYs(110), replacing the KiYs(178) start. Before
                                                ' that later cutoff the KiYs(178) charge stays. In
                                                ' both cases the remainder outside Sikdae is then
                                                ' added at KiYs(110).
                                                If Trim(scR.Symd) >= "20100101" And UCase(scR.swR.Sw6) = "S" Then
                                                    If Trim(scR.Symd) >= "20170313" Then '20170313.시설장려금
                                                        .bonKumak = .Sikdae * (scR.kbysR.KiYs(110) / 100)
                                                    End If
                                                    .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(110) / 100))
                                                Else
                                                    .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(197) / 100)) '나머지
                                                End If
                                            ElseIf UCase(scR.swR.Sw37) = "Y" Then
                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(275) / 100))
                                            ElseIf UCase(scR.swR.Sw30) = "Y" Then
                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(274) / 100))
                                            ElseIf UCase(scR.swR.Sw30) = "S" Then
                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(281) / 100))
                                            Else
                                                ' Every branch after the Jy "5" test adds its
                                                ' remainder on top of the KiYs(178) Sikdae charge.
                                                ' Example: base 100000, Sikdae 20000, KiYs(178) = 20
                                                ' and KiYs(10) = 10 give 4000 + 8000 = 12000.
                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(10) / 100)) '기타
                                            End If
                                        End If
                                    End If

                                End If

                                If .coronaKumak > 0 Then
                                    .bonKumak = .bonKumak + (.coronaKumak * 0.2)
                                End If

                                ' For Jongbl "7" the same decision tree is walked again, this time
                                ' to fill jangKumak with only the remainder share, without the
                                ' Sikdae part, while bonKumak keeps the full amount. jangKumak is
                                ' subtracted from bonKumak at the end of the rate stage, which
                                ' moves the mirrored part out of bonKumak. Continuing the example:
                                ' jangKumak 8000, and bonKumak later becomes 12000 - 8000 = 4000.
                                If Trim(scR.giR.Jongbl) = "7" Then '의료급여2종
                                    ' jangKumak is reset to 0 first, so the empty branches below
                                    ' leave it at zero. These are Sw4/Sw9 "Y", Sw8 "F019" or any
                                    ' Sw8 other than "F020", the Sw28/Sw38 case, and Sw30 "Y" or
                                    ' "S".
                                    .jangKumak = 0
                                    If UCase(scR.swR.Sw4) = "Y" Or UCase(scR.swR.Sw9) = "Y" Then '작은병원
                                    Else
                                        If UCase(scR.swR.Sw9) = "S" Then   '중소병원 3%
                                            Select Case UCase(scR.swR.Sw8)
                                                Case "F019"
                                                Case "F020"
                                                    .jangKumak = (.chongKumak - .Sikdae) * 0.03
                                                Case Else
                                            End Select
                                        Else
                                            If Trim(scR.Symd) >= "20131001" And (UCase(scR.swR.Sw28) = "Y" Or UCase(scR.swR.Sw38) = "Y") Then '건강보험 일반사설 2013
                                            Else
                                                If Trim(scR.giR.Jy) = "5" Then '의료급여1종
                                                    If Trim(scR.Symd) >= "20100101" And UCase(scR.swR.Sw6) = "S" Then
                                                        .jangKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(110) / 100)
                                                    Else
                                                        .jangKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(197) / 100) '나머지
                                                    End If
                                                ElseIf UCase(scR.swR.Sw37) = "Y" Then
                                                    .jangKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(275) / 100)
                                                ElseIf UCase(scR.swR.Sw30) = "Y" Then
                                                ElseIf UCase(scR.swR.Sw30) = "S" Then
                                                Else
                                                    .jangKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(10) / 100) '기타
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' Corona's 0.2 share is added to jangKumak as well as to
                                    ' bonKumak. After the later subtraction it therefore drops out
                                    ' of bonKumak for Jongbl "7" and sits in jangKumak instead.
                                    If .coronaKumak > 0 Then .jangKumak = .jangKumak + (.coronaKumak * 0.2)
                                End If

                            End If
                            ' Adds satJinchal back under the same tests that removed it at the top
                            ' of this ElseIf.
                            If UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20131001" And .satJinchal > 0 Then
                                .chongKumak = .chongKumak + .satJinchal
                            End If
                        End If
                    End If

                    ' These Yuhyung overrides run after all the Weibgu "1" formulas, notAddIlsu
                    ' included. "07" and "08" zero bonKumak, while "06" and "09" charge the whole
                    ' current base. The same two overrides are applied again once the op, ms, la
                    ' and chuna totals have been added back, and at that point "06" and "09" see
                    ' the larger chongKumak.
                    If Trim(scR.giR.Yuhyung) = "07" Or Trim(scR.giR.Yuhyung) = "08" Then
                        .bonKumak = 0
                    End If

                    If Trim(scR.giR.Yuhyung) = "06" Or Trim(scR.giR.Yuhyung) = "09" Then
                        .bonKumak = .chongKumak
                    End If

                    If Trim(scR.giR.Yuhyung) = "07" And scR.giR.Saupkiho = "88" Then
                        .bonKumak = .chongKumak
                        .chungKumak = 0
                    End If
                Else
                    ' For Weibgu other than "1", notAddIlsu overwrites bonKumak with 0.3 of the
                    ' base plus 0.2 of corona. Example: a base of 100000 and coronaKumak 5000 give
                    ' 31000. Only the general overrides after the rate stage follow this.
                    If scR.swR.notAddIlsu Then '입원일수 계산제외 200809
                        .bonKumak = (.chongKumak * 0.3) + .coronaKumak * 0.2
                    Else
                        ' WSREC.Local chooses among three near-parallel formula sets: Local other
                        ' than "M" (trimmed and upper-cased here), then WSREC.CityYn, then the
                        ' rest. They differ in details. psyChongKumak is charged at 0.1 here but
                        ' at 0.2 in the other two, and Jy "4" splits yeweYakKumak only in the
                        ' other two. Only this first set handles satJinchal. A change made to one
                        ' set does not reach the others.
                        If UCase(Trim(WSREC.Local)) <> "M" Then
                            If Trim(scR.giR.Yuhyung) < "05" Then '건강보험
                                ' Symd at or past this cutoff selects the detailed Jy formulas.
                                ' Earlier dates fall to the simpler per-Jy formulas in the Else.
                                If Trim(scR.Symd) >= "20070801" Then
                                    If UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20131001" And .satJinchal > 0 Then
                                        .chongKumak = .chongKumak - .satJinchal
                                    End If

                                    ' For Jy "1", CTkumak is charged at KiYs(3). The remainder
                                    ' outside CTkumak and psyChongKumak is charged at KiYs(8), and
                                    ' psyChongKumak at 0.1. When Nai is 1 to 3, every rate is
                                    ' scaled by KiYs(217)/100. Example: Nai 2, KiYs(8) = 30,
                                    ' KiYs(217) = 50 and a remainder of 100000 give 100000 * (30 *
                                    ' 0.5) / 100 = 15000. bonKumak is overwritten only when
                                    ' CTkumak is positive; otherwise the remainder is added to its
                                    ' entry value.
                                    If Trim(scR.giR.Jy) = "1" Then
                                        If .CTkumak > 0 Then
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = .CTkumak * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)
                                            Else
                                                .bonKumak = .CTkumak * (scR.kbysR.KiYs(3) / 100)
                                            End If
                                        End If

                                        If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                            .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .psyChongKumak) * ((scR.kbysR.KiYs(8) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.1 * (scR.kbysR.KiYs(217) / 100)))
                                        Else
                                            .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .psyChongKumak) * (scR.kbysR.KiYs(8) / 100)) + (.psyChongKumak * 0.1)
                                        End If

                                        ' VB's And binds tighter than Or. The test is therefore
                                        ' true for any of: Sw38 "Y"; Sw39 "Y" with Sw40 "R"; Sw39
                                        ' "S" with Sw40 "R"; opTestWork "Y" with Sw40 "R"; or Sw52
                                        ' and Sw53 both "Y". When true, both bonKumak and
                                        ' jangKumak are zeroed.
                                        If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw39) = "Y" And UCase(scR.swR.Sw40) = "R" Or UCase(scR.swR.Sw39) = "S" And UCase(scR.swR.Sw40) = "R" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "R" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                            .bonKumak = 0
                                            .jangKumak = 0
                                        End If

                                    ElseIf Trim(scR.giR.Jy) = "4" Then       '지역병원
                                        ' For Jy "4" only ackGubun "010" and "020" assign
                                        ' anything, at 1/10 and 2/10 of the base. Any other value
                                        ' leaves bonKumak as it entered.
                                        Select Case Trim(scR.giR.ackGubun)
                                            Case "010"  '일반종합병원
                                                .bonKumak = .chongKumak * (1 / 10)
                                            Case "020" '300병상이상
                                                .bonKumak = .chongKumak * (2 / 10)
                                        End Select
                                    ElseIf Trim(scR.giR.Jy) = "5" Then '의료급여1종
                                        ' Order matters in this chain. Sw6 "S" past its cutoff
                                        ' outranks Nai = 1, which in turn outranks Sw6 "Y", Sw3
                                        ' "S" and Sw44/Sw45. If none of them matches, bonKumak
                                        ' keeps its entry value. Example: Nai 1, Symd past the
                                        ' later cutoff and a blank Sw6 give 5% of the base.
                                        If Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(110) / 100)
                                        ElseIf Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                            .bonKumak = .chongKumak * (0.05)
                                        ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(197) / 100)
                                        ElseIf Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(68) / 100)
                                        ElseIf UCase(scR.swR.Sw44) = "Y" Then
                                            .bonKumak = .chongKumak * (1 / 10)
                                        ElseIf UCase(scR.swR.Sw45) = "Y" Then
                                            .bonKumak = .chongKumak * (1 / 10)
                                        End If
                                    Else
                                        ' For the other Jy values, Sw23 "Y" with a positive
                                        ' CTkumak splits the base four ways. The rest is charged
                                        ' at KiYs(3), CTkumak at KiYs(262), a positive jinKumak at
                                        ' KiYs(263) and psyChongKumak at 0.1. Example: base
                                        ' 100000, CT 20000, jin 10000, psy 10000, KiYs(3) = 30,
                                        ' KiYs(262) = 50 and KiYs(263) = 20 give 18000 + 10000 +
                                        ' 2000 + 1000 = 31000. Nai 1 to 3 scales every rate by
                                        ' KiYs(217)/100.
                                        If UCase(scR.swR.Sw23) = "Y" And .CTkumak > 0 Then
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                If scR.totR.jinKumak > 0 Then
                                                    .bonKumak = ((.chongKumak - .CTkumak - scR.totR.jinKumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.CTkumak * ((scR.kbysR.KiYs(262) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (scR.totR.jinKumak * ((scR.kbysR.KiYs(263) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.1 * (scR.kbysR.KiYs(217) / 100)))
                                                Else
                                                    .bonKumak = ((.chongKumak - .CTkumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.CTkumak * ((scR.kbysR.KiYs(262) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.1 * (scR.kbysR.KiYs(217) / 100)))
                                                End If
                                            Else
                                                If scR.totR.jinKumak > 0 Then
                                                    .bonKumak = ((.chongKumak - .CTkumak - scR.totR.jinKumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.CTkumak * (scR.kbysR.KiYs(262) / 100)) + (scR.totR.jinKumak * (scR.kbysR.KiYs(263) / 100)) + (.psyChongKumak * 0.1)
                                                Else
                                                    .bonKumak = ((.chongKumak - .CTkumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.CTkumak * (scR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.1)
                                                End If
                                            End If
                                        Else
                                            ' Without the CT split, jinKumak and psyChongKumak are
                                            ' still charged apart from the KiYs(3) base. Sw16 "Y"
                                            ' replaces KiYs(3) with 0.3, but only when Nai is
                                            ' outside 1 to 3 and jinKumak is not positive.
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                If scR.totR.jinKumak > 0 Then
                                                    .bonKumak = ((.chongKumak - scR.totR.jinKumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (scR.totR.jinKumak * ((scR.kbysR.KiYs(263) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.1 * (scR.kbysR.KiYs(217) / 100)))
                                                Else
                                                    .bonKumak = ((.chongKumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.1 * (scR.kbysR.KiYs(217) / 100)))
                                                End If
                                            Else
                                                If scR.totR.jinKumak > 0 Then
                                                    .bonKumak = ((.chongKumak - scR.totR.jinKumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (scR.totR.jinKumak * (scR.kbysR.KiYs(263) / 100)) + (.psyChongKumak * 0.1)
                                                ElseIf UCase(scR.swR.Sw16) = "Y" Then
                                                    .bonKumak = ((.chongKumak - .psyChongKumak) * (0.3)) + (.psyChongKumak * 0.1)
                                                Else
                                                    .bonKumak = ((.chongKumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.psyChongKumak * 0.1)
                                                End If
                                            End If
                                        End If
                                    End If

                                    If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                    ' After every Jy branch of this set, corona's 0.2 share has
                                    ' been added and satJinchal is now restored under its removal
                                    ' tests.
                                    If UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20131001" And .satJinchal > 0 Then
                                        .chongKumak = .chongKumak + .satJinchal
                                    End If

                                Else
                                    ' These are the formulas for Symd before the cutoff. Jy "1"
                                    ' keeps the CT/KiYs(8) split, without psy or Nai terms. Jy "2"
                                    ' charges the base at KiYs(3), and Jy "5" at KiYs(197). Jy "3"
                                    ' and "4" charge the whole base only while it is below
                                    ' KiYs(4), and other Jy values assign nothing. Example: with
                                    ' KiYs(4) = 15000, a base of 12000 gives bonKumak 12000, while
                                    ' a base of 15000 leaves it unchanged.
                                    If Trim(scR.giR.Jy) = "1" Then
                                        If .CTkumak > 0 Then
                                            .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(3) / 100))
                                        End If
                                        .bonKumak = .bonKumak + ((.chongKumak - .CTkumak) * (scR.kbysR.KiYs(8) / 100))

                                    ElseIf Trim(scR.giR.Jy) = "2" Then
                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(3) / 100)
                                    ElseIf Trim(scR.giR.Jy) = "3" Then
                                        If .chongKumak < scR.kbysR.KiYs(4) Then
                                            .bonKumak = .chongKumak
                                        End If
                                    ElseIf Trim(scR.giR.Jy) = "4" Then
                                        If .chongKumak < scR.kbysR.KiYs(4) Then
                                            .bonKumak = .chongKumak
                                        End If

                                    ElseIf Trim(scR.giR.Jy) = "5" Then
                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(197) / 100)
                                    End If
                                End If

                            ElseIf Trim(scR.giR.Yuhyung) = "05" Then
                                ' For Jongbl "1" under Yuhyung "05", dates before the cutoff use a
                                ' single KiYs(5) rate on the base. After the cutoff only Jy "1",
                                ' "3" and "4" add anything, each added to the entry value of
                                ' bonKumak. Jy "3" and "4" charge npInjKumak at 1/10, and Jy "4"
                                ' skips that charge when Tusukyn is "Y".
                                If Trim(scR.giR.Jongbl) = "1" Then
                                    If Trim(scR.Symd) < "20070701" Then
                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(5) / 100)
                                    Else

                                        Select Case Trim(scR.giR.Jy)
                                            Case "1" '의료급여1종 20% 나머지 10%
                                                .bonKumak = .bonKumak + .chongKumak * (scR.kbysR.KiYs(9) / 100)

                                            Case "3" '의료급여2종 1종병원
                                                If .CTkumak > 0 Then .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(216) / 100))
                                                If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))

                                            Case "4" '의료급여2종지정병원 에서
                                                '투석만 해당되면
                                                If UCase(scR.swR.Tusukyn) <> "Y" Then
                                                    If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))
                                                End If
                                        End Select

                                        ' Grouped by precedence, this zeroes bonKumak and
                                        ' jangKumak when Sw38 is "Y", or when Sw38 "S", opTestWork
                                        ' "Y" or Sw52 "Y" holds together with its partner flag.
                                        ' Unlike the Yuhyung < "05" test above, the partner Sw40
                                        ' must be "Y" rather than "R", and Sw39 is not read.
                                        If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                            .bonKumak = 0
                                            .jangKumak = 0
                                        End If

                                        If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                    End If
                                Else
                                    ' For the other Jongbl values, "4", "5" and "6" charge the
                                    ' base at KiYs(5). When Sw51 is "Y" and trafficKumak is
                                    ' positive, trafficKumak is left out of the base and carries
                                    ' no charge. Example: base 100000, trafficKumak 30000 and
                                    ' KiYs(5) = 10 give 7000 instead of 10000. Jongbl values not
                                    ' listed in the Select add nothing.
                                    Select Case Trim(scR.giR.Jongbl)
                                        Case "4", "5", "6" '4=특례자 나머지=기타
                                            If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                .bonKumak = (.chongKumak - .trafficKumak) * (scR.kbysR.KiYs(5) / 100)
                                            Else
                                                .bonKumak = .chongKumak * (scR.kbysR.KiYs(5) / 100)
                                            End If

                                            If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                        Case "2", "7" '2종과 의료급여2종
                                            ' Jongbl "2" and "7" in this set charge only CTkumak
                                            ' and npInjKumak (at 1/10), leaving the rest of the
                                            ' base uncharged. For Jy "4", CTkumak's rate comes
                                            ' from Sw6 "S" past the cutoff, then Sw44/Sw45 at
                                            ' 1/20, else KiYs(197); other Jy use KiYs(12). With
                                            ' CTkumak zero these products add nothing, so no
                                            ' positivity test is needed.
                                            If Trim(scR.giR.Jy) = "4" Then
                                                If Trim(scR.Symd) >= "20100101" And UCase(scR.swR.Sw6) = "S" Then
                                                    .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(110) / 100)
                                                ElseIf UCase(scR.swR.Sw44) = "Y" Or UCase(scR.swR.Sw45) = "Y" Then
                                                    .bonKumak = .bonKumak + (.CTkumak * (1 / 20))
                                                Else
                                                    .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(197) / 100)
                                                End If
                                            Else
                                                .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(12) / 100)) '일반
                                            End If

                                            If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))

                                            If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw28) = "Y" Then '건강보험 일반사설
                                                .bonKumak = 0
                                            End If

                                            ' Sw28 past its cutoff, and Nai = 1 past the later
                                            ' cutoff, each zero bonKumak. They run after the CT
                                            ' and npInj charges, so they cancel both, but before
                                            ' corona, which is still added.
                                            If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                .bonKumak = 0
                                            End If

                                            ' For Jongbl "7", jangKumak is built per day as
                                            ' KiYs(6) times Ilsu times KiYs(69)/100, zeroed for
                                            ' Nai = 1 past the later cutoff, then capped at
                                            ' bonKumak. Example: KiYs(6) = 1000, Ilsu 10 and
                                            ' KiYs(69) = 50 give 5000; with bonKumak 3000 it is
                                            ' cut to 3000. Corona is added to bonKumak only after
                                            ' this cap.
                                            If Trim(scR.giR.Jongbl) = "7" Then
                                                If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw28) = "Y" Then
                                                    .jangKumak = 0 '건강보험 일반사설
                                                Else
                                                    '장기입원
                                                    .jangKumak = scR.kbysR.KiYs(6) * scR.giR.Ilsu * scR.kbysR.KiYs(69) / 100
                                                    If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                        .jangKumak = 0
                                                    End If
                                                    If .bonKumak < .jangKumak Then
                                                        .jangKumak = .bonKumak
                                                    End If
                                                End If
                                            End If

                                            If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                                .bonKumak = 0
                                                .jangKumak = 0
                                            End If

                                            If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                    End Select
                                End If
                            End If
                        ElseIf WSREC.CityYn Then
                            If Trim(scR.giR.Yuhyung) < "05" Then '건강보험

                                If Trim(scR.Symd) >= "20070801" Then
                                    If Trim(scR.giR.Jy) = "1" Then
                                        If .CTkumak > 0 Then
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = .CTkumak * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)
                                            Else
                                                .bonKumak = .CTkumak * (scR.kbysR.KiYs(3) / 100)
                                            End If
                                        End If

                                        If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                            .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .psyChongKumak) * ((scR.kbysR.KiYs(8) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                        Else
                                            .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .psyChongKumak) * (scR.kbysR.KiYs(8) / 100)) + (.psyChongKumak * 0.2)

                                        End If

                                        If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                            .bonKumak = 0
                                            .jangKumak = 0
                                        End If

                                    ElseIf Trim(scR.giR.Jy) = "4" Then
                                        ' Example without Nai scaling: base 100000, yewe 20000, CT
                                        ' 10000, psy 10000, KiYs(3) = 30, KiYs(198) = 50 and
                                        ' KiYs(262) = 40. The rest is 60000, giving 18000 + 10000
                                        ' + 4000 + 2000 = 34000.
                                        If UCase(scR.swR.Sw23) = "Y" And .CTkumak > 0 Then
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = ((.chongKumak - .yeweYakKumak - .CTkumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.yeweYakKumak * ((scR.kbysR.KiYs(198) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.CTkumak * ((scR.kbysR.KiYs(262) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                            Else
                                                .bonKumak = ((.chongKumak - .yeweYakKumak - .CTkumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.yeweYakKumak * (scR.kbysR.KiYs(198) / 100)) + (.CTkumak * (scR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.2)
                                            End If
                                        Else
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = ((.chongKumak - .yeweYakKumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.yeweYakKumak * ((scR.kbysR.KiYs(198) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                            Else
                                                .bonKumak = ((.chongKumak - .yeweYakKumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.yeweYakKumak * (scR.kbysR.KiYs(198) / 100)) + (.psyChongKumak * 0.2)
                                            End If
                                        End If

                                    ElseIf Trim(scR.giR.Jy) = "5" Then
                                        ' This Jy "5" chain tests Sw6 and Sw3 before Nai = 1,
                                        ' whereas the Local set tests Nai = 1 second. The Nai = 1
                                        ' formula here charges the base less yewe and psy at 1/10,
                                        ' yewe at KiYs(198) scaled by KiYs(217), and psy at 1/10
                                        ' scaled the same way. Sw44 "Y" gives 1/5 of the base.
                                        If Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(110) / 100)
                                        ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(197) / 100)
                                        ElseIf Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(68) / 100)
                                        ElseIf Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                            .bonKumak = ((.chongKumak - .yeweYakKumak - .psyChongKumak) * (1 / 10)) + (.yeweYakKumak * ((scR.kbysR.KiYs(198) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (1 / 10 * (scR.kbysR.KiYs(217) / 100)))
                                        ElseIf UCase(scR.swR.Sw44) = "Y" Then
                                            .bonKumak = .chongKumak * (1 / 5)
                                        ElseIf UCase(scR.swR.Sw45) = "Y" Then
                                            .bonKumak = .chongKumak * (1 / 10)
                                        End If
                                    Else
                                        If UCase(scR.swR.Sw23) = "Y" And .CTkumak > 0 Then
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = ((.chongKumak - .CTkumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.CTkumak * ((scR.kbysR.KiYs(262) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                            Else
                                                .bonKumak = ((.chongKumak - .CTkumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.CTkumak * (scR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.2)
                                            End If
                                        Else
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = ((.chongKumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                            ElseIf UCase(scR.swR.Sw16) = "Y" Then
                                                .bonKumak = ((.chongKumak - .psyChongKumak) * 0.3) + (.psyChongKumak * 0.2)
                                            Else
                                                .bonKumak = ((.chongKumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.psyChongKumak * 0.2)
                                            End If
                                        End If
                                    End If
                                    If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)
                                Else
                                    If Trim(scR.giR.Jy) = "1" Then
                                        If .CTkumak > 0 Then
                                            .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(3) / 100))
                                        End If
                                        .bonKumak = .bonKumak + ((.chongKumak - .CTkumak) * (scR.kbysR.KiYs(8) / 100))

                                    ElseIf Trim(scR.giR.Jy) = "4" Then
                                        .bonKumak = (.chongKumak - .yeweYakKumak) * (scR.kbysR.KiYs(3) / 100)
                                        .bonKumak = .bonKumak + (.yeweYakKumak * (scR.kbysR.KiYs(198) / 100))

                                    ElseIf Trim(scR.giR.Jy) = "5" Then
                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(197) / 100)
                                    Else
                                        ' Before the earliest Symd cutoff, Jy values other than
                                        ' "1", "4" and "5" charge jinKumak in full and the rest of
                                        ' the base at KiYs(3). Example: base 100000, jinKumak
                                        ' 10000 and KiYs(3) = 30 give 27000 + 10000 = 37000.
                                        If Trim(scR.Symd) < "20010701" Then
                                            .bonKumak = (.chongKumak - .jinKumak) * (scR.kbysR.KiYs(3) / 100)
                                            .bonKumak = .bonKumak + .jinKumak
                                        Else
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(3) / 100)
                                        End If
                                    End If
                                End If

                            ElseIf Trim(scR.giR.Yuhyung) = "05" Then
                                If Trim(scR.giR.Jongbl) = "1" Then
                                    If Trim(scR.Symd) < "20070701" Then
                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(5) / 100)
                                    Else

                                        Select Case Trim(scR.giR.Jy)
                                            Case "1" '의료급여1종 20% 나머지 10%
                                                .bonKumak = .bonKumak + .chongKumak * (scR.kbysR.KiYs(9) / 100)

                                            Case "3" '의료급여2종 1종병원
                                                If .CTkumak > 0 Then .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(216) / 100))
                                                If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))

                                            Case "4" '의료급여2종지정병원 에서
                                                '투석만 해당되면
                                                If UCase(scR.swR.Tusukyn) <> "Y" Then
                                                    If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))
                                                End If
                                        End Select

                                        If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                            .bonKumak = 0
                                            .jangKumak = 0
                                        End If

                                        If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                    End If

                                Else
                                    Select Case Trim(scR.giR.Jongbl)
                                        Case "4", "5", "6" '4=특례자 나머지=기타
                                            If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                .bonKumak = (.chongKumak - .trafficKumak) * (scR.kbysR.KiYs(5) / 100)
                                            Else
                                                .bonKumak = .chongKumak * (scR.kbysR.KiYs(5) / 100)
                                            End If

                                            If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                        Case "2", "7" '2종과 의료급여2종
                                            ' For Jy "3" or "4", only CTkumak (when positive) and
                                            ' npInjKumak are charged, as in the Local set, but
                                            ' here Nai = 1 past its cutoff is tested first for Jy
                                            ' "4". For Jongbl "7", jangKumak is a KiYs(69) share
                                            ' of bonKumak instead of the per-day amount the Local
                                            ' set uses. Example: bonKumak 4000 with KiYs(69) = 50
                                            ' gives 2000.
                                            If Trim(Trim(scR.giR.Jy)) = "3" Or Trim(scR.giR.Jy) = "4" Then

                                                If .CTkumak > 0 Then
                                                    If Trim(scR.giR.Jy) = "4" Then
                                                        If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                            .bonKumak = .bonKumak + (.CTkumak * (0.05))
                                                        ElseIf Trim(scR.Symd) >= "20100101" And UCase(scR.swR.Sw6) = "S" Then
                                                            .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(110) / 100)
                                                        ElseIf UCase(scR.swR.Sw44) = "Y" Or UCase(scR.swR.Sw45) = "Y" Then
                                                            .bonKumak = .bonKumak + (.CTkumak * (1 / 20))
                                                        Else
                                                            .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(197) / 100)
                                                        End If

                                                    Else
                                                        .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(12) / 100)) '일반
                                                    End If
                                                End If

                                                If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))

                                                If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw28) = "Y" Then '건강보험 일반사설
                                                    .bonKumak = 0
                                                End If

                                                If Trim(scR.giR.Jongbl) = "7" Then
                                                    .jangKumak = (.bonKumak) * (scR.kbysR.KiYs(69) / 100)
                                                End If

                                            Else '요양종별 3,4,
                                                ' For the other Jy values, Jy "1" charges the whole
                                                ' base at KiYs(10). The Case Else takes npInjKumak
                                                ' out of the base and adds it back at 1/10 only in
                                                ' its last group: Sw6, Sw44/Sw45 or the KiYs(6)
                                                ' default. In the Nai = 1 and Sw47 branches
                                                ' npInjKumak is left out and not charged. Example
                                                ' for the default: base 100000, npInj 10000 and
                                                ' KiYs(6) = 20 give 18000 + 1000 = 19000.
                                                Select Case Trim(scR.giR.Jy)
                                                    Case "1"
                                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(10) / 100)
                                                    Case Else
                                                        If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                            .bonKumak = (.chongKumak - .npInjKumak) * (1 / 20)
                                                        ElseIf UCase(scR.swR.Sw47) = "Y" Then
                                                            .bonKumak = (.chongKumak - .npInjKumak) * 0.05
                                                        ElseIf UCase(scR.swR.Sw47) = "E" Then
                                                            .bonKumak = (.chongKumak - .npInjKumak) * 0.1
                                                        Else
                                                            If Trim(scR.Symd) >= "20100101" And UCase(scR.swR.Sw6) = "S" Then
                                                                If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                                    .bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (scR.kbysR.KiYs(110) / 100)
                                                                Else
                                                                    .bonKumak = (.chongKumak - .npInjKumak) * (scR.kbysR.KiYs(110) / 100)
                                                                End If
                                                            ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                                                If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                                    .bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (scR.kbysR.KiYs(197) / 100)
                                                                Else
                                                                    .bonKumak = (.chongKumak - .npInjKumak) * (scR.kbysR.KiYs(197) / 100)
                                                                End If
                                                            ElseIf UCase(scR.swR.Sw44) = "Y" Or UCase(scR.swR.Sw45) = "Y" Then
                                                                .bonKumak = (.chongKumak - .npInjKumak) * (1 / 20)
                                                            Else
                                                                If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                                    .bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (scR.kbysR.KiYs(6) / 100)
                                                                Else
                                                                    .bonKumak = (.chongKumak - .npInjKumak) * (scR.kbysR.KiYs(6) / 100)
                                                                End If
                                                            End If
                                                            If .npInjKumak > 0 Then
                                                                .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))
                                                            End If
                                                        End If
                                                End Select
                                                ' jangKumak is taken as a KiYs(69) share of bonKumak
                                                ' after corona has been added, so part of the corona
                                                ' charge also goes to jangKumak. This test reads
                                                ' scR.wjR.Jongbl, whereas the Jy "3"/"4" branch
                                                ' reads giR.Jongbl.
                                                If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw28) = "Y" Then '건강보험 일반사설
                                                    .bonKumak = 0
                                                End If
                                                If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                                If Trim(scR.wjR.Jongbl) = "7" Then
                                                    .jangKumak = (.bonKumak) * (scR.kbysR.KiYs(69) / 100)
                                                End If
                                            End If
                                    End Select
                                    ' This zeroing sits after the Select, so for every Jongbl
                                    ' other than "1" it cancels whatever the Select produced,
                                    ' including the corona charge and jangKumak.
                                    If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                        .bonKumak = 0
                                        .jangKumak = 0
                                    End If
                                End If
                            End If
                        Else
                            ' This set has the same shape as the CityYn one, with a few
                            ' differences. For Jy "5", Sw44 "Y" gives 0.1 instead of 1/5. Before
                            ' the cutoff, Jy "2" charges the whole base while it is below KiYs(4)
                            ' and KiYs(3) of it otherwise, and an empty Jy "3" case leaves
                            ' bonKumak untouched.
                            If Trim(scR.giR.Yuhyung) < "05" Then '건강보험

                                If Trim(scR.Symd) >= "20070801" Then
                                    If Trim(scR.giR.Jy) = "1" Then
                                        If .CTkumak > 0 Then
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = .CTkumak * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)
                                            Else
                                                .bonKumak = .CTkumak * (scR.kbysR.KiYs(3) / 100)
                                            End If
                                        End If


                                        If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                            .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .psyChongKumak) * ((scR.kbysR.KiYs(8) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                        Else
                                            .bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .psyChongKumak) * (scR.kbysR.KiYs(8) / 100)) + (.psyChongKumak * 0.2)
                                        End If

                                        If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                            .bonKumak = 0
                                            .jangKumak = 0
                                        End If


                                    ElseIf Trim(scR.giR.Jy) = "4" Then
                                        If UCase(scR.swR.Sw23) = "Y" And .CTkumak > 0 Then
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = ((.chongKumak - .yeweYakKumak - .CTkumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.yeweYakKumak * ((scR.kbysR.KiYs(198) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.CTkumak * ((scR.kbysR.KiYs(262) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                            Else
                                                .bonKumak = ((.chongKumak - .yeweYakKumak - .CTkumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.yeweYakKumak * (scR.kbysR.KiYs(198) / 100)) + (.CTkumak * (scR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.2)
                                            End If
                                        Else
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = ((.chongKumak - .yeweYakKumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.yeweYakKumak * ((scR.kbysR.KiYs(198) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                            Else
                                                .bonKumak = ((.chongKumak - .yeweYakKumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.yeweYakKumak * (scR.kbysR.KiYs(198) / 100)) + (.psyChongKumak * 0.2)
                                            End If
                                        End If

                                    ElseIf Trim(scR.giR.Jy) = "5" Then
                                        If Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(110) / 100)
                                        ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(197) / 100)
                                        ElseIf Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(68) / 100)
                                        ElseIf Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                            .bonKumak = ((.chongKumak - .yeweYakKumak - .psyChongKumak) * (1 / 10)) + (.yeweYakKumak * ((scR.kbysR.KiYs(198) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (1 / 10 * (scR.kbysR.KiYs(217) / 100)))
                                        ElseIf UCase(scR.swR.Sw44) = "Y" Then
                                            .bonKumak = .chongKumak * (0.1)
                                        ElseIf UCase(scR.swR.Sw45) = "Y" Then
                                            .bonKumak = .chongKumak * (1 / 10)
                                        End If
                                    Else
                                        If UCase(scR.swR.Sw23) = "Y" And .CTkumak > 0 Then
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = ((.chongKumak - .CTkumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.CTkumak * ((scR.kbysR.KiYs(262) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                            Else
                                                .bonKumak = ((.chongKumak - .CTkumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.CTkumak * (scR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.2)
                                            End If
                                        Else
                                            If scR.swR.Nai >= 1 And scR.swR.Nai <= 3 Then
                                                .bonKumak = ((.chongKumak - .psyChongKumak) * ((scR.kbysR.KiYs(3) * (scR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (scR.kbysR.KiYs(217) / 100)))
                                            ElseIf UCase(scR.swR.Sw16) = "Y" Then
                                                .bonKumak = ((.chongKumak - .psyChongKumak) * 0.3) + (.psyChongKumak * 0.2)
                                            Else
                                                .bonKumak = ((.chongKumak - .psyChongKumak) * (scR.kbysR.KiYs(3) / 100)) + (.psyChongKumak * 0.2)
                                            End If
                                        End If
                                    End If
                                    If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)
                                Else
                                    If Trim(scR.giR.Jy) = "1" Then
                                        If .CTkumak > 0 Then
                                            .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(3) / 100))
                                        End If
                                        .bonKumak = .bonKumak + ((.chongKumak - .CTkumak) * (scR.kbysR.KiYs(8) / 100))

                                    ElseIf Trim(scR.giR.Jy) = "2" Then
                                        If .chongKumak < scR.kbysR.KiYs(4) Then
                                            .bonKumak = .chongKumak
                                        Else
                                            .bonKumak = .chongKumak * (scR.kbysR.KiYs(3) / 100)
                                        End If
                                    ElseIf Trim(scR.giR.Jy) = "3" Then

                                    ElseIf Trim(scR.giR.Jy) = "4" Then
                                        .bonKumak = (.chongKumak - .yeweYakKumak) * (scR.kbysR.KiYs(3) / 100)
                                        .bonKumak = .bonKumak + (.yeweYakKumak * (scR.kbysR.KiYs(198) / 100))

                                    ElseIf Trim(scR.giR.Jy) = "5" Then
                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(197) / 100)

                                    End If
                                End If

                            ElseIf Trim(scR.giR.Yuhyung) = "05" Then
                                If Trim(scR.giR.Jongbl) = "1" Then
                                    If Trim(scR.Symd) < "20070701" Then
                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(5) / 100)
                                    Else

                                        Select Case Trim(scR.giR.Jy)
                                            Case "1" '의료급여1종 20% 나머지 10%
                                                .bonKumak = .bonKumak + .chongKumak * (scR.kbysR.KiYs(9) / 100)

                                            Case "3" '의료급여2종 1종병원
                                                If .CTkumak > 0 Then .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(216) / 100))
                                                If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))

                                            Case "4" '의료급여2종지정병원 에서
                                                '투석만 해당되면
                                                If UCase(scR.swR.Tusukyn) <> "Y" Then
                                                    If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))
                                                End If
                                        End Select

                                        If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                            .bonKumak = 0
                                            .jangKumak = 0
                                        End If

                                        If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                    End If

                                Else
                                    Select Case Trim(scR.giR.Jongbl)

                                        Case "4", "5", "6" '4=특례자 나머지=기타
                                            If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                .bonKumak = (.chongKumak - .trafficKumak) * (scR.kbysR.KiYs(5) / 100)
                                            Else
                                                .bonKumak = .chongKumak * (scR.kbysR.KiYs(5) / 100)
                                            End If

                                            If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                        Case "2", "7"  '2종과 의료급여2종
                                            If Trim(Trim(scR.giR.Jy)) = "3" Or Trim(scR.giR.Jy) = "4" Then

                                                If .CTkumak > 0 Then
                                                    If Trim(scR.giR.Jy) = "4" Then
                                                        If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                            .bonKumak = .bonKumak + (.CTkumak * 0.05)
                                                        ElseIf Trim(scR.Symd) >= "20100101" And UCase(scR.swR.Sw6) = "S" Then
                                                            .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(110) / 100)
                                                        ElseIf UCase(scR.swR.Sw44) = "Y" Or UCase(scR.swR.Sw45) = "Y" Then
                                                            .bonKumak = .bonKumak + (.CTkumak * (0.05))
                                                        Else
                                                            .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(197) / 100)
                                                        End If
                                                    Else
                                                        .bonKumak = .bonKumak + (.CTkumak * (scR.kbysR.KiYs(12) / 100)) '일반
                                                    End If
                                                End If

                                                If .npInjKumak > 0 Then .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))

                                                If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw28) = "Y" Then '건강보험 일반사설
                                                    .bonKumak = 0
                                                End If

                                                If Trim(scR.giR.Jongbl) = "7" Then
                                                    .jangKumak = (.bonKumak) * (scR.kbysR.KiYs(69) / 100)
                                                End If

                                            Else '요양종별 3,4,
                                                Select Case Trim(scR.giR.Jy)
                                                    Case "1"
                                                        .bonKumak = .chongKumak * (scR.kbysR.KiYs(10) / 100)
                                                    Case Else
                                                        If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                            .bonKumak = (.chongKumak - .npInjKumak) * (0.05)
                                                        ElseIf UCase(scR.swR.Sw47) = "Y" Then
                                                            .bonKumak = (.chongKumak - .npInjKumak) * 0.05
                                                        ElseIf UCase(scR.swR.Sw47) = "E" Then
                                                            .bonKumak = (.chongKumak - .npInjKumak) * 0.1
                                                        Else
                                                            If Trim(scR.Symd) >= "20100101" And UCase(scR.swR.Sw6) = "S" Then
                                                                If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                                    .bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (scR.kbysR.KiYs(110) / 100)
                                                                Else
                                                                    .bonKumak = (.chongKumak - .npInjKumak) * (scR.kbysR.KiYs(110) / 100)
                                                                End If
                                                            ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                                                If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                                    .bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (scR.kbysR.KiYs(197) / 100)
                                                                Else
                                                                    .bonKumak = (.chongKumak - .npInjKumak) * (scR.kbysR.KiYs(197) / 100)
                                                                End If
                                                            ElseIf UCase(scR.swR.Sw44) = "Y" Or UCase(scR.swR.Sw45) = "Y" Then
                                                                .bonKumak = (.chongKumak - .npInjKumak) * (0.05)
                                                            Else
                                                                If UCase(scR.swR.Sw51) = "Y" And .trafficKumak > 0 Then
                                                                    .bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (scR.kbysR.KiYs(6) / 100)
                                                                Else
                                                                    .bonKumak = (.chongKumak - .npInjKumak) * (scR.kbysR.KiYs(6) / 100)
                                                                End If
                                                                ' In this set npInjKumak is added back at 1/10 only
                                                                ' in the KiYs(6) default. The Sw6 "S", Sw6 "Y" and
                                                                ' Sw44/Sw45 branches leave it uncharged, unlike the
                                                                ' CityYn set.
                                                                If .npInjKumak > 0 Then
                                                                    .bonKumak = .bonKumak + (.npInjKumak * (1 / 10))
                                                                End If
                                                            End If
                                                        End If
                                                End Select
                                                If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw28) = "Y" Then '건강보험 일반사설
                                                    .bonKumak = 0
                                                End If
                                                If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                                If Trim(scR.wjR.Jongbl) = "7" Then
                                                    .jangKumak = (.bonKumak) * (scR.kbysR.KiYs(69) / 100)
                                                End If
                                            End If
                                    End Select
                                    If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                        .bonKumak = 0
                                        .jangKumak = 0
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The rate stage ends here. Corona (if positive), the op, ms, la and chuna totals, and
            ' hideTuberKumak (if positive) are added to chongKumak, so every later total and the
            ' chungKumak difference include them; op, ms and la were never subtracted in this
            ' method. tejangKumak stays out. Continuing the first example: 120000 plus corona
            ' 5000, chuna 15000 and op 8000 gives 148000.
            If .coronaKumak > 0 Then .chongKumak = .chongKumak + .coronaKumak

            .chongKumak = .chongKumak + .opChongKumak + .msChongKumak + .laChongKumak + .chunaChongKumak
            If .hideTuberKumak > 0 Then
                .chongKumak = .chongKumak + .hideTuberKumak
            End If

            ' The op and ms totals get their own bonKumak charges only for Yuhyung "04" with
            ' Gongsangchk below "1" in string order, for example "0" or empty. opChongKumak is
            ' charged at 2/10. When chronicTestWork is "Y" and msChongKumak less msChongKumakEx is
            ' positive, that difference is charged at 0.1. Example: op 8000 adds 1600, and ms
            ' 10000 with Ex 4000 adds 600. laChongKumak gets no charge here.
            If .opChongKumak > 0 And Trim(scR.giR.Yuhyung) = "04" And Trim(scR.giR.Gongsangchk) < "1" Then ' opKumak 건강보험이면
                .bonKumak = .bonKumak + (.opChongKumak * (2 / 10))
            End If

            If UCase(scR.swR.chronicTestWork) = "Y" And .msChongKumak - .msChongKumakEx > 0 And Trim(scR.giR.Yuhyung) = "04" And Trim(scR.giR.Gongsangchk) < "1" Then ' msKumak 건강보험이면
                .bonKumak = .bonKumak + ((.msChongKumak - .msChongKumakEx) * 0.1)
            End If

            ' These overrides come after the op and ms charges and so discard them. "07" and "08"
            ' set bonKumak to 0, except that "07" with deR.dbYm at or past its cutoff takes
            ' jhBonKumak. "06" and "09" charge the whole chongKumak, which now includes the
            ' added-back totals.
            If Trim(scR.giR.Yuhyung) = "07" Or Trim(scR.giR.Yuhyung) = "08" Then
                .bonKumak = 0
                If Trim(scR.giR.Yuhyung) = "07" And Trim(deR.dbYm) >= "201307" Then
                    .bonKumak = .jhBonKumak
                End If
            End If

            If Trim(scR.giR.Yuhyung) = "06" Or Trim(scR.giR.Yuhyung) = "09" Then
                .bonKumak = .chongKumak
            End If

            ' chunaBonKumak is added as it arrives rather than being derived from chunaChongKumak
            ' here, and jangKumak is then taken out of bonKumak. In the Jongbl "7" example, 12000
            ' - 8000 gives 4000. Because the subtraction comes before RoundD, the rounded bonKumak
            ' already excludes jangKumak.
            .bonKumak = .bonKumak + .chunaBonKumak
            .bonKumak = .bonKumak - .jangKumak
            ' By precedence the date part reads (Local not "M" And Symd at or past one cutoff) Or
            ' (Local "M" And Symd at or past another). That group must hold together with Yuhyung
            ' "04" and Weibgu "2" for RoundD to be called with 2 instead of 1.
            If Trim(scR.giR.Yuhyung) = "04" And Trim(scR.giR.Weibgu) = "2" And _
               (UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20070801" Or _
               UCase(WSREC.Local) = "M" And Trim(scR.Symd) >= "20090701") Then
                .bonKumak = modCommon.RoundD(.bonKumak, 2)
            Else
                .bonKumak = modCommon.RoundD(.bonKumak, 1)
            End If
            .jangKumak = modCommon.RoundD(.jangKumak, 1)
            ' chungKumak is whatever remains after bonKumak and jangKumak, and it passes through
            ' RoundD on its own. Example: chongKumak 148000, bonKumak 33200 and jangKumak 0 give
            ' 114800. Several Gongsangchk paths below recompute it.
            .chungKumak = .chongKumak - .bonKumak - .jangKumak
            .chungKumak = modCommon.RoundD(.chungKumak, 1)

            ' giR.drugMargin receives a RoundD copy of totR.drugMargin. The closing Chong and
            ' Chung additions use the unrounded totR value instead.
            scR.giR.drugMargin = modCommon.RoundD(.drugMargin, 1)

            '보훈 계산
            scR.giR.bohunKumak = 0
            ' bohunKumak and bhbonKumak are reset before the Gongsangchk branches. A path that
            ' never sets them therefore leaves 0, not a value left over from an earlier call on
            ' the same record.
            scR.giR.bhbonKumak = 0

            ' For Gongsangchk "4", giR.chongKumak becomes aChong + bChong + chongKumak +
            ' drugMargin + achongKumak. With Sw25 "Y", chungKumak is set to chongKumak - bonKumak
            ' before bonKumak is cut to its KiYs(265) share. The removed part of bonKumak, plus
            ' aChong and bChong less bhbonKumak, ends in bChung. Example: aChong + bChong 50000,
            ' chongKumak 100000, bonKumak 20000 and KiYs(265) = 30 give chungKumak 80000,
            ' bhbonKumak 15000, bonKumak 6000 and bChung 150000 - 6000 - 80000 - 15000 = 49000.
            If Trim(scR.giR.Gongsangchk) = "4" Then '산재추가
                scR.giR.chongKumak = scR.giR.aChong + scR.giR.bChong + .chongKumak + scR.giR.drugMargin + scR.giR.achongKumak
                scR.giR.chongKumak = modCommon.RoundD(scR.giR.chongKumak, 1)

                If UCase(scR.swR.Sw25) = "Y" Then               '마사이일경우
                    .chungKumak = .chongKumak - .bonKumak

                    If Trim(scR.giR.Weibgu) = "2" And Trim(scR.giR.Yuhyung) = "04" Then
                        '적용요율변경 2015/05/15
                        scR.giR.bhbonKumak = (scR.giR.aChong + scR.giR.bChong) * (scR.kbysR.KiYs(265) / 100)
                        .bonKumak = .bonKumak * (scR.kbysR.KiYs(265) / 100)
                    Else
                        '적용요율변경 2015/05/15
                        scR.giR.bhbonKumak = ((scR.giR.aChong + scR.giR.bChong) * (scR.kbysR.KiYs(265) / 100))
                        .bonKumak = .bonKumak * (scR.kbysR.KiYs(265) / 100)

                    End If
                    scR.giR.bChung = scR.giR.chongKumak - .bonKumak - .chungKumak - .jangKumak - scR.giR.bhbonKumak - scR.giR.drugMargin - scR.giR.achongKumak

                    ' pBonKumak is first moved into pbChungKumak and then split: pBonKumak becomes
                    ' its KiYs(265) share and pbChungKumak keeps the remainder. Example: pBonKumak
                    ' 10000 with KiYs(265) = 30 ends as pBonKumak 3000 and pbChungKumak 7000.
                    ' Reordering these three assignments would split a different value.
                    scR.giR.pbChungKumak = scR.giR.pBonKumak

                    '산재 및 일반 개별청구 건 본인부담율 직용
                    scR.giR.pBonKumak = scR.giR.pbChungKumak * (scR.kbysR.KiYs(265) / 100)

                    scR.giR.pbChungKumak = scR.giR.pbChungKumak - scR.giR.pBonKumak
                Else
                    ' Without Sw25, chungKumak is fixed from the current bonKumak first and
                    ' bonKumak is zeroed afterwards. The former bonKumak share therefore lands in
                    ' bChung together with aChong and bChong. Example: giR.chongKumak 150000 and
                    ' chungKumak 80000, with jang, drug and achong at zero, give bChung 70000.
                    ' pBonKumak likewise moves whole into pbChungKumak.
                    .chungKumak = .chongKumak - .bonKumak - .jangKumak

                    .chungKumak = modCommon.RoundD(.chungKumak, 1)

                    .bonKumak = 0
                    .chungKumak = modCommon.RoundD(.chungKumak, 1)
                    scR.giR.bChung = scR.giR.chongKumak - .bonKumak - .chungKumak - .jangKumak - scR.giR.drugMargin - scR.giR.achongKumak

                    scR.giR.pbChungKumak = scR.giR.pBonKumak

                    scR.giR.pBonKumak = 0
                End If
            Else
                ' For Yuhyung "04" with any other Gongsangchk, "1", "8" and "9" place the whole
                ' chongKumak in chungKumak with no bonKumak charge, and giR.chongKumak omits
                ' aChong and bChong.
                If Trim(scR.giR.Yuhyung) = "04" Then '산재사업재해이면 아래를 건너뛰 여야 함
                    If Trim(scR.giR.Gongsangchk) = "1" Or Trim(scR.giR.Gongsangchk) = "8" Or _
                        Trim(scR.giR.Gongsangchk) = "9" Then '건강보험이면
                        scR.giR.chongKumak = .chongKumak + scR.giR.drugMargin + scR.giR.achongKumak
                        scR.giR.chongKumak = modCommon.RoundD(scR.giR.chongKumak, 1)
                        .bonKumak = 0
                        .chungKumak = .chongKumak

                    Else
                        ' For Gongsangchk "7", chunaChongKumak leaves chongKumak only for the
                        ' bonKumak formula and returns when the branch ends; giR.chongKumak is
                        ' fixed before the removal and keeps it. With Sw25 "Y", bonKumak is
                        ' recomputed from chongKumak at KiYs(265) rather than scaled from the
                        ' earlier bonKumak, chungKumak is 0, and pChongKumak is split into
                        ' pBonKumak and pbChungKumak. Without Sw25, everything except achongKumak
                        ' goes to bChung.
                        If Trim(scR.giR.Gongsangchk) = "7" Then  '건강보험이 마사이일경우
                            scR.giR.chongKumak = scR.giR.aChong + scR.giR.bChong + .chongKumak + scR.giR.drugMargin + scR.giR.achongKumak
                            If .chunaChongKumak > 0 Then

                                .chongKumak = .chongKumak - .chunaChongKumak

                            End If
                            scR.giR.chongKumak = modCommon.RoundD(scR.giR.chongKumak, 1)

                            If UCase(scR.swR.Sw25) = "Y" Then '마사이일경우
                                .chungKumak = 0

                                If Trim(scR.giR.Weibgu) = "2" And Trim(scR.giR.Yuhyung) = "04" Then
                                    '20150515 요율테이블 변경
                                    scR.giR.bhbonKumak = (scR.giR.aChong + scR.giR.bChong) * (scR.kbysR.KiYs(265) / 100)
                                    .bonKumak = .chongKumak * (scR.kbysR.KiYs(265) / 100)
                                Else
                                    scR.giR.bhbonKumak = (scR.giR.aChong + scR.giR.bChong) * (scR.kbysR.KiYs(265) / 100)
                                    .bonKumak = .chongKumak * (scR.kbysR.KiYs(265) / 100)
                                End If

                                scR.giR.bChung = scR.giR.chongKumak - .bonKumak - .chungKumak - .jangKumak - scR.giR.bhbonKumak - scR.giR.drugMargin - scR.giR.achongKumak

                                scR.giR.pBonKumak = scR.giR.pChongKumak * (scR.kbysR.KiYs(265) / 100)

                                scR.giR.pbChungKumak = scR.giR.pChongKumak - scR.giR.pBonKumak

                                scR.giR.pChungKumak = 0

                            Else

                                .bonKumak = 0
                                .chungKumak = 0

                                scR.giR.bChung = scR.giR.chongKumak - .bonKumak - .chungKumak - scR.giR.achongKumak

                                scR.giR.pBonKumak = 0

                                scR.giR.pChungKumak = 0

                                scR.giR.pbChungKumak = scR.giR.pChongKumak


                            End If
                            If .chunaChongKumak > 0 Then .chongKumak = .chongKumak + .chunaChongKumak
                        Else
                            ' For Gongsangchk "C", corona and chuna leave chongKumak for the
                            ' formula and return afterwards. Weibgu "1" charges boSikdae at
                            ' KiYs(8), plus the part outside Sikdae at KiYs(273) or KiYs(280) for
                            ' Sw30 "Y" or "S"; other Weibgu values charge nothing. Example:
                            ' boSikdae 10000, KiYs(8) = 20, coronaKumak 5000 and chunaBon 3000
                            ' give bonKumak 2000 + 1000 + 3000 = 6000. chungKumak here is
                            ' chongKumak less bonKumak only.
                            If UCase(scR.giR.Gongsangchk) = "C" Then
                                scR.giR.chongKumak = .chongKumak + scR.giR.drugMargin + scR.giR.achongKumak
                                scR.giR.chongKumak = modCommon.RoundD(scR.giR.chongKumak, 1)
                                '20151118 코로나 제외 후 본인부담을 구한다 코로나따로 부담50
                                If .coronaKumak > 0 Then
                                    .chongKumak = .chongKumak - .coronaKumak
                                End If
                                If .chunaChongKumak > 0 Then .chongKumak = .chongKumak - .chunaChongKumak
                                If Trim(scR.giR.Weibgu) = "1" Then
                                    If UCase(scR.swR.Sw30) = "Y" Then
                                        .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(273) / 100) + .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                    ElseIf UCase(scR.swR.Sw30) = "S" Then
                                        .bonKumak = (.chongKumak - .Sikdae) * (scR.kbysR.KiYs(280) / 100) + .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                    Else
                                        .bonKumak = .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                    End If
                                Else
                                    .bonKumak = 0
                                End If

                                If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)
                                If .coronaKumak > 0 Then .chongKumak = .chongKumak + .coronaKumak '20151118
                                If .chunaChongKumak > 0 Then .chongKumak = .chongKumak + .chunaChongKumak
                                .bonKumak = .bonKumak + .chunaBonKumak
                                .bonKumak = modCommon.RoundD(.bonKumak, 1)
                                .chungKumak = .chongKumak - .bonKumak
                                .chungKumak = modCommon.RoundD(.chungKumak, 1)
                            Else
                                ' For Gongsangchk "E" or "F" with Symd past the cutoff, bonKumak
                                ' and jangKumak are rebuilt from zero. Where a branch tests
                                ' Gongsangchk, "E" puts the computed share into bonKumak and "F"
                                ' puts the same share into jangKumak. Other Gongsangchk values, or
                                ' E/F before the cutoff, leave every amount as the rate stage set
                                ' it and do not fill giR.chongKumak.
                                If Trim(scR.Symd) >= "20090401" And (UCase(scR.giR.Gongsangchk) = "E" Or _
                                                                     UCase(scR.giR.Gongsangchk) = "F") Then
                                    scR.giR.chongKumak = .chongKumak + scR.giR.drugMargin + scR.giR.achongKumak
                                    scR.giR.chongKumak = modCommon.RoundD(scR.giR.chongKumak, 1)
                                    .bonKumak = 0
                                    .jangKumak = 0
                                    ' chunaChongKumak is taken out first, and only a positive
                                    ' remainder is split further. When chongKumak is at or below
                                    ' zero, bonKumak and jangKumak stay 0 apart from the closing
                                    ' chuna and RoundD steps.
                                    .chongKumak = .chongKumak - .chunaChongKumak
                                    If .chongKumak > 0 Then
                                        If .coronaKumak > 0 Then '코로나따로 부담50
                                            .chongKumak = .chongKumak - .coronaKumak
                                        End If
                                        If .hideTuberKumak > 0 Then .chongKumak = .chongKumak - .hideTuberKumak
                                        ' On the Weibgu "1" side the boSikdae charge at KiYs(8)
                                        ' always goes to bonKumak. The branch that adds the rest
                                        ' is chosen in this order: Jy "1", Sw37, Sw30 "Y"/"S",
                                        ' then Jy "5" or the Sw6/Sw3 flags, then the default.
                                        If Trim(scR.giR.Weibgu) = "1" Then
                                            '자기부담금 건강보험적용
                                            If UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20131001" And .satJinchal > 0 Then
                                                .chongKumak = .chongKumak - .satJinchal
                                            End If
                                            ' For Jy "1" only boSikdae is charged, and the zeroing
                                            ' flags tested next can clear even that.
                                            If Trim(scR.giR.Jy) = "1" Then '산재
                                                '보험수가
                                                .bonKumak = .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                                If UCase(scR.swR.Sw38) = "Y" Or UCase(scR.swR.Sw38) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw38) = "S" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.opTestWork) = "Y" And UCase(scR.swR.Sw40) = "Y" Or UCase(scR.swR.Sw52) = "Y" And UCase(scR.swR.Sw53) = "Y" Then '조산원
                                                    .bonKumak = 0
                                                    .jangKumak = 0
                                                End If
                                            ElseIf UCase(scR.swR.Sw37) = "Y" Then
                                                '보험수가
                                                .bonKumak = .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                                If UCase(scR.giR.Gongsangchk) = "E" Then
                                                    '일반
                                                    .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(275) / 100))
                                                Else
                                                    '장기요양
                                                    .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(275) / 100))
                                                End If

                                            ElseIf UCase(scR.swR.Sw30) = "Y" Then
                                                ' The Sw30 branches add to bonKumak and set
                                                ' jangKumak to 0 whatever Gongsangchk is, so "F"
                                                ' does not route them into jangKumak.
                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(274) / 100)) + .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                                '9월까지는 그대로 적용
                                                .jangKumak = 0
                                            ElseIf UCase(scR.swR.Sw30) = "S" Then
                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(281) / 100)) + .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                                .jangKumak = 0
                                            ElseIf Trim(scR.giR.Jy) = "5" Or UCase(scR.swR.Sw6) = "Y" Or UCase(scR.swR.Sw6) = "S" Or UCase(scR.swR.Sw3) = "S" Then
                                                .bonKumak = .boSikdae * (scR.kbysR.KiYs(8) / 100) '보험수가
                                                If UCase(scR.swR.Sw9) = "S" Then '중소병원3%
                                                    Select Case UCase(scR.swR.Sw8)
                                                        Case "F019"
                                                        Case "F020"
                                                            If UCase(scR.giR.Gongsangchk) = "E" Then
                                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * 0.03)
                                                            Else
                                                                .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * 0.03)
                                                            End If
                                                        Case Else
                                                    End Select
                                                Else
                                                    If Trim(scR.itR.It9) = "1" Then
                                                        If UCase(scR.giR.Gongsangchk) = "E" Then
                                                            If Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(68) / 100))
                                                            Else
                                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(250) / 100))
                                                            End If
                                                        Else
                                                            If Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                                                .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(68) / 100))
                                                            Else
                                                                .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(250) / 100))
                                                            End If

                                                        End If
                                                    Else
                                                        If UCase(scR.giR.Gongsangchk) = "E" Then
                                                            If Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(110) / 100))
                                                            ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                                                .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(197) / 100))
                                                            ElseIf Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                                                Select Case UCase(scR.swR.Sw8)
                                                                    Case "V800", "V801", "V810", "V811"  '중소병원가산시***doc
                                                                        .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * 0.05)
                                                                    Case Else
                                                                        .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(68) / 100))
                                                                End Select
                                                            End If
                                                        Else
                                                            If Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                                                .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(110) / 100))
                                                            ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                                                .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(197) / 100))
                                                            ElseIf Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                                                Select Case UCase(scR.swR.Sw8)
                                                                    Case "V800", "V801", "V810", "V811"  '중소병원가산시***doc
                                                                        .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * 0.05)
                                                                    Case Else
                                                                        .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(68) / 100))
                                                                End Select
                                                            End If
                                                        End If
                                                    End If

                                                End If
                                            Else
                                                ' The default uses KiYs(250) when It9 is "1".
                                                ' Otherwise isolationRoomKumak is charged at 5% and
                                                ' kept out of the KiYs(199) part. Example for "F":
                                                ' base 100000, Sikdae 20000, isolation 10000 and
                                                ' KiYs(199) = 20 give jangKumak 500 + 70000 * 0.2 =
                                                ' 14500, while bonKumak keeps the boSikdae charge.
                                                If Trim(scR.itR.It9) = "1" Then
                                                    '보험수가
                                                    .bonKumak = .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                                    If UCase(scR.giR.Gongsangchk) = "E" Then
                                                        .bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(250) / 100))
                                                    Else
                                                        .jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (scR.kbysR.KiYs(250) / 100))
                                                    End If
                                                Else
                                                    '보험수가
                                                    .bonKumak = .boSikdae * (scR.kbysR.KiYs(8) / 100)
                                                    If UCase(scR.giR.Gongsangchk) = "E" Then
                                                        .bonKumak = .bonKumak + (.isolationRoomKumak * (5 / 100)) + ((.chongKumak - .Sikdae - .isolationRoomKumak) * (scR.kbysR.KiYs(199) / 100))
                                                    Else
                                                        .jangKumak = .jangKumak + (.isolationRoomKumak * (5 / 100)) + ((.chongKumak - .Sikdae - .isolationRoomKumak) * (scR.kbysR.KiYs(199) / 100))

                                                    End If
                                                End If
                                            End If
                                            '자기부담금 건강보험적용
                                            If UCase(WSREC.Local) <> "M" And Trim(scR.Symd) >= "20131001" And .satJinchal > 0 Then
                                                .chongKumak = .chongKumak + .satJinchal
                                            End If
                                            ' Corona's 0.2 share follows the same routing, into
                                            ' bonKumak for "E" and into jangKumak otherwise.
                                            ' satJinchal has just been restored, matching its
                                            ' removal earlier on this Weibgu "1" side.
                                            If UCase(scR.giR.Gongsangchk) = "E" Then   '일반적용
                                                If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)
                                            Else
                                                If .coronaKumak > 0 Then .jangKumak = .jangKumak + (.coronaKumak * 0.2)
                                            End If
                                        Else
                                            ' The op, ms and la totals added at 887 are taken out
                                            ' here for the split below and added back after it.
                                            .chongKumak = .chongKumak - .opChongKumak - .msChongKumak - .laChongKumak
                                            ' For Weibgu other than "1", the base without op, ms
                                            ' and la is split by WSREC.Local. With Local not "M",
                                            ' only CTkumak is charged: Jy "5" picks its rate by
                                            ' Nai, Sw6, Sw3 and Sw8, and other Jy use KiYs(199).
                                            ' With Local "M", Jy "3" and "4" charge CTkumak in the
                                            ' same way, and other Jy charge the whole base.
                                            If .chongKumak > 0 Then
                                                If UCase(Trim(WSREC.Local)) <> "M" Then
                                                    If .CTkumak > 0 Then
                                                        If Trim(scR.giR.Jy) = "5" Then
                                                            If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                                .bonKumak = .bonKumak + (.CTkumak * (1 / 20))
                                                            ElseIf Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                                                .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(110) / 100)
                                                            ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                                                .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(197) / 100)
                                                            ElseIf Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                                                Select Case UCase(scR.swR.Sw8)
                                                                    Case "V800", "V801", "V810", "V811"  '중소병원가산시***doc
                                                                        .bonKumak = .bonKumak + (.CTkumak * (1 / 20))
                                                                    Case Else
                                                                        .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(68) / 100)
                                                                End Select
                                                            End If
                                                        Else
                                                            .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(199) / 100)
                                                        End If
                                                    End If
                                                    ' Sw27 past its cutoff zeroes bonKumak, and for "F"
                                                    ' it also zeroes jangKumak.
                                                    If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw27) = "Y" Then '건강보험 일반사설
                                                        .bonKumak = 0
                                                    End If
                                                    If UCase(scR.giR.Gongsangchk) = "F" Then
                                                        If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw27) = "Y" Then '건강보험 일반사설
                                                            .jangKumak = 0
                                                        End If
                                                    End If
                                                    ' RoundD with 2 is applied here only from the Symd
                                                    ' cutoff on and only for Gongsangchk other than "F".
                                                    ' The Local "M" branch below applies it
                                                    ' unconditionally.
                                                    If Trim(scR.Symd) >= "20070801" And UCase(scR.giR.Gongsangchk) <> "F" Then
                                                        .bonKumak = modCommon.RoundD(.bonKumak, 2)
                                                    End If

                                                    If UCase(scR.swR.Sw38) = "Y" Then
                                                        .bonKumak = 0
                                                        .jangKumak = 0
                                                    End If
                                                    ' Corona is charged here for Local not "M". The
                                                    ' Local "M" branch gets its corona charge after the
                                                    ' If, under an explicit "M" test, so each path adds
                                                    ' it once.
                                                    If .coronaKumak > 0 Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)

                                                Else

                                                    Select Case Trim(scR.giR.Jy)
                                                        Case "3", "4" '의료급여2종 1종병원,특례자
                                                            If .CTkumak > 0 Then
                                                                If Trim(scR.giR.Jy) = "4" Then
                                                                    If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                                        .bonKumak = .bonKumak + (.CTkumak * (1 / 20))
                                                                    ElseIf Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                                                        .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(110) / 100)
                                                                    ElseIf UCase(scR.swR.Sw6) = "Y" Then
                                                                        .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(197) / 100)
                                                                    ElseIf Trim(scR.Symd) >= "20090701" And UCase(scR.swR.Sw3) = "S" Then
                                                                        Select Case UCase(scR.swR.Sw8)
                                                                            Case "V800", "V801", "V810", "V811"  '중소병원가산시***doc
                                                                                .bonKumak = .bonKumak + (.CTkumak * (1 / 20))
                                                                            Case Else
                                                                                .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(68) / 100)
                                                                        End Select
                                                                    End If
                                                                Else
                                                                    .bonKumak = .bonKumak + (.CTkumak * scR.kbysR.KiYs(199) / 100)
                                                                End If
                                                            End If
                                                            If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw27) = "Y" Then '건강보험 일반사설
                                                                .bonKumak = 0
                                                            End If
                                                            .bonKumak = modCommon.RoundD(.bonKumak, 2)
                                                            ' For "F" on the Local "M" side, jangKumak is a
                                                            ' KiYs(69) share of the already rounded bonKumak,
                                                            ' and bonKumak keeps the full amount until the
                                                            ' Weibgu "2" subtraction below. Example: bonKumak
                                                            ' 10000 with KiYs(69) = 50 gives jangKumak 5000.
                                                            If UCase(scR.giR.Gongsangchk) = "F" Then
                                                                .jangKumak = .bonKumak * (scR.kbysR.KiYs(69) / 100)
                                                            End If
                                                        Case Else
                                                            If Trim(scR.giR.Jy) = "5" Then
                                                                If Trim(scR.Symd) >= "20190101" And scR.swR.Nai = 1 Then
                                                                    .bonKumak = .bonKumak + (.chongKumak * (1 / 20))
                                                                ElseIf Trim(scR.Symd) >= "20091201" And UCase(scR.swR.Sw6) = "S" Then
                                                                    .bonKumak = .bonKumak + (.chongKumak * (scR.kbysR.KiYs(110) / 100))
                                                                Else
                                                                    .bonKumak = .bonKumak + (.chongKumak * (scR.kbysR.KiYs(197) / 100))
                                                                End If
                                                            Else
                                                                .bonKumak = .bonKumak + (.chongKumak * (scR.kbysR.KiYs(199) / 100))
                                                            End If
                                                            If Trim(scR.Symd) >= "20131001" And UCase(scR.swR.Sw27) = "Y" Then '건강보험 일반사설
                                                                .bonKumak = 0
                                                            End If
                                                            .bonKumak = modCommon.RoundD(.bonKumak, 2)
                                                            If UCase(scR.giR.Gongsangchk) = "F" Then
                                                                .jangKumak = .bonKumak * (scR.kbysR.KiYs(69) / 100)
                                                            End If
                                                    End Select
                                                    If UCase(scR.swR.Sw38) = "Y" Then
                                                        .bonKumak = 0
                                                        .jangKumak = 0
                                                    End If

                                                End If
                                                If .coronaKumak > 0 And UCase(Trim(WSREC.Local)) = "M" Then .bonKumak = .bonKumak + (.coronaKumak * 0.2)
                                            End If
                                            .chongKumak = .chongKumak + .opChongKumak + .msChongKumak + .laChongKumak
                                        End If
                                    End If
                                    ' Corona, hideTuber and chuna totals are added into chongKumak
                                    ' again, and chunaBonKumak into bonKumak, before RoundD. This
                                    ' way the chungKumak difference covers them.
                                    If .coronaKumak > 0 Then .chongKumak = .chongKumak + .coronaKumak
                                    If .hideTuberKumak > 0 Then .chongKumak = .chongKumak + .hideTuberKumak
                                    .chongKumak = .chongKumak + .chunaChongKumak
                                    .bonKumak = .bonKumak + .chunaBonKumak
                                    .bonKumak = modCommon.RoundD(.bonKumak, 1)
                                    .jangKumak = modCommon.RoundD(.jangKumak, 1)
                                    ' Only for Weibgu "2" is jangKumak taken out of bonKumak
                                    ' before chungKumak is formed; on Weibgu "1", bonKumak and
                                    ' jangKumak already hold separate shares. Example for Weibgu
                                    ' "2" with "F": bonKumak 10000 and jangKumak 5000 give
                                    ' bonKumak 5000 and chungKumak = chongKumak - 10000.
                                    If Trim(scR.giR.Weibgu) = "2" Then .bonKumak = .bonKumak - .jangKumak
                                    .chungKumak = .chongKumak - .bonKumak - .jangKumak
                                    .chungKumak = modCommon.RoundD(.chungKumak, 1)
                                    ' Sw13 "S" sets bohunKumak to 0.9 of the final bonKumak and
                                    ' "Y" to 0.6, each through RoundD. The Bohun name and number
                                    ' are copied from wjR only in these two cases. Example:
                                    ' bonKumak 12000 with "Y" gives 7200.
                                    If UCase(scR.swR.Sw13) = "Y" Or UCase(scR.swR.Sw13) = "S" Then
                                        If UCase(scR.swR.Sw13) = "S" Then
                                            scR.giR.bohunKumak = modCommon.RoundD(.bonKumak * 0.9, 1)
                                        Else
                                            scR.giR.bohunKumak = modCommon.RoundD(.bonKumak * 0.6, 1) '6할보훈본인부담
                                        End If
                                        scR.giR.Bohun = Trim(scR.wjR.Wj12)    '보훈명
                                        scR.giR.bohunNO = Trim(scR.wjR.Wj13)   '보훈번호
                                    End If
                                End If
                            End If
                        End If
                    End If

                ElseIf Trim(scR.giR.Yuhyung) = "05" And Trim(scR.wjR.Jongbl) = "9" Then '보호
                    ' For Yuhyung "05" with wjR.Jongbl "9", every amount goes to chungKumak. It is
                    ' giR.chongKumak less achongKumak, so it includes aChong, bChong and
                    ' drugMargin. bonKumak, jangKumak and bChung are zeroed.
                    scR.giR.chongKumak = scR.giR.aChong + scR.giR.bChong + .chongKumak + scR.giR.drugMargin + scR.giR.achongKumak
                    scR.giR.chongKumak = modCommon.RoundD(scR.giR.chongKumak, 1)
                    .bonKumak = 0
                    .jangKumak = 0
                    .chungKumak = scR.giR.chongKumak - scR.giR.achongKumak
                    scR.giR.bChung = 0
                Else
                    ' All remaining cases keep the rate-stage amounts. They only fill
                    ' giR.chongKumak and, for Sw13 "Y" or "S", the bohun fields from bonKumak.
                    scR.giR.chongKumak = .chongKumak + scR.giR.drugMargin + scR.giR.achongKumak
                    scR.giR.chongKumak = modCommon.RoundD(scR.giR.chongKumak, 1)
                    If UCase(scR.swR.Sw13) = "Y" Or UCase(scR.swR.Sw13) = "S" Then
                        If UCase(scR.swR.Sw13) = "S" Then
                            scR.giR.bohunKumak = modCommon.RoundD(.bonKumak * 0.9, 1)
                        Else
                            scR.giR.bohunKumak = modCommon.RoundD(.bonKumak * 0.6, 1) '6할보훈보부담
                        End If
                        scR.giR.Bohun = Trim(scR.wjR.Wj12)    '보훈명
                        scR.giR.bohunNO = Trim(scR.wjR.Wj13)   '보훈번호
                    End If
                End If
            End If

            ' bChung goes through RoundD here on every path. Paths that never set it pass on
            ' whatever value it already held.
            scR.giR.bChung = modCommon.RoundD(scR.giR.bChung, 1)
            ' These giR copies are taken after all the Gongsangchk adjustments. mriChong and
            ' Daebulkum are always written as 0, so the Daebulkum subtraction in the Jiwon
            ' formulas below removes nothing.
            scR.giR.Bon = .bonKumak
            scR.giR.Chung = .chungKumak
            scR.giR.ctChong = .CTkumak
            scR.giR.Jangkikum = .jangKumak
            scR.giR.mriChong = 0
            scR.giR.Daebulkum = 0

            ' Jiwon is written in only two cases. Yuhyung "04" with Sw20 "Y" and Gongsangchk
            ' outside "4", "7", "H" and "G" gives a KiYs(257) share of Bon through
            ' modCommon.Round. Gongsangchk "H" or "G" gives the whole Bon, plus pBonKumak for "G"
            ' under Yuhyung "04". Otherwise Jiwon keeps its previous value. Example: Bon 10000
            ' with KiYs(257) = 30 gives Round(3000).
            If Trim(scR.giR.Yuhyung) = "04" And UCase(scR.swR.Sw20) = "Y" And Not (UCase(scR.giR.Gongsangchk) = "4" Or UCase(scR.giR.Gongsangchk) = "7" Or UCase(scR.giR.Gongsangchk) = "H" Or UCase(scR.giR.Gongsangchk) = "G") Then
                scR.giR.Jiwon = modCommon.Round((scR.giR.Bon - scR.giR.Daebulkum) * (scR.kbysR.KiYs(257) / 100))
            ElseIf UCase(scR.giR.Gongsangchk) = "H" Or UCase(scR.giR.Gongsangchk) = "G" Then
                If Trim(scR.giR.Yuhyung) = "04" Then  '산재사업재해이면
                    scR.giR.Jiwon = scR.giR.Bon - scR.giR.Daebulkum
                    If UCase(scR.giR.Gongsangchk) = "G" Then '사업재해시 일반부담금 포함요청
                        scR.giR.Jiwon = scR.giR.Jiwon + scR.giR.pBonKumak
                    End If
                Else
                    scR.giR.Jiwon = scR.giR.Bon
                End If
            End If

            ' The jin and disJin counts and amounts, and deR.dbChunggu, are copied across
            ' unchanged.
            scR.giR.jinchalHaesu = .jinHaesu
            scR.giR.jinChongkum = .jinKumak
            scR.giR.disJinchalHaesu = .disJinHaesu
            scR.giR.disJinChongkum = .disJinKumak
            scR.giR.Chunggu = Trim(deR.dbChunggu)
            ' sChong keeps Chong as it entered, before drugMargin is added, so both the plain
            ' total and the drugMargin-inclusive total are available. Chung, set from chungKumak
            ' above, gets the same unrounded totR.drugMargin. Example: Chong 100000 with
            ' drugMargin 500 leaves sChong 100000 and Chong 100500.
            scR.giR.sChong = scR.giR.Chong
            scR.giR.Chong = scR.giR.Chong + .drugMargin

            scR.giR.Chung = scR.giR.Chung + .drugMargin
        End With


        ' True is the only value ever assigned to the result, and it is reached only when every
        ' step above completes.
        bonCalculateOnSimsaAdd = True
    End Function
End Class
