Imports cspCalculateStructure
Imports cspModCommon

Partial Module modCheck
    ''' <summary>
    ''' Writes one room-charge amount and a rule code (bedIndex) onto otrR. The path is chosen by
    ''' ibIndex, then Yuhyung, then the Setup191/date rule, then bedGubun and bedReason. Each path
    ''' that writes an amount ends with Exit Sub, so at most one amount field is set per call.
    ''' Amount fields for the other rules keep their previous values. otrR is ByRef, so any change
    ''' to Ilto made here is seen by the caller.
    ''' </summary>
    Private Sub ibwonRoomKumakCalcuate(ByRef otrR As clsCalculateStructure.treatmentRecord, ByVal adR As clsCalculateStructure.calculateDateRecord)


        ' LDblDanga is the one base price that every amount formula below multiplies by Ilto and
        ' Chongto. It is a local, so the choice made here never changes otrR.Danga itself.
        Dim LDblDanga As Double = 0

        ' The unit price defaults to the record's own Danga.
        LDblDanga = otrR.Danga

        ' When Sw1 is "Y" in either case and drgAddIbwonKumak is positive, that amount replaces
        ' Danga as the base in every formula below. A zero or negative value keeps Danga.
        If UCase(adR.swR.Sw1) = "Y" And otrR.drgAddIbwonKumak > 0 Then
            ' Example: Danga 80000, drgAddIbwonKumak 95000 and Sw1 "y" give a base of 95000,
            ' because UCase makes the Sw1 test ignore case. Danga 80000 with drgAddIbwonKumak 0
            ' keeps 80000 whatever Sw1 holds.
            LDblDanga = otrR.drgAddIbwonKumak
        End If

        ' Any ibIndex other than "1" or "2", blank included, goes to Case Else, which has no date
        ' or Setup191 rules.
        Select Case Trim(otrR.ibIndex)

            ' Trim lets values such as " 1" or "1 " match here. Setup191 is read from WSREC, not
            ' from otrR or adR, so the same record can take a different rule depending on what
            ' WSREC holds when this runs.
            Case "1"
                ' For Yuhyung "07", Ilto is reset according to bed type and bedReason. Other types
                ' charge at the Ilto the record arrived with.
                If Trim(adR.jrR.Yuhyung) = "07" Then
                    ' Ymd is compared as text, so it must be an 8-digit yyyymmdd string for the
                    ' comparison to follow date order. This check must stay ahead of the 20200101
                    ' one, because every date from 20220601 on also passes that one. When Setup191
                    ' is not "3", later dates fall through to the 2020 rule.
                    If Trim(WSREC.Setup191) = "3" AndAlso Trim(adR.jrR.Ymd) >= "20220601" Then
                        '1인실
                        Select Case Trim(otrR.bedGubun)
                            ' bedGubun "2" is the single room and "3" the two-bed room, as the
                            ' comments in the non-07 branch mark them. Any other value writes no
                            ' amount and reaches the final Exit Sub.
                            Case "2"
                                ' bedReason is upper-cased but not trimmed, so only the bare
                                ' letter M, E or W matches. Any other value writes nothing.
                                Select Case UCase(otrR.bedReason)
                                    ' M only records the rule code. No amount is written and Ilto
                                    ' keeps its incoming value.
                                    Case "M"
                                        ' M has no bedDay test, so every bed day of an M record
                                        ' gets the same rule code. The caller sees bedIndex "1"
                                        ' whether or not any amount was ever written for that
                                        ' record.
                                        otrR.bedIndex = "1"
                                        ' In the Yuhyung "07" branch nothing follows these nested
                                        ' Select blocks, so each Exit Sub here ends the call where
                                        ' falling out of the blocks would also end it. It only
                                        ' matters if code is added after them.
                                        Exit Sub
                                    Case "E"
                                        ' E gets the reduced rate on the first bed day only. Val
                                        ' yields 0 for a blank or non-numeric bedDay, so such a
                                        ' record counts as a later day. On a later day no amount
                                        ' is written and Ilto is unchanged, but bedIndex is still
                                        ' set.
                                        If Val(otrR.bedDay) = 1 Then
                                            ' For Chojae "7" the rate scales the incoming Ilto
                                            ' instead of replacing it, so an existing reduction
                                            ' compounds. Example: Ilto 0.8 becomes 0.8 × 0.6 =
                                            ' 0.48, passed to RoundD with 2.
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                ' Rounding to two places keeps the product a
                                                ' two-decimal rate. Example: Ilto 0.75 gives 0.75 ×
                                                ' 0.6 = 0.45, while Ilto 1 gives 0.6, the same as
                                                ' the other Chojae path.
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                            Else
                                                ' Every other Chojae overwrites Ilto with the fixed
                                                ' rate and discards its incoming value.
                                                otrR.Ilto = 0.6
                                            End If
                                            ' Example: base 100000, Ilto 0.6 and Chongto 2 give
                                            ' 120000, passed to RoundD with 0.
                                            otrR.ibwon2RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")

                                        End If
                                        ' bedIndex is written after the If, so it is set on every
                                        ' E day, including days where Ilto and the amount were
                                        ' left alone. bedIndex alone does not tell a caller
                                        ' whether an amount was written.
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                    ' W applies the same reduction as E on every bed day, not just
                                    ' the first.
                                    Case "W"
                                        ' W has no bedDay test, so Ilto is reset on every call.
                                        ' Under Chojae "7" that reset is a multiplication, so a
                                        ' second call on the same record reduces Ilto again: 1.0
                                        ' becomes 0.6, then 0.36.
                                        If Trim(adR.jrR.Chojae) = "7" Then
                                            otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                        Else
                                            otrR.Ilto = 0.6
                                        End If
                                        ' The amount reads otrR.Ilto after the reset above, so the
                                        ' reset must stay ahead of this step. Example with Chojae
                                        ' "7", Ilto 0.5, base 50000 and Chongto 3: Ilto becomes
                                        ' 0.3 and the amount is 50000 × 0.3 × 3 = 45000.
                                        otrR.ibwon2RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                        ' A Chongto of 0 still writes 0 and records bedIndex, so a
                                        ' zero amount is a written result and not a skipped one.
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                End Select
                            ' Under this rule the two-bed room uses 0.7 where the single room uses
                            ' 0.6. Both write to the ...NP fields and record bedIndex "1".
                            Case "3"
                                ' bedReason is handled as for bedGubun "2" above. M records only
                                ' the code, E changes Ilto and the amount on bed day 1, and W
                                ' changes them on every day.
                                Select Case UCase(otrR.bedReason)
                                    Case "M"
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                    Case "E"
                                        If Val(otrR.bedDay) = 1 Then
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                ' Example: Ilto 0.9 under Chojae "7" becomes 0.9 ×
                                                ' 0.7 = 0.63.
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.7
                                            End If
                                            ' Example: base 100000, Ilto 0.7 and Chongto 1 give
                                            ' 70000, written to ibwon3RoomKumakNP rather than the
                                            ' ibwon2RoomKumakNP used for bedGubun "2".
                                            otrR.ibwon3RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                        End If
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                    ' Because W has no bedDay test, every W day rewrites
                                    ' ibwon3RoomKumakNP, and the last call wins.
                                    Case "W"
                                        If Trim(adR.jrR.Chojae) = "7" Then
                                            otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                        Else
                                            otrR.Ilto = 0.7
                                        End If
                                        ' Example: base 60000, Ilto 0.7 and Chongto 2 give 60000 ×
                                        ' 0.7 × 2 = 84000.
                                        otrR.ibwon3RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                End Select
                        End Select
                    Else
                        '1,2인실
                        If Trim(adR.jrR.Ymd) >= "20200101" Then '70% - 1인실 변경
                            ' From 20200101 until the Setup191 rule, the single room rate is 0.55
                            ' and the two-bed room rate is 0.65. Amounts go to the ...Kumak1
                            ' fields, and bedIndex records "2" instead of "1".
                            Select Case Trim(otrR.bedGubun)
                                ' This path takes dates from 20220601 when Setup191 is not "3",
                                ' and it also takes dates from 20200101 to 20220531 under any
                                ' Setup191.
                                Case "2"
                                    Select Case UCase(otrR.bedReason)
                                        Case "M"
                                            ' bedIndex "2" marks this 2020 rule. Both the Setup191
                                            ' rule and the pre-2020 rule record "1", so bedIndex
                                            ' separates Kumak1 results from the others but cannot
                                            ' tell the NP fields from the unsuffixed ones.
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                        Case "E"
                                            ' Val reads leading digits and skips leading spaces,
                                            ' so "01" and " 1" both count as day 1, while "1.5" or
                                            ' "2" do not.
                                            If Val(otrR.bedDay) = 1 Then
                                                If Trim(adR.jrR.Chojae) = "7" Then
                                                    ' Example: Ilto 0.8 becomes 0.8 × 0.55 = 0.44.
                                                    otrR.Ilto = RoundD(otrR.Ilto * 0.55, 2, False, "")
                                                Else
                                                    otrR.Ilto = 0.55
                                                End If
                                                ' Example: base 100000, Ilto 0.55 and Chongto 2 give
                                                ' 110000 in ibwon2RoomKumak1.
                                                otrR.ibwon2RoomKumak1 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            End If
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                        ' For W with any other Chojae, Ilto is forced to 0.55
                                        ' whatever it was. Base 40000 and Chongto 1 then give
                                        ' 22000.
                                        Case "W"
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.55, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.55
                                            End If
                                            otrR.ibwon2RoomKumak1 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                    End Select
                                ' The two-bed rate is 0.65 here, 0.10 above the single room's
                                ' 0.55. Every dated rule in the procedure keeps this same 0.10
                                ' gap.
                                Case "3"
                                    Select Case UCase(otrR.bedReason)
                                        Case "M"
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                        Case "E"
                                            If Val(otrR.bedDay) = 1 Then
                                                If Trim(adR.jrR.Chojae) = "7" Then
                                                    ' Example: Ilto 0.8 becomes 0.8 × 0.65 = 0.52.
                                                    otrR.Ilto = RoundD(otrR.Ilto * 0.65, 2, False, "")
                                                Else
                                                    otrR.Ilto = 0.65
                                                End If
                                                ' Example: base 80000, Ilto 0.65 and Chongto 1 give
                                                ' 52000 in ibwon3RoomKumak1.
                                                otrR.ibwon3RoomKumak1 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            End If
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                        Case "W"
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                ' Example: Chojae "7" with Ilto 0.5 gives 0.5 × 0.65
                                                ' = 0.325, which RoundD is asked to hold to two
                                                ' places before the amount uses it.
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.65, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.65
                                            End If
                                            otrR.ibwon3RoomKumak1 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                    End Select
                            End Select
                        Else
                            '1인실
                            Select Case Trim(otrR.bedGubun)
                                ' Before 20200101 the rates are 0.6 and 0.7, written to the fields
                                ' without a suffix, with bedIndex "1".
                                Case "2"
                                    ' Dates before 20200101 reach here whatever Setup191 holds,
                                    ' because the Setup191 rule only covers dates from 20220601.
                                    Select Case UCase(otrR.bedReason)
                                        Case "M"
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                        Case "E"
                                            ' A bedDay of 0, blank or "2" skips both the Ilto
                                            ' change and the amount here, and only the rule code
                                            ' below is written.
                                            If Val(otrR.bedDay) = 1 Then
                                                If Trim(adR.jrR.Chojae) = "7" Then
                                                    ' Example: Ilto 0.5 becomes 0.5 × 0.6 = 0.3.
                                                    otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                                Else
                                                    otrR.Ilto = 0.6
                                                End If
                                                ' Example: base 70000, Ilto 0.6 and Chongto 1 give
                                                ' 42000 in ibwon2RoomKumak.
                                                otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            End If
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                        Case "W"
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.6
                                            End If
                                            otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                    End Select
                                ' The two-bed room keeps the same bedReason handling and bedIndex
                                ' as the single room above, but uses 0.7 and writes
                                ' ibwon3RoomKumak.
                                Case "3"
                                    Select Case UCase(otrR.bedReason)
                                        Case "M"
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                        Case "E"
                                            If Val(otrR.bedDay) = 1 Then
                                                If Trim(adR.jrR.Chojae) = "7" Then
                                                    otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                                Else
                                                    otrR.Ilto = 0.7
                                                End If
                                                ' Example: base 50000, Ilto 0.7 and Chongto 3 give
                                                ' 105000.
                                                otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            End If
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                        Case "W"
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.7
                                            End If
                                            otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                    End Select
                            End Select
                        End If
                    End If
                Else
                    '급여
                    If Trim(WSREC.Setup191) = "3" AndAlso Trim(adR.jrR.Ymd) >= "20220601" Then
                        ' Non-07 types have no bedReason or first-day rule. The amount uses Ilto
                        ' as it arrived, and Ilto is left unchanged.
                        Select Case Trim(otrR.bedGubun)
                            ' Here an unmatched bedGubun does not exit. It continues past the date
                            ' branches to the Yuhyung "04" check, which is why each matched case
                            ' below must end with Exit Sub.
                            Case "2"
                                '1인실
                                otrR.ibwon2RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                ' Example: incoming Ilto 0.2, base 100000 and Chongto 5 give
                                ' 100000 × 0.2 × 5 = 100000.
                                otrR.bedIndex = "1"
                                ' Without this Exit Sub, a Yuhyung "04" record would also write
                                ' ibwonKumak1, and two amounts would be set in one call.
                                Exit Sub
                            Case "3"
                                '2인실
                                otrR.ibwon3RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                otrR.bedIndex = "1"
                                Exit Sub
                        End Select
                    Else
                        ' The same date split as the 07 branch picks the target field and rule
                        ' code, without changing the rate.
                        If Trim(adR.jrR.Ymd) >= "20200101" Then '70% - 1인실 변경
                            ' The non-07 2020 rule also records bedIndex "2", so the rule code
                            ' follows the date rule and not Yuhyung.
                            Select Case Trim(otrR.bedGubun)
                                Case "2"
                                    ' Example: incoming Ilto 0.3, base 90000 and Chongto 2 give
                                    ' 54000 in ibwon2RoomKumak1.
                                    otrR.ibwon2RoomKumak1 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "2"
                                    Exit Sub
                                Case "3"
                                    otrR.ibwon3RoomKumak1 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "2"
                                    Exit Sub
                            End Select
                        Else
                            '1인실
                            Select Case Trim(otrR.bedGubun)
                                Case "2"
                                    ' Pre-2020 non-07 records write the unsuffixed fields with
                                    ' bedIndex "1", the same pair the Case Else branch writes.
                                    otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "1"
                                    Exit Sub
                                Case "3"
                                    otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "1"
                                    Exit Sub
                            End Select
                        End If


                    End If

                    ' Reached only when bedGubun is neither "2" nor "3", because every bed case
                    ' exits first. For Yuhyung "04" the general ward charge goes to ibwonKumak1.
                    ' Any other type leaves all amounts unwritten.
                    If Trim(adR.jrR.Yuhyung) = "04" Then
                        ' Example: base 30000, Ilto 0.2 and Chongto 10 give 60000. bedIndex is not
                        ' written on this path, so it keeps the value the caller left in it.
                        otrR.ibwonKumak1 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                        Exit Sub
                    End If
                End If

            ' Case "2" writes the same NP and unsuffixed fields as Case "1", so once written those
            ' fields do not show which ibIndex produced them. Only the 2020 rule and the "04"
            ' fallback have targets of their own here.
            Case "2"
                If Trim(adR.jrR.Yuhyung) = "07" Then
                    ' Same layout as ibIndex "1", but the 2020 rule has its own rates and writes
                    ' the ...Kumak2 fields.
                    If Trim(WSREC.Setup191) = "3" AndAlso Trim(adR.jrR.Ymd) >= "20220601" Then
                        '1,2인실
                        Select Case Trim(otrR.bedGubun)
                            ' This Setup191 block matches the one in Case "1": rates 0.6 and 0.7,
                            ' the NP fields and bedIndex "1".
                            Case "2"
                                Select Case UCase(otrR.bedReason)
                                    Case "M"
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                    Case "E"
                                        ' The first-day test applies here too, so only bed day 1
                                        ' changes Ilto and the amount for E.
                                        If Val(otrR.bedDay) = 1 Then
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.6
                                            End If
                                            ' Example: base 120000, Ilto 0.6 and Chongto 1 give
                                            ' 72000 in ibwon2RoomKumakNP.
                                            otrR.ibwon2RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                        End If
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                    Case "W"
                                        If Trim(adR.jrR.Chojae) = "7" Then
                                            otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                        Else
                                            otrR.Ilto = 0.6
                                        End If
                                        otrR.ibwon2RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                End Select
                            Case "3"
                                Select Case UCase(otrR.bedReason)
                                    Case "M"
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                    Case "E"
                                        If Val(otrR.bedDay) = 1 Then
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.7
                                            End If
                                            ' Example: base 100000, Ilto 0.7 and Chongto 2 give
                                            ' 140000 in ibwon3RoomKumakNP.
                                            otrR.ibwon3RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                        End If
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                    Case "W"
                                        If Trim(adR.jrR.Chojae) = "7" Then
                                            otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                        Else
                                            otrR.Ilto = 0.7
                                        End If
                                        otrR.ibwon3RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                        otrR.bedIndex = "1"
                                        Exit Sub
                                End Select
                        End Select
                    Else
                        ' From 20200101 the rates here are 0.5 for bedGubun "2" and 0.6 for "3",
                        ' each 0.05 lower than under ibIndex "1". Example: base 100000, Ilto 0.5,
                        ' Chongto 1 gives 50000 before rounding.
                        If Trim(adR.jrR.Ymd) >= "20200101" Then '70% - 1인실 변경
                            '1,2인실
                            Select Case Trim(otrR.bedGubun)
                                ' bedGubun "2" under this rule uses 0.5, the lowest fixed rate
                                ' anywhere in the procedure.
                                Case "2"
                                    Select Case UCase(otrR.bedReason)
                                        Case "M"
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                        Case "E"
                                            If Val(otrR.bedDay) = 1 Then
                                                If Trim(adR.jrR.Chojae) = "7" Then
                                                    ' The same compounding applies: Ilto 0.9 becomes 0.9
                                                    ' × 0.5 = 0.45.
                                                    otrR.Ilto = RoundD(otrR.Ilto * 0.5, 2, False, "")
                                                Else
                                                    otrR.Ilto = 0.5
                                                End If
                                                ' Example: base 100000, Ilto 0.5 and Chongto 2 give
                                                ' 100000 in ibwon2RoomKumak2.
                                                otrR.ibwon2RoomKumak2 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            End If
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                        Case "W"
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                ' Example: Ilto 0.7 under Chojae "7" becomes 0.35,
                                                ' and it is reduced again on each later W call for
                                                ' the same record.
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.5, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.5
                                            End If
                                            otrR.ibwon2RoomKumak2 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                    End Select
                                Case "3"
                                    Select Case UCase(otrR.bedReason)
                                        Case "M"
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                        Case "E"
                                            If Val(otrR.bedDay) = 1 Then
                                                If Trim(adR.jrR.Chojae) = "7" Then
                                                    otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                                Else
                                                    otrR.Ilto = 0.6
                                                End If
                                                ' Example: base 50000, Ilto 0.6 and Chongto 3 give
                                                ' 90000 in ibwon3RoomKumak2.
                                                otrR.ibwon3RoomKumak2 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            End If
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                        Case "W"
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                ' Example: Ilto 0.9 becomes 0.9 × 0.6 = 0.54.
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.6
                                            End If
                                            otrR.ibwon3RoomKumak2 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            otrR.bedIndex = "2"
                                            Exit Sub
                                    End Select
                            End Select
                        Else
                            '1,2인실
                            Select Case Trim(otrR.bedGubun)
                                ' Before 20200101, Case "2" uses the same rates, fields and
                                ' bedIndex as Case "1". Pre-2020 results are therefore the same
                                ' for ibIndex "1" and "2".
                                Case "2"
                                    Select Case UCase(otrR.bedReason)
                                        Case "M"
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                        Case "E"
                                            If Val(otrR.bedDay) = 1 Then
                                                If Trim(adR.jrR.Chojae) = "7" Then
                                                    otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                                Else
                                                    otrR.Ilto = 0.6
                                                End If
                                                otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            End If
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                        Case "W"
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.6
                                            End If
                                            otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                    End Select
                                Case "3"
                                    Select Case UCase(otrR.bedReason)
                                        Case "M"
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                        Case "E"
                                            If Val(otrR.bedDay) = 1 Then
                                                If Trim(adR.jrR.Chojae) = "7" Then
                                                    otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                                Else
                                                    otrR.Ilto = 0.7
                                                End If
                                                ' Example: base 40000, Ilto 0.7 and Chongto 5 give
                                                ' 140000 in ibwon3RoomKumak.
                                                otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            End If
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                        Case "W"
                                            If Trim(adR.jrR.Chojae) = "7" Then
                                                otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                            Else
                                                otrR.Ilto = 0.7
                                            End If
                                            otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                            otrR.bedIndex = "1"
                                            Exit Sub
                                    End Select
                            End Select
                        End If
                    End If
                Else
                    '급여
                    If Trim(WSREC.Setup191) = "3" AndAlso Trim(adR.jrR.Ymd) >= "20220601" Then
                        ' As under ibIndex "1", the Setup191 rule writes the ...NP fields using
                        ' the incoming Ilto.
                        Select Case Trim(otrR.bedGubun)
                            ' The incoming Ilto is used here too. Example: base 100000, Ilto 0.1
                            ' and Chongto 3 give 30000 in ibwon2RoomKumakNP.
                            Case "2"
                                otrR.ibwon2RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                otrR.bedIndex = "1"
                                Exit Sub
                            Case "3"
                                otrR.ibwon3RoomKumakNP = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                otrR.bedIndex = "1"
                                Exit Sub
                        End Select
                    Else
                        ' The 2020 rule writes the ...Kumak2 fields and records bedIndex "2" for
                        ' both bed types.
                        If Trim(adR.jrR.Ymd) >= "20200101" Then '70% - 1인실 변경
                            '1,2인실
                            Select Case Trim(otrR.bedGubun)
                                ' Example: incoming Ilto 0.2, base 50000 and Chongto 4 give 40000
                                ' in ibwon2RoomKumak2.
                                Case "2"
                                    otrR.ibwon2RoomKumak2 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "2"
                                    Exit Sub
                                Case "3"
                                    otrR.ibwon3RoomKumak2 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "2"
                                    Exit Sub
                            End Select
                        Else
                            '1,2인실
                            Select Case Trim(otrR.bedGubun)
                                Case "2"
                                    otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "1"
                                    Exit Sub
                                Case "3"
                                    otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "1"
                                    Exit Sub
                            End Select
                        End If
                    End If




                    ' Same fallback as ibIndex "1", but the charge goes to ibwonKumak2. It is
                    ' reached only when bedGubun is neither "2" nor "3".
                    If Trim(adR.jrR.Yuhyung) = "04" Then
                        ' Example: base 40000, Ilto 0.5 and Chongto 2 give 40000. As in Case "1",
                        ' bedIndex is not written on this path.
                        otrR.ibwonKumak2 = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                        Exit Sub
                    End If
                End If
            ' This catches blank ibIndex, values such as "3", and strings such as "1." that Trim
            ' does not reduce to "1".
            Case Else
                ' Other ibIndex values always use the 0.6 and 0.7 rates and the unsuffixed fields,
                ' whatever the date or Setup191.
                If Trim(adR.jrR.Yuhyung) = "07" Then
                    ' There is no Setup191 or date test here, so a record dated from 20220601
                    ' still writes the unsuffixed fields with bedIndex "1".
                    Select Case Trim(otrR.bedGubun)                           '1인실,2인실
                        Case "2"
                            Select Case UCase(otrR.bedReason)
                                Case "M"
                                    otrR.bedIndex = "1"
                                    Exit Sub
                                Case "E"
                                    If Val(otrR.bedDay) = 1 Then
                                        If Trim(adR.jrR.Chojae) = "7" Then
                                            otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                        Else
                                            otrR.Ilto = 0.6
                                        End If
                                        ' Example: base 90000, Ilto 0.6 and Chongto 2 give 108000
                                        ' in ibwon2RoomKumak.
                                        otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    End If
                                    otrR.bedIndex = "1"
                                    Exit Sub
                                Case "W"
                                    If Trim(adR.jrR.Chojae) = "7" Then
                                        otrR.Ilto = RoundD(otrR.Ilto * 0.6, 2, False, "")
                                    Else
                                        otrR.Ilto = 0.6
                                    End If
                                    otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "1"
                                    Exit Sub
                            End Select
                        Case "3"
                            Select Case UCase(otrR.bedReason)
                                Case "M"
                                    otrR.bedIndex = "1"
                                    Exit Sub
                                Case "E"
                                    If Val(otrR.bedDay) = 1 Then
                                        If Trim(adR.jrR.Chojae) = "7" Then
                                            otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                        Else
                                            otrR.Ilto = 0.7
                                        End If
                                        ' Example: base 100000, Ilto 0.7 and Chongto 1 give 70000
                                        ' in ibwon3RoomKumak.
                                        otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    End If
                                    otrR.bedIndex = "1"
                                    Exit Sub
                                Case "W"
                                    If Trim(adR.jrR.Chojae) = "7" Then
                                        otrR.Ilto = RoundD(otrR.Ilto * 0.7, 2, False, "")
                                    Else
                                        otrR.Ilto = 0.7
                                    End If
                                    otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                                    otrR.bedIndex = "1"
                                    Exit Sub
                            End Select
                    End Select
                Else
                    ' This ibIndex has no Yuhyung "04" fallback, so a bedGubun other than "2" or
                    ' "3" writes no amount here.
                    Select Case Trim(otrR.bedGubun)
                        ' The incoming Ilto is used unchanged. Example: base 100000, Ilto 0.3 and
                        ' Chongto 1 give 30000 in ibwon2RoomKumak.
                        Case "2"
                            otrR.ibwon2RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                            otrR.bedIndex = "1"
                            Exit Sub
                        Case "3"
                            otrR.ibwon3RoomKumak = RoundD(LDblDanga * otrR.Ilto * otrR.Chongto, 0, False, "")
                            otrR.bedIndex = "1"
                            Exit Sub
                    End Select
                End If
        End Select

        ' Every path that sets bedIndex, changes Ilto or writes an amount exits before this point.
        ' Arriving here means the call changed nothing on otrR, so bedIndex, Ilto and all amount
        ' fields keep the caller's values.
        Exit Sub



    End Sub

End Module
