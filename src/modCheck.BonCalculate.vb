' Computes bonKumak, jangKumak and chungKumak from the running totals in ayR.totR and writes them,
' with related totals, into giR. The single routine first takes amounts that carry their own rates
' out of chongKumak. It then applies a rate chosen by Weibgu, Yuhyung, Jongbl, Jy, the Sw flags
' and the start date Symd, and adds each removed amount back with its own share. A second dispatch
' on Gongsangchk reworks the result for the listed codes. The tail applies the itR.DaebulKumak
' offset and copies the totals into giR. Rates are read from ayR.kbysR.KiYs as percentages, and
' giR and ayR are ByRef, so every change reaches the caller.
Imports cspCalculateStructure.clsCalculateStructure
Imports ComPublic.clsComFn
Imports cspModels
Imports cspVarSetup.VariableModule
Imports cspModCommon.modCommon
Imports cspModCommon

Partial Module modCheck
	
	''' <summary>
	''' wjR and itR are only read: Wj12, Wj13 and Jongbl from wjR, It10 and DaebulKumak from itR.
	''' Several branches add to .bonKumak or .jangKumak instead of assigning them, so whatever the
	''' caller left in those fields carries into the result. Symd (yyyymmdd) and dbYm (yyyymm) are
	''' compared as trimmed strings. That ordering is correct only while they stay fixed width and
	''' zero padded.
	''' </summary>
	Private Sub bonCalculate(ByRef odeR As modChunggu.DBEntri, ByRef giR As cspCalculateStructure.clsCalculateStructure.giRecord, ByRef ayR As cspCalculateStructure.clsCalculateStructure.ayRecord, ByVal wjR As cspCalculateStructure.clsCalculateStructure.wjtRecord, ByVal itR As cspCalculateStructure.clsCalculateStructure.ittRecord, ByVal clsCalculate As Object)
		
		' Every unqualified member below (.chongKumak, .bonKumak, .CTkumak and so on) belongs to
		' ayR.totR; the same fields are named in full near the end.
		With ayR.totR
			' Amounts that get their own share later (op, ms, la, chuna, sh, counsel) leave the
			' base first so the main rates see only the rest; all six are added back together
			' after the rate work. Example: chongKumak 500,000 with opChongKumak 50,000,
			' msChongKumak 30,000 and the others zero leaves a base of 420,000.
			.chongKumak = .chongKumak - .opChongKumak - .msChongKumak - .laChongKumak - .chunaChongKumak - .shChongKumak - .counselKumak
			
			' hideTuberKumak and exceptionKumak are removed here and restored later with no share
			' added in this routine, so they end up in chungKumak.
			If .hideTuberKumak > 0 Then
				.chongKumak = .chongKumak - .hideTuberKumak
			End If
			
			If .exceptionKumak > 0 Then
				.chongKumak = .chongKumak - .exceptionKumak
			End If
			
			' covidInjKumak is removed only for Yuhyung "04", which matches the later add-back
			' that charges it 10 percent for that Yuhyung alone.
			If Trim(giR.Yuhyung) = "04" Then
				.chongKumak = .chongKumak - .covidInjKumak
			End If
			' Both exceptionCTKumak parts stay out of CTkumak for the whole calculation, so every
			' CT-rated share below uses the reduced amount. CTkumak is restored just before
			' giR.ctChong is set.
			If .exceptionCTKumak1 > 0 Or .exceptionCTKumak2 > 0 Then
				.CTkumak = .CTkumak - .exceptionCTKumak1 - .exceptionCTKumak2
			End If
			
			' covMedChongKumak returns later together with the precomputed covMedBonKumak instead
			' of a rate applied here.
			If .covMedChongKumak > 0 Then
				.chongKumak = .chongKumak - .covMedChongKumak
			End If
			
			' Nothing is left after the carve-outs, so no rate touches chongKumak and only
			' coronaKumak is charged, at 20 percent. Example: coronaKumak 10,000 adds 2,000 to
			' bonKumak. tejangKumak and coronaKumak are neither removed nor restored on this path.
			If .chongKumak <= 0 Then
				If .coronaKumak > 0 Then
					.bonKumak = .bonKumak + .coronaKumak * 0.2
					' For Yuhyung "05" with Jongbl "7", the same corona amount also goes into
					' jangKumak, which is subtracted from bonKumak before rounding.
					If Trim(giR.Yuhyung) = "05" And Trim(giR.Jongbl) = "7" Then
						.jangKumak = .jangKumak + .coronaKumak * 0.2
					End If
					' Whenever a corona amount is present here, a yulAek of "0" becomes "9" and
					' giR.ackGubun is fixed to "020".
					If Trim(giR.yulAek) = "0" Then
						giR.yulAek = "9"
					End If
					giR.ackGubun = "020"
				End If
				' Weibgu "1" records with dbGubun L, M or U set yulAek from Sw5 ("0" for "Y", else
				' "9") unless dbYh is "H"; other dbGubun values leave yulAek unchanged. The Weibgu
				' "1" branches below repeat this rule after their rates.
				If Trim(giR.Weibgu) = "1" Then
					Select Case UCase(odeR.dbGubun)
						
						Case "L", "M", "U"
							If UCase(odeR.dbYh) <> "H" Then
								If UCase(ayR.Sw5) = "Y" Then
									giR.yulAek = "0"
								Else
									giR.yulAek = "9"
								End If
							End If
						Case Else
					End Select
				End If
			Else
					
				' tejangKumak and coronaKumak leave the rated base here, and both return to
				' chongKumak after either Weibgu path finishes. Each branch charges corona its 20
				' percent separately.
				.chongKumak = .chongKumak - .tejangKumak - .coronaKumak
				
				' Weibgu "1" branch: Sikdae is split from the rest and charged at KiYs(219) from
				' 20080101. Before that date, gasanSikdae is charged at KiYs(214).
				If Trim(giR.Weibgu) = "1" Then
					
					' From dbYm 201907, when the wksRec entry for this Saup has kSetup10 "M" and
					' kSetup4 not "Y", ibwonRoomChongKumak stays out of the rated base and returns
					' afterwards with its precomputed ibwonRoomBonKumak. CInt(giR.Saup) must yield
					' a valid wksRec index, or the lookup throws.
					If Trim(odeR.dbYm) >= "201907" And UCase(wksRec(CInt(giR.Saup)).kSetup10) = "M" And UCase(wksRec(CInt(giR.Saup)).kSetup4) <> "Y" Then
						.chongKumak = .chongKumak - .ibwonRoomChongKumak
					End If
					
					' notAddIlsu overrides every flag rule with 20 percent of the whole amount.
					' Corona is added back into the base because it was removed just above.
					' Example: chongKumak 400,000 and coronaKumak 10,000 give 82,000.
					If ayR.notAddIlsu = True Then
						.bonKumak = (.chongKumak + .coronaKumak) * 0.2
					ElseIf Trim(giR.Yuhyung) < "05" Then
						
						' Yuhyung below "05" is a string comparison, so "01" to "04" (and a blank)
						' take this branch. From Symd 20131001, outside Local "M", satJinchal is
						' kept out of the base and restored after the rates, so it lands in
						' chungKumak with no share.
						If UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20131001" Then
							If .satJinchal > 0 Then
								.chongKumak = .chongKumak - .satJinchal
							End If
						End If
						
						' Flag order decides the charge: Sw9 "Y" beats Sw4, and Sw4 beats the
						' group of Sw6/Sw3/Sw9 "S"/Sw37/highRiskPregnant. After that come Sw16,
						' Sw30 "Y" then "S", 자립준비대상자, Sw12 "F006" and the default. Only the first
						' match is applied.
						If UCase(ayR.Sw9) = "Y" Then
							If Trim(ayR.Symd) >= "20080101" Then
								' Sw8 F005 or F027 pays only the Sikdae share; otherwise the
								' non-Sikdae part uses KiYs(220). Example with KiYs(220) at 20 and
								' KiYs(219) at 50: chongKumak 1,000,000 and Sikdae 100,000 give
								' 180,000 + 50,000 = 230,000.
								If UCase(ayR.Sw8) = "F005" Or UCase(ayR.Sw8) = "F027" Then
									.bonKumak = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
								Else
									.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(220) / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
								End If
								' drgSikdaeBon records the Sikdae part on its own. It is set on
								' the post-20080101 paths of this branch but not where gasanSikdae
								' is used.
								.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							Else
								.bonKumak = .gasanSikdae * (ayR.kbysR.KiYs(214) / 100)
							End If
						ElseIf UCase(ayR.Sw4) = "Y" Then 
							If Trim(ayR.Symd) >= "20080101" Then
								.bonKumak = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
								.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							Else
								.bonKumak = .gasanSikdae * (ayR.kbysR.KiYs(214) / 100)
							End If
						ElseIf UCase(ayR.Sw6) = "Y" Or UCase(ayR.Sw3) = "S" Or UCase(ayR.Sw6) = "S" Or UCase(ayR.Sw9) = "S" Or UCase(ayR.Sw37) = "Y" Or UCase(ayR.highRiskPregnant) = "Y" Then
							' Inside this group the first matching test decides. If none holds,
							' for example Sw6 "S" before 20091201 with Sw3 not "S", bonKumak keeps
							' its incoming value while drgSikdaeBon is still set.
							If UCase(ayR.Sw9) = "S" Then
								.bonKumak = (.chongKumak - .Sikdae) * 0.05 + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							ElseIf UCase(ayR.Sw37) = "Y" Then
								' From 20250101, Sw37 charges only the Sikdae share; before that
								' date, the non-Sikdae part is added at KiYs(275).
								If Trim(ayR.Symd) >= "20250101" Then
									.bonKumak = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
								Else
									.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(275) / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
								End If
							ElseIf UCase(ayR.highRiskPregnant) = "Y" Then
								' highRiskPregnant charges the non-Sikdae part 5 percent from
								' 20170101 and 10 percent before that date.
								If Trim(ayR.Symd) >= "20170101" Then
									.bonKumak = (.chongKumak - .Sikdae) * 0.05 + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
								Else
									.bonKumak = (.chongKumak - .Sikdae) * 0.1 + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
								End If
							ElseIf Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
								.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(110) / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							ElseIf UCase(ayR.Sw6) = "Y" Then
								If Trim(ayR.Symd) >= "20080101" Then
									.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(197) / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
								Else
									.bonKumak = (.chongKumak - .gasanSikdae) * (ayR.kbysR.KiYs(197) / 100) + .gasanSikdae * (ayR.kbysR.KiYs(214) / 100)
								End If
							ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
								.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(68) / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							End If
							.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							
						ElseIf UCase(ayR.Sw16) = "Y" Then
							
							' Sw16 uses a fixed 30 percent on the non-Sikdae part. Example with
							' KiYs(219) at 50: chongKumak 200,000 and Sikdae 20,000 give 54,000 +
							' 10,000 = 64,000.
							.bonKumak = (.chongKumak - .Sikdae) * 0.3 + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
						ElseIf UCase(ayR.Sw30) = "Y" Then
							.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(272) / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
						ElseIf UCase(ayR.Sw30) = "S" Then
							.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(279) / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
						ElseIf UCase(ayR.자립준비대상자) = "Y" Then
							' 자립준비대상자 uses a fixed 14 percent on the non-Sikdae part. Example:
							' chongKumak 100,000 and Sikdae 0 give 14,000.
							.bonKumak = (.chongKumak - .Sikdae) * (14 / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
						ElseIf UCase(ayR.Sw12) = "F006" Then
							' Sw12 "F006" and the default add onto bonKumak. CT is charged first
							' at KiYs(3), then the rest, without Sikdae and CT, at KiYs(249) for
							' F006 or KiYs(8) by default.
							If .CTkumak > 0 Then
								.bonKumak = .bonKumak + .CTkumak * (ayR.kbysR.KiYs(3) / 100)
							End If
							.bonKumak = .bonKumak + (.chongKumak - .Sikdae - .CTkumak) * (ayR.kbysR.KiYs(249) / 100) + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
						Else
							If .CTkumak > 0 Then
								.bonKumak = .bonKumak + .CTkumak * (ayR.kbysR.KiYs(3) / 100)
							End If
							If Trim(ayR.Symd) >= "20080101" Then
								
								' When both It10 and Symd are from 20160701, the two ibwon parts
								' and isolationRoomKumak get their own rates and leave the KiYs(8)
								' base. Example with KiYs(276) at 20 and KiYs(277) at 30:
								' ibwonKumak1 100,000, ibwonKumak2 50,000 and isolationRoomKumak
								' 20,000 give ibBonKumak 20,000 + 15,000 + 2,000 = 37,000,
								' ibChongKumak 170,000 and ibChungKumak 133,000.
								If Trim(itR.It10) >= "20160701" And Trim(ayR.Symd) >= "20160701" Then
									.ibChongKumak = .ibwonKumak1 + .ibwonKumak2 + .isolationRoomKumak
									.ibBonKumak = .ibwonKumak1 * (ayR.kbysR.KiYs(276) / 100) + .ibwonKumak2 * (ayR.kbysR.KiYs(277) / 100) + .isolationRoomKumak * (10 / 100)
									.ibChungKumak = .ibChongKumak - .ibBonKumak
									.bonKumak = .bonKumak + .ibBonKumak
									.bonKumak = .bonKumak + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
									.bonKumak = .bonKumak + (.chongKumak - .CTkumak - .Sikdae - .ibChongKumak) * (ayR.kbysR.KiYs(8) / 100)
								Else
									.bonKumak = .bonKumak + .Sikdae * (ayR.kbysR.KiYs(219) / 100)
									.bonKumak = .bonKumak + (.chongKumak - .CTkumak - .Sikdae) * (ayR.kbysR.KiYs(8) / 100)
								End If
								.drgSikdaeBon = .Sikdae * (ayR.kbysR.KiYs(219) / 100)
							Else
								' Before 20080101, gasanSikdae stands in for Sikdae and is charged
								' at KiYs(214), and the rest at KiYs(8).
								If .gasanSikdae > 0 Then
									.bonKumak = .bonKumak + .gasanSikdae * (ayR.kbysR.KiYs(214) / 100)
								End If
								.bonKumak = .bonKumak + (.chongKumak - .CTkumak - .gasanSikdae) * (ayR.kbysR.KiYs(8) / 100)
							End If
						End If
						
						Select Case UCase(odeR.dbGubun)
							
							Case "L", "M", "U"
								If UCase(odeR.dbYh) <> "H" Then
									If UCase(ayR.Sw5) = "Y" Then
										giR.yulAek = "0"
									Else
										giR.yulAek = "9"
									End If
								End If
							Case Else
						End Select
						
						' Corona's 20 percent is added after the flag rules, so it is charged on
						' every flag path of this branch.
						If .coronaKumak > 0 Then
							.bonKumak = .bonKumak + (.coronaKumak * 0.2)
						End If
						
						' This restores the satJinchal removed at the start of the branch. The
						' test must match the removal test exactly, or chongKumak drifts by
						' satJinchal.
						If UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20131001" Then
							If .satJinchal > 0 Then
								.chongKumak = .chongKumak + .satJinchal
							End If
						End If
					ElseIf Trim(giR.Yuhyung) = "05" Then
						
						' Yuhyung "05" branch: satJinchal is handled as in the branch above.
						If UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20131001" Then
							If .satJinchal > 0 Then
								.chongKumak = .chongKumak - .satJinchal
							End If
						End If
						
						' Jongbl "1", "4", "5" and "6" use KiYs(9) on the whole amount unless Sw30
						' is "Y" or "S". Jongbl "2" and "7" start from a Sikdae-only share. Any
						' other Jongbl leaves bonKumak as it came in and charges no corona.
						If Trim(giR.Jongbl) = "1" Or Trim(giR.Jongbl) = "4" Or Trim(giR.Jongbl) = "5" Or Trim(giR.Jongbl) = "6" Then
							If UCase(ayR.Sw30) = "Y" Then
								' The Sw30 rates apply to the amount without Sikdae, while the
								' KiYs(9) default applies to the whole amount, Sikdae included.
								.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(273) / 100)
							ElseIf UCase(ayR.Sw30) = "S" Then 
								.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(280) / 100)
							Else
								.bonKumak = .chongKumak * (ayR.kbysR.KiYs(9) / 100)
							End If
							
							' From 20170313, a Sikdae share is added on top, unless Jongbl is "4",
							' Sw4 or Sw9 is "Y", or Sw9 "S" comes with Sw8 "F019". Sw6 "S" uses
							' KiYs(110) for it and all others use KiYs(178).
							If Trim(ayR.Symd) >= "20170313" Then
								If Not (Trim(giR.Jongbl) = "4" Or UCase(ayR.Sw4) = "Y" Or UCase(ayR.Sw9) = "Y" Or (UCase(ayR.Sw9) = "S" And UCase(ayR.Sw8) = "F019")) Then
									If UCase(ayR.Sw6) = "S" Then
										.bonKumak = .bonKumak + (.Sikdae * (ayR.kbysR.KiYs(110) / 100))
									Else
										.bonKumak = .bonKumak + (.Sikdae * (ayR.kbysR.KiYs(178) / 100))
									End If
								End If
							End If
							
							If .coronaKumak > 0 Then
								.bonKumak = .bonKumak + (.coronaKumak * 0.2)
							End If
						Else
							If Trim(giR.Jongbl) = "2" Or Trim(giR.Jongbl) = "7" Then
								' Jongbl "2"/"7" start with the Sikdae share at KiYs(178), and Sw4
								' or Sw9 "Y" clears it. Under Sw9 "S", Sw8 decides: F019 clears
								' it, F020 replaces it with 3 percent of the rest plus the Sikdae
								' share, and other codes keep it.
								.bonKumak = .Sikdae * (ayR.kbysR.KiYs(178) / 100)
								If UCase(ayR.Sw4) = "Y" Or UCase(ayR.Sw9) = "Y" Then
									.bonKumak = 0
								ElseIf UCase(ayR.Sw9) = "S" Then
									Select Case UCase(ayR.Sw8)
										
										Case "F019"
											.bonKumak = 0
										Case "F020"
											.bonKumak = (.chongKumak - .Sikdae) * 0.03 + .Sikdae * (ayR.kbysR.KiYs(178) / 100)
										Case Else
									End Select
								Else
									' From 20131001, Sw28 "Y" keeps only the Sikdae share.
									' Otherwise the non-Sikdae part is added at a rate picked by
									' Sw37, highRiskPregnant, Jy "5", Sw30 or, by default,
									' KiYs(10).
									If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw28) = "Y" Then
									Else
										If UCase(ayR.Sw37) = "Y" Then
											If Trim(ayR.Symd) < "20250101" Then
												.bonKumak = .bonKumak + (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(275) / 100)
											End If
										ElseIf UCase(ayR.highRiskPregnant) = "Y" Then
											.bonKumak = .bonKumak + (.chongKumak - .Sikdae) * 0.05
										ElseIf Trim(ayR.Jy) = "5" Then 
											If Trim(ayR.Symd) >= "20100101" And UCase(ayR.Sw6) = "S" Then
												' From 20170313 the Sikdae share is recomputed at
												' KiYs(110), replacing the KiYs(178) one. Before
												' that date the KiYs(178) share stays and the
												' KiYs(110) rest is added to it.
												If Trim(ayR.Symd) >= "20170313" Then
													.bonKumak = .Sikdae * (ayR.kbysR.KiYs(110) / 100)
												End If
												.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(110) / 100))
											Else
												.bonKumak = .bonKumak + (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(197) / 100)
											End If
										ElseIf UCase(ayR.Sw30) = "Y" Then
											.bonKumak = .bonKumak + (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(274) / 100)
										ElseIf UCase(ayR.Sw30) = "S" Then
											.bonKumak = .bonKumak + (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(281) / 100)
										Else
											.bonKumak = .bonKumak + (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(10) / 100)
										End If
									End If
								End If			'/* end of if UCase(ayR.sw4) = "Y" or UCase(ayR.sw9) = "Y" */
								
								If .coronaKumak > 0 Then
									.bonKumak = .bonKumak + (.coronaKumak * 0.2)
								End If
								
								' Jongbl "7" rebuilds jangKumak from zero with the same flag order
								' as bonKumak but without any Sikdae share. Sw4/Sw9 "Y", Sw28,
								' Sw30 and Sw9 "S" without F020 leave it at zero. Because
								' jangKumak is later subtracted from bonKumak, these amounts move
								' out of bonKumak.
								If Trim(giR.Jongbl) = "7" Then
									.jangKumak = 0
									If Not (UCase(ayR.Sw4) = "Y" Or UCase(ayR.Sw9) = "Y") Then
										If UCase(ayR.Sw9) = "S" Then
											Select Case UCase(ayR.Sw8)
												Case "F020"
													.jangKumak = (.chongKumak - .Sikdae) * 0.03
											End Select
										ElseIf Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw28) = "Y" Then
										Else
											If UCase(ayR.Sw37) = "Y" Then
												If Trim(ayR.Symd) < "20250101" Then
													.jangKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(275) / 100)
												End If
											ElseIf UCase(ayR.highRiskPregnant) = "Y" Then
												.jangKumak = (.chongKumak - .Sikdae) * 0.05
											ElseIf Trim(ayR.Jy) = "5" Then 
												If Trim(ayR.Symd) >= "20100101" And UCase(ayR.Sw6) = "S" Then
													.jangKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(110) / 100)
												Else
													.jangKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(197) / 100)
												End If
											Else
												If UCase(ayR.Sw30) <> "Y" And UCase(ayR.Sw30) <> "S" Then
													.jangKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(10) / 100)
												End If
											End If
										End If
									End If         '/* end of if UCase(ayR.sw4) = "Y" or UCase(ayR.sw9) = "Y" */
									If .coronaKumak > 0 Then
										.jangKumak = .jangKumak + (.coronaKumak * 0.2)
									End If
								End If       '/* end of if Trim(giR.Jongbl) = "7" Then*/
							End If       '/* end of if Trim(giR.Jongbl) = "2" or Trim(giR.Jongbl) = "7" Then*/
						End If          '/* end of Trim(giR.Jongbl) = "1" or "4" or "5" or "6" */
						
						' The yulAek rule from the zero-amount branch is applied again after the
						' Yuhyung "05" rates.
						Select Case UCase(odeR.dbGubun)
							
							Case "L", "M", "U"
								If UCase(odeR.dbYh) <> "H" Then
									If UCase(ayR.Sw5) = "Y" Then
										giR.yulAek = "0"
									Else
										giR.yulAek = "9"
									End If
								End If
							Case Else
						End Select
						
						If UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20131001" Then
							If .satJinchal > 0 Then
								.chongKumak = .chongKumak + .satJinchal
							End If
						End If
					End If
					
					' This check is identical to the removal test earlier in the branch, and the
					' two must stay identical, or chongKumak and bonKumak lose or double
					' ibwonRoom.
					If Trim(odeR.dbYm) >= "201907" And UCase(wksRec(CInt(giR.Saup)).kSetup10) = "M" And UCase(wksRec(CInt(giR.Saup)).kSetup4) <> "Y" Then
						.chongKumak = .chongKumak + .ibwonRoomChongKumak
						.bonKumak = .bonKumak + .ibwonRoomBonKumak
					End If
					
					' Yuhyung overrides for Weibgu "1": "07"/"08" clear bonKumak, and "06"/"09"
					' charge the whole chongKumak, still without tejang and corona at this point.
					' "07" with Saupkiho "88" charges everything and clears chungKumak. Later
					' Yuhyung rules run again for every Weibgu and can replace these values.
					If Trim(giR.Yuhyung) = "07" Or Trim(giR.Yuhyung) = "08" Then
						.bonKumak = 0
					End If
					If Trim(giR.Yuhyung) = "06" Or Trim(giR.Yuhyung) = "09" Then
						.bonKumak = .chongKumak
					End If
					If Trim(giR.Yuhyung) = "07" And giR.Saupkiho = "88" Then
						.bonKumak = .chongKumak
						.chungKumak = 0
					End If
				Else
					' Other Weibgu values: hpChongKumak, hpvChongKumak and houseChongKumak leave
					' the base here and return after the rates with their own shares.
					If .hpChongKumak > 0 Then
						.chongKumak = .chongKumak - .hpChongKumak
					End If
					If .hpvChongKumak > 0 Then
						.chongKumak = .chongKumak - .hpvChongKumak
					End If
					If .houseChongKumak > 0 Then
						.chongKumak = .chongKumak - .houseChongKumak
					End If
					
					' With nothing left and no corona, no rate runs and bonKumak keeps its
					' incoming value, but the add-backs below still run.
					If .chongKumak <= 0 And .coronaKumak = 0 Then
					Else
						If ayR.notAddIlsu = True Then
							' notAddIlsu charges 30 percent of the rest plus corona's 20 percent.
							' Example: chongKumak 100,000 and coronaKumak 5,000 give 31,000.
							.bonKumak = .chongKumak * 0.3 + (.coronaKumak * 0.2)
						ElseIf UCase(ayR.본인부담차등대상) = "Y" And UCase(ayR.testWorkStatus) = "FIRST" Then
							' 본인부담차등대상 with testWorkStatus "FIRST" charges 90 percent and skips
							' every Local and Yuhyung rule. Because corona was removed from
							' chongKumak above, it gets no share on this path.
							.bonKumak = .chongKumak * 0.9
						ElseIf UCase(Trim(wSrec.Local)) <> "M" Then
							If Trim(giR.Yuhyung) < "05" Then
								If Trim(ayR.Symd) >= "20070801" Then
									
									' satJinchal is removed here and restored after bCalcEnd, the
									' same pattern as in the Weibgu "1" branch.
									If UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20131001" Then
										If .satJinchal > 0 Then
											.chongKumak = .chongKumak - .satJinchal
										End If
									End If
									
									' inspectKumak and herbsChongKumak are removed in turn. If a
									' removal empties chongKumak, the rate formulas are skipped
									' and control jumps to bCalcEnd, where the add-backs run.
									If .inspectKumak > 0 Then
										.chongKumak = .chongKumak - .inspectKumak
										If .chongKumak <= 0 Then
											GoTo bCalcEnd
										End If
									End If
									
									If .herbsChongKumak > 0 Then
										.chongKumak = .chongKumak - .herbsChongKumak
										If .chongKumak <= 0 Then
											GoTo bCalcEnd
										End If
									End If
									
									If Trim(ayR.Jy) = "1" Then 
										
										If .CTkumak > 0 Then
											' For swNai 1 to 3, every rate is scaled by KiYs(217)
											' percent. Example with KiYs(3) at 30 and KiYs(217) at
											' 70: CTkumak 100,000 costs 100,000 × 21/100 = 21,000.
											If ayR.swNai >= 1 And ayR.swNai <= 3 Then
												.bonKumak = .CTkumak * ((ayR.kbysR.KiYs(3) * (ayR.kbysR.KiYs(217) / 100)) / 100)
											Else
												.bonKumak = .CTkumak * (ayR.kbysR.KiYs(3) / 100)
											End If
										End If
										
										' CT is assigned above, not added. Here the rest, without
										' CT and psyChongKumak, is added at KiYs(8) and
										' psyChongKumak at 10 percent, both scaled for swNai 1 to
										' 3.
										If ayR.swNai >= 1 And ayR.swNai <= 3 Then
											.bonKumak = .bonKumak + (((.chongKumak - .CTkumak - .psyChongKumak) * ((ayR.kbysR.KiYs(8) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.1 * (ayR.kbysR.KiYs(217) / 100))))
										Else
											.bonKumak = .bonKumak + (((.chongKumak - .CTkumak - .psyChongKumak) * (ayR.kbysR.KiYs(8) / 100)) + (.psyChongKumak * 0.1))
										End If
										
										' These test-work combinations clear both shares. Sw39 "S"
										' with testWorkStatus "R" then charges only 30 percent of
										' requestKumak, scaled for swNai 1 to 3. Because the
										' overrides run after the formula, they take precedence
										' over it.
										If (UCase(ayR.Sw39) = "Y" And UCase(ayR.testWorkStatus) = "R") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "R") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
											.bonKumak = 0
											.jangKumak = 0
										End If
										If UCase(ayR.Sw39) = "S" And UCase(ayR.testWorkStatus) = "R" Then
											.bonKumak = 0
											.jangKumak = 0
											If ayR.swNai >= 1 And ayR.swNai <= 3 Then
												.bonKumak = .requestKumak * (0.3 * (ayR.kbysR.KiYs(217) / 100))
											Else
												.bonKumak = .requestKumak * 0.3
											End If
										End If
									ElseIf Trim(ayR.Jy) = "4" Then
										' Jy "4" picks a flat percentage by ayR.ackGubun, which is
										' separate from the giR.ackGubun set earlier, and falls
										' back to ayR.ABonKumak. resClinicKumak is then charged 10
										' percent on top.
										Select Case Trim(ayR.ackGubun)
											
											Case "010"
												.bonKumak = .chongKumak * 0.1
											Case "020"
												.bonKumak = .chongKumak * 0.2
											Case Else
												.bonKumak = ayR.ABonKumak
										End Select
										If .resClinicKumak > 0 Then
											.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
										End If
									ElseIf Trim(ayR.Jy) = "5" Then
										' Jy "5": the first matching flag sets the rate. If none
										' matches, bonKumak keeps its incoming value.
										If (Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S") Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(110) / 100)
										ElseIf Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
											.bonKumak = .chongKumak * (5 / 100)
										ElseIf UCase(ayR.Sw6) = "Y" Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(197) / 100)
										ElseIf (Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S") Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(68) / 100)
										ElseIf UCase(ayR.Sw44) = "Y" Then
											.bonKumak = .chongKumak * (10 / 100)
										ElseIf UCase(ayR.Sw45) = "Y" Then
											If Trim(ayR.Symd) >= "20200101" Then
												.bonKumak = .chongKumak * (5 / 100)
											Else
												.bonKumak = .chongKumak * (10 / 100)
											End If
										End If
									Else
										
										' Default Jy: resClinicKumak and cdChongKumak leave the
										' base before the formula and return after it, at 10
										' percent and cdBonKumak respectively. If removing
										' cdChongKumak empties the base, the formula is skipped
										' through bon1Cal.
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak - .resClinicKumak
										End If
										
										If .cdChongKumak > 0 Then 
											.chongKumak = .chongKumak - .cdChongKumak
											If .chongKumak <= 0 Then
												GoTo bon1Cal
											End If
										End If
										
										' The base left after CTkumak, jinKumak, psyChongKumak
										' and requestKumak is charged at KiYs(3) percent. CTkumak,
										' jinKumak, psyChongKumak and requestKumak carry
										' KiYs(262), KiYs(263), 10 and 30 percent. Example with no scaling,
										' KiYs(3) at 30 and all other parts zero: chongKumak
										' 100,000 with requestKumak 20,000 gives 24,000 + 6,000 =
										' 30,000.
										If ayR.swNai >= 1 And ayR.swNai <= 3 Then
											.bonKumak = (((.chongKumak - .CTkumak - ayR.jinKumak - .psyChongKumak - .requestKumak) * ((ayR.kbysR.KiYs(3) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.CTkumak * ((ayR.kbysR.KiYs(262) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (ayR.jinKumak * ((ayR.kbysR.KiYs(263) * (ayR.kbysR.KiYs(217) / 100)) / 100))) + (.psyChongKumak * (0.1 * (ayR.kbysR.KiYs(217) / 100))) + (.requestKumak * (0.3 * (ayR.kbysR.KiYs(217) / 100)))
										Else
											.bonKumak = (((.chongKumak - .CTkumak - ayR.jinKumak - .psyChongKumak - .requestKumak) * (ayR.kbysR.KiYs(3) / 100)) + (.CTkumak * (ayR.kbysR.KiYs(262) / 100)) + (ayR.jinKumak * (ayR.kbysR.KiYs(263) / 100))) + (.psyChongKumak * 0.1) + (.requestKumak * 0.3)
										End If
bon1Cal:
										
										If .cdChongKumak > 0 Then
											.bonKumak = .bonKumak + .cdBonKumak
											.chongKumak = .chongKumak + .cdChongKumak
										End If
										
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak + .resClinicKumak
											.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
										End If
										
										' 자립준비대상자 replaces everything above with 14 percent of
										' chongKumak. This is taken after resClinic and cd are
										' restored but before herbs, inspect and satJinchal
										' return. Example: chongKumak 100,000 gives 14,000.
										If UCase(ayR.자립준비대상자) = "Y" Then
											.bonKumak = .chongKumak * (14 / 100)
										End If
									End If
									
bCalcEnd:
									' herbsBonPercent multiplies the amount directly, so it must
									' hold a fraction such as 0.3, not a percentage. inspectKumak
									' returns at KiYs(3).
									If .herbsChongKumak > 0 Then
										.chongKumak = .chongKumak + .herbsChongKumak
										.bonKumak = .bonKumak + (.herbsChongKumak * .herbsBonPercent)
									End If
									
									If .inspectKumak > 0 Then
										.chongKumak = .chongKumak + .inspectKumak
										.bonKumak = .bonKumak + (.inspectKumak * (ayR.kbysR.KiYs(3) / 100))
									End If
									
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
									
									If UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20131001" Then
										If .satJinchal > 0 Then
											.chongKumak = .chongKumak + .satJinchal
										End If
									End If
								ElseIf Trim(ayR.Jy) = "1" Then
									' Before 20070801 simpler rules apply by Jy. "1" charges CT at
									' KiYs(3) plus the rest at KiYs(8), and "2" a flat KiYs(3).
									' "3" and "4" build fixed amounts from ABonKumak and AIlsu,
									' and "5" uses KiYs(197).
									If .CTkumak > 0 Then
										.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(3) / 100))
									End If
									
									.bonKumak = .bonKumak + ((.chongKumak - .CTkumak) * (ayR.kbysR.KiYs(8) / 100))
								ElseIf Trim(ayR.Jy) = "2" Then
									.bonKumak = .chongKumak * (ayR.kbysR.KiYs(3) / 100)
								ElseIf Trim(ayR.Jy) = "3" Then
									' Jy "3": below the KiYs(4) threshold the whole amount is
									' charged. Otherwise the charge is ABonKumak plus AIlsu units
									' of KiYs(4), less Yakkum only while chongKumak lies between
									' KiYs(4) and KiYs(2). Example with KiYs(4) at 1,500:
									' chongKumak 1,200 gives bonKumak 1,200.
									If .chongKumak < ayR.kbysR.KiYs(4) Then
										.bonKumak = .chongKumak
									Else
										.bonKumak = ayR.ABonKumak + (ayR.AIlsu * ayR.kbysR.KiYs(4))
										If .chongKumak <= ayR.kbysR.KiYs(2) And .chongKumak >= ayR.kbysR.KiYs(4) Then
											.bonKumak = .bonKumak - ayR.Yakkum
										End If
									End If
								ElseIf Trim(ayR.Jy) = "4" Then
									If .chongKumak < ayR.kbysR.KiYs(4) Then
										.bonKumak = .chongKumak
									Else
										.bonKumak = ayR.ABonKumak + (ayR.AIlsu * ayR.kbysR.KiYs(13))
										.bonKumak = .bonKumak - ayR.Yakkum
									End If
								ElseIf Trim(ayR.Jy) = 5 Then
									.bonKumak = .chongKumak * (ayR.kbysR.KiYs(197) / 100)
								End If
							ElseIf Trim(giR.Yuhyung) = "05" Then
								' Yuhyung "05" under the Local path: Jongbl "1" uses KiYs(5)
								' before 20070701, and a Jy-specific sum after that date. For
								' Jongbl "1", Jy values other than "1" and "3" add nothing.
								If Trim(giR.Jongbl) = "1" Then
									If Trim(ayR.Symd) < "20070701" Then
										.bonKumak = .chongKumak * (ayR.kbysR.KiYs(5) / 100)
									Else
										Select Case Trim(ayR.Jy)
											
											Case "1"
												.bonKumak = .bonKumak + (.chongKumak * (ayR.kbysR.KiYs(9) / 100))
											Case "3"
												' Jy "3": CT is charged at KiYs(216), then ABonKumak
												' plus KiYs(215) per AIlsu less Yakkum. npInjKumak
												' costs 5 percent from 20210420 and 10 percent
												' before, and Sanghae "M" clears the total.
												If .CTkumak > 0 Then
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(216) / 100))
												End If
												
												If UCase(ayR.코로나19진단검사여부) <> "Y" Or UCase(ayR.코로나19진단검사여부제외) <> "Y" Then
													.bonKumak = .bonKumak + (ayR.ABonKumak)
													.bonKumak = .bonKumak + (ayR.kbysR.KiYs(215) * ayR.AIlsu)
													.bonKumak = .bonKumak - ayR.Yakkum
												End If
												If .npInjKumak > 0 Then
													If Trim(ayR.Symd) >= "20210420" Then
														.bonKumak = .bonKumak + (.npInjKumak * 0.05)
													Else
														.bonKumak = .bonKumak + (.npInjKumak * 0.1)
													End If
												End If
												If UCase(ayR.Sanghae) = "M" Then
													.bonKumak = 0
												End If
										End Select
										
										If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
											.bonKumak = 0
											.jangKumak = 0
										End If
										
										If .coronaKumak > 0 Then
											.bonKumak = .bonKumak + (.coronaKumak * 0.2)
										End If
									End If
								ElseIf Trim(giR.Jongbl) = "4" Or Trim(giR.Jongbl) = "5" Or Trim(giR.Jongbl) = "6" Then
									' Sw51 "Y" with a trafficKumak keeps that amount out of the
									' KiYs(5) base, so it falls into chungKumak.
									If UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
										.bonKumak = (.chongKumak - .trafficKumak) * (ayR.kbysR.KiYs(5) / 100)
									Else
										.bonKumak = .chongKumak * (ayR.kbysR.KiYs(5) / 100)
									End If
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
									
								ElseIf Trim(giR.Jongbl) = "2" Or Trim(giR.Jongbl) = "7" Then
									' Jongbl "2"/"7": the CT rate depends on the Jy "4" flags, or
									' KiYs(12) for other Jy. Then ABonKumak plus KiYs(6) per
									' AIlsu, less Yakkum, is added.
									If .CTkumak > 0 Then
										If Trim(ayR.Jy) = "4" Then
											If Trim(ayR.Symd) >= "20100101" And UCase(ayR.Sw6) = "S" Then
												.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(110) / 100))
											ElseIf UCase(ayR.Sw44) = "Y" Or UCase(ayR.Sw45) = "Y" Then
												.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
											Else
												.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(197) / 100))
											End If
										Else
											.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(12) / 100))
										End If
									End If
									
									.bonKumak = .bonKumak + (ayR.ABonKumak)
									.bonKumak = .bonKumak + (ayR.kbysR.KiYs(6) * ayR.AIlsu)
									.bonKumak = .bonKumak - ayR.Yakkum
									
									If .npInjKumak > 0 Then
										If Trim(ayR.Symd) >= "20210420" Then
											.bonKumak = .bonKumak + (.npInjKumak * 0.05)
										Else
											.bonKumak = .bonKumak + (.npInjKumak * 0.1)
										End If
									End If
									
									' The zero rules apply in order: Sw28 from 20131001, then
									' swNai 1 from 20190101 (zero) or GajungYN (KiYs(10) of the
									' whole amount). A GajungYN value therefore replaces a Sw28
									' zero.
									If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw28) = "Y" Then
										.bonKumak = 0
									End If
									
									If Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
										.bonKumak = 0
									ElseIf UCase(ayR.GajungYN) = "Y" Then
										.bonKumak = .chongKumak * (ayR.kbysR.KiYs(10) / 100)
									End If
									
									' jangKumak for Jongbl "7" is KiYs(69) percent of KiYs(6) per
									' Ilsu (not AIlsu), follows the same zero and GajungYN rules,
									' and is capped at bonKumak. Example with KiYs(6) 1,000, Ilsu
									' 10 and KiYs(69) 50: jangKumak is 5,000, lowered to bonKumak
									' if that is smaller.
									If Trim(giR.Jongbl) = "7" Then
										If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw28) = "Y" Then
											.jangKumak = 0
										Else
											.jangKumak = ayR.kbysR.KiYs(6) * ayR.Ilsu * (ayR.kbysR.KiYs(69) / 100)
										End If
										If Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
											.jangKumak = 0
										ElseIf UCase(ayR.GajungYN) = "Y" Then
											.jangKumak = .chongKumak * (ayR.kbysR.KiYs(10) / 100)
										End If
										If .bonKumak < .jangKumak Then
											.jangKumak = .bonKumak
										End If
									End If
									
									If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
										.bonKumak = 0
										.jangKumak = 0
									End If
									
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
								End If
							End If
						ElseIf WSREC.CityYn = True Then
							If Trim(giR.Yuhyung) < "05" Then
								If Trim(ayR.Symd) >= "20070801" Then
									
									If .inspectKumak > 0 Then
										.chongKumak = .chongKumak - .inspectKumak
										If .chongKumak <= 0 Then
											GoTo bCal1End
										End If
									End If
									
									If Trim(ayR.Jy) = "1" Then 
										If .CTkumak > 0 Then
											If ayR.swNai >= 1 And ayR.swNai <= 3 Then
												.bonKumak = .CTkumak * ((ayR.kbysR.KiYs(3) * (ayR.kbysR.KiYs(217) / 100)) / 100)
											Else
												.bonKumak = .CTkumak * (ayR.kbysR.KiYs(3) / 100)
											End If
										End If
										
										If ayR.swNai >= 1 And ayR.swNai <= 3 Then
											.bonKumak = .bonKumak + (((.chongKumak - .CTkumak - .psyChongKumak) * ((ayR.kbysR.KiYs(8) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (ayR.kbysR.KiYs(217) / 100))))
										Else
											.bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .psyChongKumak) * (ayR.kbysR.KiYs(8) / 100)) + (.psyChongKumak * 0.2)
										End If

										If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
											.bonKumak = 0
											.jangKumak = 0
										End If
										
										If UCase(ayR.Sw39) = "S" And UCase(ayR.testWorkStatus) = "R" Then
											.bonKumak = 0
											.jangKumak = 0
											If ayR.swNai >= 1 And ayR.swNai <= 3 Then
												.bonKumak = .requestKumak * (0.3 * (ayR.kbysR.KiYs(217) / 100))
											Else
												.bonKumak = .requestKumak * 0.3
											End If
										End If
									ElseIf Trim(ayR.Jy) = "4" Then
										
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak - .resClinicKumak
										End If

										' Example without scaling, with KiYs(3) 30, KiYs(198) 40,
										' KiYs(262) 20 and the other parts zero: chongKumak
										' 100,000 with yeweYakKumak 10,000 and jaeryoKumak 10,000
										' gives 24,000 + 4,000 + 2,000 = 30,000.
										If ayR.swNai >= 1 And ayR.swNai <= 3 Then
											.bonKumak = (.chongKumak - .yeweYakKumak - .jaeryoKumak - .psyChongKumak - .requestKumak) * ((ayR.kbysR.KiYs(3) * (ayR.kbysR.KiYs(217) / 100)) / 100) + (.yeweYakKumak * ((ayR.kbysR.KiYs(198) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.jaeryoKumak * ((ayR.kbysR.KiYs(262) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (ayR.kbysR.KiYs(217) / 100))) + (.requestKumak * (0.3 * (ayR.kbysR.KiYs(217) / 100)))
										Else
											.bonKumak = (.chongKumak - .yeweYakKumak - .jaeryoKumak - .psyChongKumak - .requestKumak) * (ayR.kbysR.KiYs(3) / 100) + (.yeweYakKumak * (ayR.kbysR.KiYs(198) / 100)) + (.jaeryoKumak * (ayR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.2) + (.requestKumak * 0.3)
										End If
										
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak + .resClinicKumak
											.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
										End If
										
									ElseIf Trim(ayR.Jy) = 5 Then
										If Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(110) / 100)
										ElseIf UCase(ayR.Sw6) = "Y" Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(197) / 100)
										ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(68) / 100)
										ElseIf UCase(ayR.Sw44) = "Y" Then
											' Sw44 costs 20 percent here, against 10 percent in
											' the Local path.
											.bonKumak = .chongKumak * (20 / 100)
										ElseIf UCase(ayR.Sw45) = "Y" Then
											If Trim(ayR.Symd) >= "20200101" Then
												.bonKumak = .chongKumak * (5 / 100)
											Else
												.bonKumak = .chongKumak * (10 / 100)
											End If
										ElseIf Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
											' In this list swNai 1 from 20190101 is tested last,
											' while the Local path tests it second, so Sw6, Sw3,
											' Sw44 and Sw45 win over it here.
											.bonKumak = ((.chongKumak - .yeweYakKumak - .psyChongKumak) * (10 / 100)) + (.yeweYakKumak * ((ayR.kbysR.KiYs(198) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.1 * (ayR.kbysR.KiYs(217) / 100)))
										End If
									Else
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak - .resClinicKumak
										End If

										If ayR.swNai >= 1 And ayR.swNai <= 3 Then
											.bonKumak = (.chongKumak - .jaeryoKumak - .psyChongKumak - .requestKumak) * ((ayR.kbysR.KiYs(3) * (ayR.kbysR.KiYs(217) / 100)) / 100) + (.jaeryoKumak * ((ayR.kbysR.KiYs(262) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (ayR.kbysR.KiYs(217) / 100))) + (.requestKumak * (0.3 * (ayR.kbysR.KiYs(217) / 100)))
										Else
											.bonKumak = (.chongKumak - .jaeryoKumak - .psyChongKumak - .requestKumak) * (ayR.kbysR.KiYs(3) / 100) + (.jaeryoKumak * (ayR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.2) + (.requestKumak * 0.3)
										End If
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak + .resClinicKumak
											.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
										End If

										If UCase(ayR.자립준비대상자) = "Y" Then
											.bonKumak = .chongKumak * (14 / 100)
										End If
									End If
bCal1End: 
									If .inspectKumak > 0 Then
										.chongKumak = .chongKumak + .inspectKumak
										.bonKumak = .bonKumak + (.inspectKumak * (ayR.kbysR.KiYs(3) / 100))
									End If
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
								ElseIf Trim(ayR.Jy) = "1" Then
									If .CTkumak > 0 Then
										.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(3) / 100))
									End If
									
									.bonKumak = .bonKumak + ((.chongKumak - .CTkumak) * (ayR.kbysR.KiYs(8) / 100))
								ElseIf Trim(ayR.Jy) = "4" Then
									.bonKumak = (.chongKumak - .yeweYakKumak) * (ayR.kbysR.KiYs(3) / 100)
									.bonKumak = .bonKumak + (.yeweYakKumak * (ayR.kbysR.KiYs(198) / 100))
								ElseIf Trim(ayR.Jy) = 5 Then
									.bonKumak = .chongKumak * (ayR.kbysR.KiYs(197) / 100)
								ElseIf Trim(ayR.Symd) < "20010701" Then
									.bonKumak = (.chongKumak - .jinKumak) * (ayR.kbysR.KiYs(3) / 100)
									.bonKumak = .bonKumak + .jinKumak
								Else
									.bonKumak = .chongKumak * (ayR.kbysR.KiYs(3) / 100)
								End If
							ElseIf Trim(giR.Yuhyung) = "05" Then
								If Trim(giR.Jongbl) = "1" Then
									If Trim(ayR.Symd) < "20070701" Then
										.bonKumak = .chongKumak * (ayR.kbysR.KiYs(5) / 100)
									Else
										Select Case Trim(ayR.Jy)
											Case "1"
												.bonKumak = .chongKumak * (ayR.kbysR.KiYs(9) / 100)
											Case "3"
												If .CTkumak > 0 Then
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(216) / 100))
												End If
												
												If UCase(ayR.코로나19진단검사여부) <> "Y" Or UCase(ayR.코로나19진단검사여부제외) <> "Y" Then
													.bonKumak = .bonKumak + (ayR.ABonKumak)
													.bonKumak = .bonKumak + (ayR.kbysR.KiYs(215) * ayR.AIlsu)
													.bonKumak = .bonKumak - ayR.Yakkum
												End If
												If .npInjKumak > 0 Then
													If Trim(ayR.Symd) >= "20210420" Then
														.bonKumak = .bonKumak + (.npInjKumak * 0.05)
													Else
														.bonKumak = .bonKumak + (.npInjKumak * 0.1)
													End If
												End If
												If UCase(ayR.Sanghae) = "M" Then
													.bonKumak = 0
												End If
											' Jy "4" uses KiYs(67) per AIlsu and is skipped
											' entirely when Tusukyn is "Y".
											Case "4"
												If UCase(ayR.Tusukyn) <> "Y" Then
													.bonKumak = .bonKumak + (ayR.ABonKumak)
													.bonKumak = .bonKumak + (ayR.kbysR.KiYs(67) * ayR.AIlsu)
													.bonKumak = .bonKumak - ayR.Yakkum
													If .npInjKumak > 0 Then
														If Trim(ayR.Symd) >= "20210420" Then
															.bonKumak = .bonKumak + (.npInjKumak * 0.05)
														Else
															.bonKumak = .bonKumak + (.npInjKumak * 0.1)
														End If
													End If
												End If
										End Select
										
										If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
											.bonKumak = 0
											.jangKumak = 0
										End If
										
										If .coronaKumak > 0 Then
											.bonKumak = .bonKumak + (.coronaKumak * 0.2)
										End If
									End If
								ElseIf Trim(giR.Jongbl) = "4" Or Trim(giR.Jongbl) = "5" Or Trim(giR.Jongbl) = "6" Then
									If UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
										.bonKumak = (.chongKumak - .trafficKumak) * (ayR.kbysR.KiYs(5) / 100)
									Else
										.bonKumak = .chongKumak * (ayR.kbysR.KiYs(5) / 100)
									End If
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
								ElseIf Trim(giR.Jongbl) = "2" Or Trim(giR.Jongbl) = "7" Then
									' Jy "3"/"4" use the fixed formula ABonKumak + KiYs(67) per
									' AIlsu − Yakkum, which is skipped for swNai 1 from 20190101.
									' Other Jy values use a percentage of chongKumak less
									' npInjKumak, and npInjKumak is then charged at its own 5 or
									' 10 percent.
									If Trim(ayR.Jy) = "3" Or Trim(ayR.Jy) = "4" Then
										If .CTkumak > 0 Then
											If Trim(ayR.Jy) = "4" Then
												If Trim(ayR.Symd) >= "20100101" And UCase(ayR.Sw6) = "S" Then
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(110) / 100))
												ElseIf UCase(ayR.Sw44) = "Y" Or UCase(ayR.Sw45) = "Y" Then
													.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
												ElseIf Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
													.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
												Else
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(197) / 100))
												End If
											Else
												.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(12) / 100))
											End If
										End If
										
										If Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
										Else
											.bonKumak = .bonKumak + (ayR.ABonKumak)
											.bonKumak = .bonKumak + (ayR.kbysR.KiYs(67) * ayR.AIlsu)
											.bonKumak = .bonKumak - ayR.Yakkum
										End If
										
										If .npInjKumak > 0 Then
											If Trim(ayR.Symd) >= "20210420" Then
												.bonKumak = .bonKumak + (.npInjKumak * 0.05)
											Else
												.bonKumak = .bonKumak + (.npInjKumak * 0.1)
											End If
										End If
										
										If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw28) = "Y" Then
											.bonKumak = 0
										End If
										
									Else
										Select Case Trim(ayR.Jy)
											
											Case "1"
												.bonKumak = .chongKumak * (ayR.kbysR.KiYs(10) / 100)
											Case Else
												' Sw44/Sw45 cost 20 percent here, against 5 percent
												' in the last sibling path.
												If UCase(ayR.Sw44) = "Y" Or UCase(ayR.Sw45) = "Y" Then
													.bonKumak = (.chongKumak - .npInjKumak) * 0.2
												ElseIf Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
													.bonKumak = (.chongKumak - .npInjKumak) * 0.05
												ElseIf UCase(ayR.GajungYN) = "Y" Then
													.bonKumak = .chongKumak * (ayR.kbysR.KiYs(10) / 100)
												ElseIf UCase(ayR.Sw47) = "Y" Then
													.bonKumak = (.chongKumak - .npInjKumak) * 0.05
												ElseIf UCase(ayR.Sw47) = "E" Then
													.bonKumak = (.chongKumak - .npInjKumak) * 0.1
												ElseIf Trim(ayR.Symd) >= "20100101" And UCase(ayR.Sw6) = "S" Then
													If UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
														.bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (ayR.kbysR.KiYs(110) / 100)
													Else
														.bonKumak = (.chongKumak - .npInjKumak) * (ayR.kbysR.KiYs(110) / 100)
													End If
												ElseIf UCase(ayR.Sw6) = "Y" Then
													If UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
														.bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (ayR.kbysR.KiYs(197) / 100)
													Else
														.bonKumak = (.chongKumak - .npInjKumak) * (ayR.kbysR.KiYs(197) / 100)
													End If
												ElseIf UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
													.bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (ayR.kbysR.KiYs(6) / 100)
												Else
													.bonKumak = (.chongKumak - .npInjKumak) * (ayR.kbysR.KiYs(6) / 100)
												End If
												
												If .npInjKumak > 0 Then
													If Trim(ayR.Symd) >= "20210420" Then
														.bonKumak = .bonKumak + (.npInjKumak * 0.05)
													Else
														.bonKumak = .bonKumak + (.npInjKumak * 0.1)
													End If
												End If
										End Select
										
										If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw28) = "Y" Then
											.bonKumak = 0
										End If
									End If
									
									If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
										.bonKumak = 0
										.jangKumak = 0
									End If
									
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
									' Jongbl "7": jangKumak is KiYs(69) percent of the final
									' bonKumak, corona included, and is later subtracted from it.
									' Example with KiYs(69) at 50: bonKumak 8,000 gives jangKumak
									' 4,000, leaving 4,000.
									If Trim(giR.Jongbl) = "7" Then
										.jangKumak = .bonKumak * (ayR.kbysR.KiYs(69) / 100)
									End If
								End If
							End If
						Else
							' Remaining case (Local "M" and not CityYn): its structure matches the
							' CityYn path, but its Jy "2" to "4" rules below differ.
							If Trim(giR.Yuhyung) < "05" Then
								If Trim(ayR.Symd) >= "20070801" Then
									
									If .inspectKumak > 0 Then
										.chongKumak = .chongKumak - .inspectKumak
										If .chongKumak <= 0 Then
											GoTo bCal2End
										End If
									End If
									
									If Trim(ayR.Jy) = "1" Then 
										If .CTkumak > 0 Then
											If ayR.swNai >= 1 And ayR.swNai <= 3 Then
												.bonKumak = .CTkumak * ((ayR.kbysR.KiYs(3) * (ayR.kbysR.KiYs(217) / 100)) / 100)
											Else
												.bonKumak = .CTkumak * (ayR.kbysR.KiYs(3) / 100)
											End If
										End If
										
										If ayR.swNai >= 1 And ayR.swNai <= 3 Then
											.bonKumak = .bonKumak + (((.chongKumak - .CTkumak - .psyChongKumak) * ((ayR.kbysR.KiYs(8) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (ayR.kbysR.KiYs(217) / 100))))
										Else
											.bonKumak = .bonKumak + ((.chongKumak - .CTkumak - .psyChongKumak) * (ayR.kbysR.KiYs(8) / 100)) + (.psyChongKumak * 0.2)
										End If
										
										If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
											.bonKumak = 0
											.jangKumak = 0
										End If
										
										If UCase(ayR.Sw39) = "S" And UCase(ayR.testWorkStatus) = "R" Then
											.bonKumak = 0
											.jangKumak = 0
											If ayR.swNai >= 1 And ayR.swNai <= 3 Then
												.bonKumak = .requestKumak * (0.3 * (ayR.kbysR.KiYs(217) / 100))
											Else
												.bonKumak = .requestKumak * 0.3
											End If
										End If
									ElseIf Trim(ayR.Jy) = "4" Then
										
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak - .resClinicKumak
										End If

										If ayR.swNai >= 1 And ayR.swNai <= 3 Then
											.bonKumak = (.chongKumak - .yeweYakKumak - .jaeryoKumak - .psyChongKumak - .requestKumak) * ((ayR.kbysR.KiYs(3) * (ayR.kbysR.KiYs(217) / 100)) / 100) + (.yeweYakKumak * ((ayR.kbysR.KiYs(198) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.jaeryoKumak * ((ayR.kbysR.KiYs(262) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (ayR.kbysR.KiYs(217) / 100))) + (.requestKumak * (0.3 * (ayR.kbysR.KiYs(217) / 100)))
										Else
											.bonKumak = (.chongKumak - .yeweYakKumak - .jaeryoKumak - .psyChongKumak - .requestKumak) * (ayR.kbysR.KiYs(3) / 100) + (.yeweYakKumak * (ayR.kbysR.KiYs(198) / 100)) + (.jaeryoKumak * (ayR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.2) + (.requestKumak * 0.3)
										End If
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak + .resClinicKumak
											.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
										End If
									ElseIf Trim(ayR.Jy) = 5 Then
										If Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(110) / 100)
										ElseIf UCase(ayR.Sw6) = "Y" Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(197) / 100)
										ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
											.bonKumak = .chongKumak * (ayR.kbysR.KiYs(68) / 100)
										ElseIf UCase(ayR.Sw44) = "Y" Then
											.bonKumak = .chongKumak * (20 / 100)
										ElseIf UCase(ayR.Sw45) = "Y" Then
											If Trim(ayR.Symd) >= "20200101" Then
												.bonKumak = .chongKumak * (5 / 100)
											Else
												.bonKumak = .chongKumak * (10 / 100)
											End If
										ElseIf Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
											.bonKumak = ((.chongKumak - .yeweYakKumak - .psyChongKumak) * (10 / 100)) + (.yeweYakKumak * ((ayR.kbysR.KiYs(198) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.1 * (ayR.kbysR.KiYs(217) / 100)))
										End If
									Else
										
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak - .resClinicKumak
										End If

										If ayR.swNai >= 1 And ayR.swNai <= 3 Then
											.bonKumak = (.chongKumak - .jaeryoKumak - .psyChongKumak - .requestKumak) * ((ayR.kbysR.KiYs(3) * (ayR.kbysR.KiYs(217) / 100)) / 100) + (.jaeryoKumak * ((ayR.kbysR.KiYs(262) * (ayR.kbysR.KiYs(217) / 100)) / 100)) + (.psyChongKumak * (0.2 * (ayR.kbysR.KiYs(217) / 100))) + (.requestKumak * (0.3 * (ayR.kbysR.KiYs(217) / 100)))
										Else
											.bonKumak = (.chongKumak - .jaeryoKumak - .psyChongKumak - .requestKumak) * (ayR.kbysR.KiYs(3) / 100) + (.jaeryoKumak * (ayR.kbysR.KiYs(262) / 100)) + (.psyChongKumak * 0.2) + (.requestKumak * 0.3)
										End If
										If .resClinicKumak > 0 Then
											.chongKumak = .chongKumak + .resClinicKumak
											.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
										End If

										If UCase(ayR.자립준비대상자) = "Y" Then
											.bonKumak = .chongKumak * (14 / 100)
										End If
									End If
bCal2End: 
									If .inspectKumak > 0 Then
										.chongKumak = .chongKumak + .inspectKumak
										.bonKumak = .bonKumak + (.inspectKumak * (ayR.kbysR.KiYs(3) / 100))
									End If
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
								ElseIf Trim(ayR.Jy) = "1" Then
									If .CTkumak > 0 Then
										.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(3) / 100))
									End If
									
									.bonKumak = .bonKumak + ((.chongKumak - .CTkumak) * (ayR.kbysR.KiYs(8) / 100))
								ElseIf Trim(ayR.Jy) = "2" Then
									' Jy "2" charges the whole amount below KiYs(4), where the
									' Local path always uses KiYs(3). Jy "3" here has no
									' below-threshold rule.
									If .chongKumak < ayR.kbysR.KiYs(4) Then
										.bonKumak = .chongKumak
									Else
										.bonKumak = .chongKumak * (ayR.kbysR.KiYs(3) / 100)
									End If
								ElseIf Trim(ayR.Jy) = "3" Then
									.bonKumak = ayR.ABonKumak + (ayR.AIlsu * ayR.kbysR.KiYs(4))
									If .chongKumak <= ayR.kbysR.KiYs(2) And .chongKumak >= ayR.kbysR.KiYs(4) Then
										.bonKumak = .bonKumak - ayR.Yakkum
									End If
								ElseIf Trim(ayR.Jy) = "4" Then
									.bonKumak = (.chongKumak - .yeweYakKumak) * (ayR.kbysR.KiYs(3) / 100)
									.bonKumak = .bonKumak + (.yeweYakKumak * (ayR.kbysR.KiYs(198) / 100))
								ElseIf Trim(ayR.Jy) = 5 Then
									.bonKumak = .chongKumak * (ayR.kbysR.KiYs(197) / 100)
								End If
							ElseIf Trim(giR.Yuhyung) = "05" Then
								If Trim(giR.Jongbl) = "1" Then
									If Trim(ayR.Symd) < "20070701" Then
										.bonKumak = .chongKumak * (ayR.kbysR.KiYs(5) / 100)
									Else
										Select Case Trim(ayR.Jy)
											
											Case "1"
												.bonKumak = .bonKumak + (.chongKumak * (ayR.kbysR.KiYs(9) / 100))
											Case "3"
												If .CTkumak > 0 Then
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(216) / 100))
												End If
												
												If UCase(ayR.코로나19진단검사여부) <> "Y" Or UCase(ayR.코로나19진단검사여부제외) <> "Y" Then
													.bonKumak = .bonKumak + (ayR.ABonKumak)
													.bonKumak = .bonKumak + (ayR.kbysR.KiYs(215) * ayR.AIlsu)
													.bonKumak = .bonKumak - ayR.Yakkum
												End If
												If .npInjKumak > 0 Then
													If Trim(ayR.Symd) >= "20210420" Then
														.bonKumak = .bonKumak + (.npInjKumak * 0.05)
													Else
														.bonKumak = .bonKumak + (.npInjKumak * 0.1)
													End If
												End If
												If UCase(ayR.Sanghae) = "M" Then
													.bonKumak = 0
												End If
											Case "4"
												If UCase(ayR.Tusukyn) <> "Y" Then
													.bonKumak = .bonKumak + (ayR.ABonKumak)
													.bonKumak = .bonKumak + (ayR.kbysR.KiYs(67) * ayR.AIlsu)
													.bonKumak = .bonKumak - ayR.Yakkum
													If .npInjKumak > 0 Then
														If Trim(ayR.Symd) >= "20210420" Then
															.bonKumak = .bonKumak + (.npInjKumak * 0.05)
														Else
															.bonKumak = .bonKumak + (.npInjKumak * 0.1)
														End If
													End If
												End If
										End Select
										
										If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
											.bonKumak = 0
											.jangKumak = 0
										End If
										
										If .coronaKumak > 0 Then
											.bonKumak = .bonKumak + (.coronaKumak * 0.2)
										End If
									End If
								ElseIf Trim(giR.Jongbl) = "4" Or Trim(giR.Jongbl) = "5" Or Trim(giR.Jongbl) = "6" Then
									If UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
										.bonKumak = (.chongKumak - .trafficKumak) * (ayR.kbysR.KiYs(5) / 100)
									Else
										.bonKumak = .chongKumak * (ayR.kbysR.KiYs(5) / 100)
									End If
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
								ElseIf Trim(giR.Jongbl) = "2" Or Trim(giR.Jongbl) = "7" Then
									If Trim(ayR.Jy) = "3" Or Trim(ayR.Jy) = "4" Then
										If .CTkumak > 0 Then
											If Trim(ayR.Jy) = "4" Then
												If Trim(ayR.Symd) >= "20100101" And UCase(ayR.Sw6) = "S" Then
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(110) / 100))
												ElseIf UCase(ayR.Sw44) = "Y" Or UCase(ayR.Sw45) = "Y" Then
													.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
												ElseIf (Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1) Then
													.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
												Else
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(197) / 100))
												End If
											Else
												.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(12) / 100))
											End If
										End If
										
										If Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
										Else
											.bonKumak = .bonKumak + (ayR.ABonKumak)
											.bonKumak = .bonKumak + (ayR.kbysR.KiYs(67) * ayR.AIlsu)
											.bonKumak = .bonKumak - ayR.Yakkum
										End If
										
										If .npInjKumak > 0 Then
											If Trim(ayR.Symd) >= "20210420" Then
												.bonKumak = .bonKumak + (.npInjKumak * 0.05)
											Else
												.bonKumak = .bonKumak + (.npInjKumak * 0.1)
											End If
										End If
										
										If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw28) = "Y" Then
											.bonKumak = 0
										End If
									Else
										Select Case Trim(ayR.Jy)
											Case "1"
												.bonKumak = .chongKumak * (ayR.kbysR.KiYs(10) / 100)
											Case Else
												If UCase(ayR.Sw44) = "Y" Or UCase(ayR.Sw45) = "Y" Then
													.bonKumak = (.chongKumak - .npInjKumak) * 0.05
												ElseIf Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
													' Unlike its neighbours, this rule adds to bonKumak,
													' so an incoming value is kept.
													.bonKumak = .bonKumak + ((.chongKumak - .npInjKumak) * 0.05)
												ElseIf UCase(ayR.GajungYN) = "Y" Then
													.bonKumak = .chongKumak * (ayR.kbysR.KiYs(10) / 100)
												ElseIf UCase(ayR.Sw47) = "Y" Then
													.bonKumak = (.chongKumak - .npInjKumak) * 0.05
												ElseIf UCase(ayR.Sw47) = "E" Then
													.bonKumak = (.chongKumak - .npInjKumak) * 0.1
												ElseIf Trim(ayR.Symd) >= "20100101" And UCase(ayR.Sw6) = "S" Then
													If UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
														.bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (ayR.kbysR.KiYs(110) / 100)
													Else
														.bonKumak = (.chongKumak - .npInjKumak) * (ayR.kbysR.KiYs(110) / 100)
													End If
												ElseIf UCase(ayR.Sw6) = "Y" Then
													If UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
														.bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (ayR.kbysR.KiYs(197) / 100)
													Else
														.bonKumak = (.chongKumak - .npInjKumak) * (ayR.kbysR.KiYs(197) / 100)
													End If
												ElseIf UCase(ayR.Sw51) = "Y" And .trafficKumak > 0 Then
													.bonKumak = (.chongKumak - .npInjKumak - .trafficKumak) * (ayR.kbysR.KiYs(6) / 100)
												Else
													.bonKumak = (.chongKumak - .npInjKumak) * (ayR.kbysR.KiYs(6) / 100)
												End If
												
												If .npInjKumak > 0 Then
													If Trim(ayR.Symd) >= "20210420" Then
														.bonKumak = .bonKumak + (.npInjKumak * 0.05)
													Else
														.bonKumak = .bonKumak + (.npInjKumak * 0.1)
													End If
												End If
										End Select
										
										If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw28) = "Y" Then
											.bonKumak = 0
										End If
									End If
									
									If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
										.bonKumak = 0
										.jangKumak = 0
									End If
									
									If .coronaKumak > 0 Then
										.bonKumak = .bonKumak + (.coronaKumak * 0.2)
									End If
									
									If Trim(giR.Jongbl) = "7" Then
										.jangKumak = .bonKumak * (ayR.kbysR.KiYs(69) / 100)
									End If
								End If
							End If
						End If
					End If
					
					' hp and hpv return to chongKumak for every Yuhyung, but only Yuhyung "04" is
					' charged 10 percent (hpBonKumak, hpvBonKumak); otherwise they fall into
					' chungKumak. Example: hpChongKumak 30,000 under "04" adds 3,000.
					If .hpChongKumak > 0 Then
						.chongKumak = .chongKumak + .hpChongKumak
						If Trim(giR.Yuhyung) = "04" Then
							.hpBonKumak = .hpChongKumak * 0.1
							.bonKumak = .bonKumak + .hpBonKumak
						End If
					End If
					If .hpvChongKumak > 0 Then
						.chongKumak = .chongKumak + .hpvChongKumak
						If Trim(giR.Yuhyung) = "04" Then
							.hpvBonKumak = .hpvChongKumak * 0.1
							.bonKumak = .bonKumak + .hpvBonKumak
						End If
					End If
					
					' The houseChongKumak share depends on Symd. From 20241129, "05" with Jongbl
					' 1/2/7 pays 5 percent, and "04" pays 15 percent for 일차의료방문진료특정대상자, else 30.
					' Earlier, "05" Jongbl 1 pays 5 percent and Jongbl 2/7 pay 10, while "04" pays
					' 30. Jongbl "7" copies the amount into jangKumak. Other combinations add
					' nothing, so house falls into chungKumak.
					If .houseChongKumak > 0 Then
						.chongKumak = .chongKumak + .houseChongKumak
						If Trim(ayR.Symd) >= "20241129" Then
							Select Case Trim(giR.Yuhyung)
								Case "05"
									Select Case Trim(giR.Jongbl)
										Case "1", "2", "7"
											.houseBonKumak = .houseChongKumak * (5 / 100)
											.bonKumak = .bonKumak + .houseBonKumak
											If Trim(giR.Jongbl) = "7" Then
												.jangKumak = .jangKumak + .houseBonKumak
											End If
									End Select
								Case "04"
									If UCase(ayR.일차의료방문진료특정대상자) = "Y" Then
										.houseBonKumak = .houseChongKumak * 0.15
										.bonKumak = .bonKumak + .houseBonKumak
									Else
										.houseBonKumak = .houseChongKumak * 0.3
										.bonKumak = .bonKumak + .houseBonKumak
									End If
							End Select
						Else
							Select Case Trim(giR.Yuhyung)
								Case "05"
									Select Case Trim(giR.Jongbl)
										Case "1"
											.houseBonKumak = .houseChongKumak * (5 / 100)
											.bonKumak = .bonKumak + .houseBonKumak
										Case "2", "7"
											.houseBonKumak = .houseChongKumak * (10 / 100)
											.bonKumak = .bonKumak + .houseBonKumak
											If Trim(giR.Jongbl) = "7" Then
												.jangKumak = .jangKumak + .houseBonKumak
											End If
									End Select
								Case "04"
									.houseBonKumak = .houseChongKumak * 0.3
									.bonKumak = .bonKumak + .houseBonKumak
							End Select
						End If
					End If
				End If
				
				' This restores tejangKumak and coronaKumak for both Weibgu paths. Neither is
				' charged here; corona's share was added inside each branch.
				.chongKumak = .chongKumak + .tejangKumak
				If .coronaKumak > 0 Then
					.chongKumak = .chongKumak + .coronaKumak
				End If
				
			End If
			
			' hideTuberKumak and exceptionKumak return for every path, including the zero-amount
			' branch, and carry no share.
			If .hideTuberKumak > 0 Then
				.chongKumak = .chongKumak + .hideTuberKumak
			End If
			
			If .exceptionKumak > 0 Then
				.chongKumak = .chongKumak + .exceptionKumak
			End If
			
			' covidInjKumak returns only for Yuhyung "04", at 10 percent. Example: 20,000 adds
			' 2,000.
			If .covidInjKumak > 0 And Trim(giR.Yuhyung) = "04" Then
				.chongKumak = .chongKumak + .covidInjKumak
				.bonKumak = .bonKumak + (.covidInjKumak * 0.1)
			End If
			
			' The six carved-out amounts return together. Here only op (20 percent) and the ms
			' part above msChongKumakEx (10 percent, with chronicTestWork "Y") are charged, and
			' both need Yuhyung "04" with Gongsangchk sorting below "1", which a blank or "0"
			' does. Example: op 50,000 adds 10,000, and ms 30,000 with msEx 10,000 adds 2,000.
			.chongKumak = .chongKumak + .opChongKumak + .msChongKumak + .laChongKumak + .chunaChongKumak + .shChongKumak + .counselKumak
			If .opChongKumak > 0 And Trim(giR.Yuhyung) = "04" And Trim(giR.Gongsangchk) < "1" Then
				.bonKumak = .bonKumak + (.opChongKumak * 0.2)
			End If
			If UCase(ayR.chronicTestWork) = "Y" And (.msChongKumak - .msChongKumakEx) > 0 And Trim(giR.Yuhyung) = "04" And Trim(giR.Gongsangchk) < "1" Then
				.bonKumak = .bonKumak + ((.msChongKumak - .msChongKumakEx) * 0.1)
			End If
			
			' Weibgu "2", Yuhyung "05", from 20140901 with Sw31 "Y", clears bonKumak before
			' covMedBonKumak and chunaBonKumak are added.
			If Trim(giR.Weibgu) = "2" And Trim(giR.Yuhyung) = "05" And Trim(ayR.Symd) >= "20140901" And UCase(ayR.Sw31) = "Y" Then
				.bonKumak = 0
			End If
			
			If .covMedChongKumak > 0 Then
				.chongKumak = .chongKumak + .covMedChongKumak
				.bonKumak = .bonKumak + .covMedBonKumak
			End If
			
			' Yuhyung "07"/"08" clear everything accumulated so far, and "07" from dbYm 201307
			' uses jhBonKumak instead. For Weibgu "1" with dbGubun K or S, yulAek is "0" only when
			' Sw5 is "Y" and dbYh is not "H".
			If Trim(giR.Yuhyung) = "07" Or Trim(giR.Yuhyung) = "08" Then 
				.bonKumak = 0
				If Trim(giR.Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307" Then
					.bonKumak = .jhBonKumak
				End If
				
				If Trim(giR.Weibgu) = "1" And (UCase(odeR.dbGubun) = "K" Or UCase(odeR.dbGubun) = "S") Then
					If UCase(ayR.Sw5) = "Y" And UCase(odeR.dbYh) <> "H" Then
						giR.yulAek = "0"
					Else
						giR.yulAek = "9"
					End If
				End If
			End If

			' "06"/"09" charge the whole restored chongKumak. chunaBonKumak is still added after
			' this, and jangKumak is subtracted.
			If Trim(giR.Yuhyung) = "06" Or Trim(giR.Yuhyung) = "09" Then
				.bonKumak = .chongKumak
			End If
			
			' bonKumak becomes net of jangKumak here, and chungKumak below also takes jangKumak
			' off the total. Example: chongKumak 100,000, bonKumak 30,000 and jangKumak 10,000
			' give bonKumak 20,000 and chungKumak 70,000.
			.bonKumak = .bonKumak + .chunaBonKumak
			.bonKumak = .bonKumak - .jangKumak
			
			' VB's And binds tighter than Or, so the test reads (Local not "M" and Symd from
			' 20070801) or (Local "M" and Symd from 20090701). Only then, for Yuhyung "04" with
			' Weibgu "2", is RoundD called with 2 rather than 1.
			If Trim(giR.Yuhyung) = "04" And Trim(giR.Weibgu) = "2" And (UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20070801" Or UCase(wSrec.Local) = "M" And Trim(ayR.Symd) >= "20090701") Then
				.bonKumak = RoundD(.bonKumak, 2, True, "-")
			Else
				.bonKumak = RoundD(.bonKumak, 1, True, "-")
			End If
			
			.jangKumak = RoundD(.jangKumak, 1, True, "-")
			
			.chungKumak = RoundD(.chongKumak - .bonKumak - .jangKumak, 1, True, "-")
			
			' giR.bohunKumak and bhbonKumak are reset, so only the Gongsangchk paths that compute
			' them leave a nonzero value.
			giR.drugMargin = RoundD(.drugMargin, 1, True, "-")
			giR.bohunKumak = 0
			giR.bhbonKumak = 0
			' Gongsangchk "4" is tested before Yuhyung. giR.chongKumak adds aChong, bChong,
			' drugMargin and achongKumak. With Sw25 "Y", chungKumak takes what is outside
			' bonKumak, then bonKumak and the aChong+bChong sum are cut to KiYs(265) percent, and
			' giR.bChung receives the remainder.
			If Trim(giR.Gongsangchk) = "4" Then
				giR.chongKumak = giR.aChong + giR.bChong + .chongKumak + giR.drugMargin + giR.achongKumak
				giR.chongKumak = RoundD(giR.chongKumak, 1, True, "-")
				If UCase(ayR.Sw25) = "Y" Then
					.chungKumak = .chongKumak - .bonKumak
					If Trim(giR.Weibgu) = "2" And Trim(giR.Yuhyung) = "04" Then
						giR.bhbonKumak = RoundD((giR.aChong + giR.bChong) * (ayR.kbysR.KiYs(265) / 100), 2, True, "-")
						.bonKumak = RoundD(.bonKumak * (ayR.kbysR.KiYs(265) / 100), 2, True, "-")
					Else
						giR.bhbonKumak = RoundD((giR.aChong + giR.bChong) * (ayR.kbysR.KiYs(265) / 100), 1, True, "-")
						.bonKumak = RoundD(.bonKumak * (ayR.kbysR.KiYs(265) / 100), 1, True, "-")
					End If
					' Example with KiYs(265) at 30 and the giR add-ons and jangKumak all zero:
					' chongKumak 100,000 and bonKumak 20,000 give chungKumak 80,000, bonKumak
					' 6,000 and giR.bChung 14,000.
					giR.bChung = giR.chongKumak - .bonKumak - .chungKumak - .jangKumak - giR.bhbonKumak - giR.drugMargin - giR.achongKumak
					' giR.pBonKumak moves to pbChungKumak and is then split: KiYs(265) percent
					' goes back to pBonKumak and the rest stays in pbChungKumak. Example with
					' KiYs(265) at 30: 10,000 becomes 3,000 and 7,000.
					giR.pbChungKumak = giR.pBonKumak
					giR.pBonKumak = RoundD(giR.pbChungKumak * (ayR.kbysR.KiYs(265) / 100), 1, True, "-")
					giR.pbChungKumak = RoundD(giR.pbChungKumak - giR.pBonKumak, 1, True, "-")
				Else
					' Without Sw25, chungKumak is computed before bonKumak is zeroed, so the
					' former bonKumak ends up in giR.bChung, and pBonKumak moves wholly to
					' pbChungKumak.
					.chungKumak = .chongKumak - .bonKumak - .jangKumak
					.chungKumak = RoundD(.chungKumak, 1, True, "-")
					.bonKumak = 0
					.chungKumak = RoundD(.chungKumak, 1, True, "-")
					 
					giR.bChung = giR.chongKumak - .bonKumak - .chungKumak - .jangKumak - giR.drugMargin - giR.achongKumak
					giR.pbChungKumak = giR.pBonKumak
					giR.pBonKumak = 0
				End If
				
			ElseIf Trim(giR.Yuhyung) = "04" Then
				' Gongsangchk "1", "8" or "9" clear bonKumak, and the whole chongKumak becomes
				' chungKumak.
				If Trim(giR.Gongsangchk) = "1" Or Trim(giR.Gongsangchk) = "8" Or Trim(giR.Gongsangchk) = "9" Then
					
					giR.chongKumak = .chongKumak + giR.drugMargin + giR.achongKumak
					giR.chongKumak = RoundD(giR.chongKumak, 1, True, "-")
					.bonKumak = 0
					.chungKumak = .chongKumak
					
				ElseIf Trim(giR.Gongsangchk) = "7" Then 
					
					' Gongsangchk "7": the share base excludes tejangKumak and chunaChongKumak,
					' which are put back afterwards. With Sw25 "Y", bonKumak is KiYs(265) percent
					' of that base and chungKumak is zero. Otherwise both are zero and everything
					' but achongKumak goes to giR.bChung. pChongKumak is split the same way.
					giR.chongKumak = giR.aChong + giR.bChong + .chongKumak + giR.drugMargin + giR.achongKumak
					giR.chongKumak = RoundD(giR.chongKumak, 1, True, "-")
					.chongKumak = .chongKumak - .tejangKumak
					If .chunaChongKumak > 0 Then
						.chongKumak = .chongKumak - .chunaChongKumak
					End If
					If UCase(ayR.Sw25) = "Y" Then
						.chungKumak = 0
						If Trim(giR.Weibgu) = "2" And Trim(giR.Yuhyung) = "04" Then
							giR.bhbonKumak = RoundD((giR.aChong + giR.bChong) * (ayR.kbysR.KiYs(265) / 100), 2, True, "-")
							.bonKumak = RoundD(.chongKumak * (ayR.kbysR.KiYs(265) / 100), 2, True, "-")
						Else
							giR.bhbonKumak = RoundD((giR.aChong + giR.bChong) * (ayR.kbysR.KiYs(265) / 100), 1, True, "-")
							.bonKumak = RoundD(.chongKumak * (ayR.kbysR.KiYs(265) / 100), 1, True, "-")
						End If
						giR.bChung = giR.chongKumak - .bonKumak - .chungKumak - .jangKumak - giR.bhbonKumak - giR.drugMargin - giR.achongKumak
						giR.pBonKumak = RoundD(giR.pChongKumak * (ayR.kbysR.KiYs(265) / 100), 1, True, "-")
						giR.pbChungKumak = RoundD(giR.pChongKumak - giR.pBonKumak, 1, True, "-")
						giR.pChungKumak = 0
					Else
						.bonKumak = 0
						.chungKumak = 0
						giR.bChung = giR.chongKumak - .bonKumak - .chungKumak - giR.achongKumak
						giR.pBonKumak = 0
						giR.pChungKumak = 0
						giR.pbChungKumak = giR.pChongKumak
					End If
					.chongKumak = .chongKumak + .tejangKumak
					If .chunaChongKumak > 0 Then
						.chongKumak = .chongKumak + .chunaChongKumak
					End If
				ElseIf UCase(giR.Gongsangchk) = "C" Then
					
					' Gongsangchk "C" recomputes from the restored total. covidInj, corona, tejang
					' and chuna leave chongKumak again and return afterwards with covidBonKumak,
					' 20 percent and chunaBonKumak. The earlier bonKumak is replaced, not kept.
					giR.chongKumak = .chongKumak + giR.drugMargin + giR.achongKumak
					giR.chongKumak = RoundD(giR.chongKumak, 1, True, "-")
					
					If .covidInjKumak > 0 Then
						.chongKumak = .chongKumak - .covidInjKumak
					End If
					
					If .coronaKumak > 0 Then
						.chongKumak = .chongKumak - .coronaKumak
					End If
					
					.chongKumak = .chongKumak - .tejangKumak
					If .chunaChongKumak > 0 Then
						.chongKumak = .chongKumak - .chunaChongKumak
					End If
					
					If Trim(giR.Weibgu) = "1" Then
						
						If Trim(odeR.dbYm) >= "201907" And UCase(wksRec(CInt(giR.Saup)).kSetup10) = "M" And UCase(wksRec(CInt(giR.Saup)).kSetup4) <> "Y" Then
							.chongKumak = .chongKumak - .ibwonRoomChongKumak
						End If
						
						' Weibgu "1" under "C": only Sw30 "Y"/"S" charge the non-Sikdae part, at
						' KiYs(273)/KiYs(280). boSikdae always costs KiYs(8).
						If UCase(ayR.Sw30) = "Y" Then
							.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(273) / 100) + (.boSikdae * (ayR.kbysR.KiYs(8) / 100))
						ElseIf UCase(ayR.Sw30) = "S" Then
							.bonKumak = (.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(280) / 100) + (.boSikdae * (ayR.kbysR.KiYs(8) / 100))
						Else
							.bonKumak = .boSikdae * (ayR.kbysR.KiYs(8) / 100)
						End If
						
						.drgSikdaeBon = .boSikdae * (ayR.kbysR.KiYs(8) / 100)
						If Trim(odeR.dbYm) >= "201907" And UCase(wksRec(CInt(giR.Saup)).kSetup10) = "M" And UCase(wksRec(CInt(giR.Saup)).kSetup4) <> "Y" Then
							.chongKumak = .chongKumak + .ibwonRoomChongKumak
							.bonKumak = .bonKumak + .ibwonRoomBonKumak
						End If				
					Else
						' Other Weibgu under "C": only inspectKumak (KiYs(3)), houseChongKumak (5
						' percent) and diffBonKumak are charged, while those amounts stay inside
						' chongKumak.
						.bonKumak = 0
						
						If .inspectKumak > 0 Then
							.bonKumak = .bonKumak + (.inspectKumak * (ayR.kbysR.KiYs(3) / 100))
						End If

						If .houseChongKumak > 0 Then
							.bonKumak = .bonKumak + .houseChongKumak * 0.05
						End If

						If .diffChongKumak > 0 Then
							.bonKumak = .bonKumak + .diffBonKumak 
						End If
					
					End If						
					
					If .chunaChongKumak > 0 Then
						.chongKumak = .chongKumak + .chunaChongKumak
					End If

					.bonKumak = .bonKumak + .chunaBonKumak
					
					If .covidInjKumak > 0 Then
						.chongKumak = .chongKumak + .covidInjKumak
						.bonKumak = .bonKumak + .covidBonKumak
					End If
					
					If .coronaKumak > 0 Then
						.chongKumak = .chongKumak + .coronaKumak
						.bonKumak = .bonKumak + (.coronaKumak * 0.2)
					End If
					
					' bonKumak is rounded before tejangKumak returns, and chungKumak takes the
					' rest of the total; jangKumak is not subtracted on this path.
					.bonKumak = RoundD(.bonKumak, 1, True, "-")
					.chongKumak = .chongKumak + .tejangKumak
					.chungKumak = .chongKumak - .bonKumak
					.chungKumak = RoundD(.chungKumak, 1, True, "-")
					
					' Sw13 "Y" or "S" passes the computed amounts to 보훈감면환자계산. Afterwards
					' giR.bohunKumak takes .exemptKumak, and Etc21 is "1" or "0" from ayR.보훈감면환자.
					' Bohun and bohunNO come from wjR.
					If UCase(ayR.Sw13) = "Y" Or UCase(ayR.Sw13) = "S" Then
						
						clsCalcModule.보훈감면환자계산(ayR.Sw13, ayR.보훈감면환자, .bonKumak, .hyBonKumak, .covidBonKumak, .jiwonKumak, giR.bChung, .pBonKumak, .pBChungKumak, .exemptKumak, True)
						If UCase(ayR.보훈감면환자) = "Y" Then
							giR.Etc21 = "1"
						Else
							giR.Etc21 = "0"
						End If

						giR.Bohun = Trim(wjR.Wj12)
						giR.bohunNO = Trim(wjR.Wj13)
						giR.bohunKumak = .exemptKumak
					End If

					
				ElseIf Trim(ayR.Symd) >= "20090401" And (UCase(giR.Gongsangchk) = "E" Or UCase(giR.Gongsangchk) = "F") Then
					giR.chongKumak = .chongKumak + giR.drugMargin + giR.achongKumak
					giR.chongKumak = RoundD(giR.chongKumak, 1, True, "-")
					.bonKumak = 0
					.jangKumak = 0
					.chongKumak = .chongKumak - .chunaChongKumak
					' If removing chunaChongKumak leaves nothing, the rate work is skipped and
					' only the add-back lines after it run.
					If .chongKumak > 0 Then
						.chongKumak = .chongKumak - .tejangKumak
						
						If .coronaKumak > 0 Then
							.chongKumak = .chongKumak - .coronaKumak
						End If
						
						If .hideTuberKumak > 0 Then
							.chongKumak = .chongKumak - .hideTuberKumak
						End If
						
						If .exceptionKumak > 0 Then
							.chongKumak = .chongKumak - .exceptionKumak
						End If
						
						If .covidInjKumak > 0 Then
							.chongKumak = .chongKumak - .covidInjKumak
						End If
						
						If .covMedChongKumak > 0 Then 
							.chongKumak = .chongKumak - .covMedChongKumak
						End If
						
						' Weibgu "1" under "E"/"F": satJinchal and ibwonRoom leave the base under
						' the same tests as the main Weibgu "1" branch and return after the rates.
						If Trim(giR.Weibgu) = "1" Then
							
							If UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20131001" Then
								If .satJinchal > 0 Then
									.chongKumak = .chongKumak - .satJinchal
								End If
							End If
							
							If Trim(odeR.dbYm) >= "201907" And UCase(wksRec(CInt(giR.Saup)).kSetup10) = "M" And UCase(wksRec(CInt(giR.Saup)).kSetup4) <> "Y" Then
								.chongKumak = .chongKumak - .ibwonRoomChongKumak
							End If
							
							' Jy "1" charges only boSikdae, and the test-work combinations clear
							' it.
							If Trim(ayR.Jy) = "1" Then
								.bonKumak = .boSikdae * (ayR.kbysR.KiYs(8) / 100)
								
								If (UCase(ayR.Sw38) = "S" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.opTestWork) = "Y" And UCase(ayR.testWorkStatus) = "Y") Or (UCase(ayR.Sw52) = "Y" And UCase(ayR.testWorkStatus) = "Y") Then
									.bonKumak = 0
									.jangKumak = 0
								End If
								
							ElseIf UCase(ayR.Sw37) = "Y" Then
								.bonKumak = .boSikdae * (ayR.kbysR.KiYs(8) / 100)
								If Trim(ayR.Symd) < "20250101" Then
									If UCase(giR.Gongsangchk) = "E" Then
										.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(275) / 100))
									Else
										.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(275) / 100))
									End If
								End If
								
							ElseIf UCase(ayR.highRiskPregnant) = "Y" Then
								If UCase(giR.Gongsangchk) = "E" Then
									If Trim(ayR.Symd) >= "20170101" Then
										.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * 0.05)
									Else
										.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * 0.1)
									End If
								Else
									If Trim(ayR.Symd) >= "20170101" Then
										.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * 0.05)
									Else
										.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * 0.1)
									End If
								End If
							ElseIf UCase(ayR.Sw30) = "Y" Then
								.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(274) / 100)) + (.boSikdae * (ayR.kbysR.KiYs(8) / 100))
								.jangKumak = 0
							ElseIf UCase(ayR.Sw30) = "S" Then
								.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(281) / 100)) + (.boSikdae * (ayR.kbysR.KiYs(8) / 100))
								.jangKumak = 0
							ElseIf (Trim(ayR.Jy) = "5" Or UCase(ayR.Sw6) = "Y" Or UCase(ayR.Sw6) = "S" Or UCase(ayR.Sw3) = "S" ) Then
								.bonKumak = .boSikdae * (ayR.kbysR.KiYs(8) / 100)
								
								If UCase(ayR.Sw9) = "S" Then
									Select Case UCase(ayR.Sw8)
										
										Case "F019"
										Case "F020"
											If UCase(giR.Gongsangchk) = "E" Then
												.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * 0.03)
											Else
												.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * 0.03)
											End If
									End Select
								ElseIf Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
									If UCase(giR.Gongsangchk) = "E" Then
										.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(110) / 100))
									Else
										.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(110) / 100))
									End If
								ElseIf Trim(ayR.It9) = "1" Then
									If UCase(giR.Gongsangchk) = "E" Then
										If Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
											.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(68) / 100))
										Else
											.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(250) / 100))
										End If						
									Else
										If Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
											.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(68) / 100))
										Else
											.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(250) / 100))
										End If	
									End If
								Else
									If UCase(giR.Gongsangchk) = "E" Then
										If UCase(ayR.Sw6) = "Y" Then
											.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(197) / 100))
										ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
											' Sw8 codes V800, V801, V810 and V811 take a fixed 5
											' percent instead of KiYs(68).
											Select Case UCase(ayR.Sw8)
												Case "V800", "V801", "V810", "V811"
													.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (5 / 100))				
												Case Else
													.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(68) / 100))
											End Select
										End If						
									Else
										If UCase(ayR.Sw6) = "Y" Then
											.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(197) / 100))
										ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
											Select Case UCase(ayR.Sw8)
												Case "V800", "V801", "V810", "V811"
													.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (5 / 100))				
												Case Else
													.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(68) / 100))
											End Select
										End If	
									End If
								End If
							Else
								
								If Trim(ayR.It9) = "1" Then
									.bonKumak = .boSikdae * (ayR.kbysR.KiYs(8) / 100)
									
									If UCase(giR.Gongsangchk) = "E" Then
										.bonKumak = .bonKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(250) / 100))
									Else
										.jangKumak = .jangKumak + ((.chongKumak - .Sikdae) * (ayR.kbysR.KiYs(250) / 100))
									End If						
								Else
									' isolationRoomKumak is charged 5 percent and kept out of the
									' KiYs(199) base. Example with KiYs(199) at 20: chongKumak
									' 300,000, Sikdae 50,000 and isolationRoomKumak 50,000 give
									' 2,500 + 40,000 = 42,500, plus the boSikdae share.
									.bonKumak = .boSikdae * (ayR.kbysR.KiYs(8) / 100)
									If UCase(giR.Gongsangchk) = "E" Then
										.bonKumak = .bonKumak + .isolationRoomKumak * 0.05 + ((.chongKumak - .Sikdae - .isolationRoomKumak) * (ayR.kbysR.KiYs(199) / 100))
									Else
										.jangKumak = .jangKumak + .isolationRoomKumak * 0.05 + ((.chongKumak - .Sikdae - .isolationRoomKumak) * (ayR.kbysR.KiYs(199) / 100))
									End If
								End If
								
							End If
							.drgSikdaeBon = .boSikdae * (ayR.kbysR.KiYs(8) / 100)
							
							If UCase(wSrec.Local) <> "M" And Trim(ayR.Symd) >= "20131001" Then
								If .satJinchal > 0 Then
									.chongKumak = .chongKumak + .satJinchal
								End If
							End If						
							
							If Trim(odeR.dbYm) >= "201907" And UCase(wksRec(CInt(giR.Saup)).kSetup10) = "M" And UCase(wksRec(CInt(giR.Saup)).kSetup4) <> "Y" Then
								.chongKumak = .chongKumak + .ibwonRoomChongKumak
								.bonKumak = .bonKumak + .ibwonRoomBonKumak
							End If
							
							If .covidInjKumak > 0 Then
								.chongKumak = .chongKumak + .covidInjKumak
								.bonKumak = .bonKumak + (.covidInjKumak * 0.1)
							End If
							
							If UCase(giR.Gongsangchk) = "E" Then
								
								If .coronaKumak > 0 Then
									.bonKumak = .bonKumak + (.coronaKumak * 0.2)
								End If
							Else
								If .coronaKumak > 0 Then
									.jangKumak = .jangKumak + (.coronaKumak * 0.2)
								End If
							End If
							
							' Unlike the main Weibgu "1" branch, this yulAek rule does not check
							' dbYh.
							Select Case UCase(odeR.dbGubun)
								
								Case "L", "M", "U"
									If UCase(ayR.Sw5) = "Y" Then
										giR.yulAek = "0"
									Else
										giR.yulAek = "9"
									End If
								Case Else
							End Select
							
						Else
							' Other Weibgu under "E"/"F": op, ms, la, hp, hpv and house leave the
							' base, and all return after bCal3End.
							.chongKumak = .chongKumak - .opChongKumak - .msChongKumak - .laChongKumak
							
							If .hpChongKumak > 0 Then
								.chongKumak = .chongKumak - .hpChongKumak
							End If
							If .hpvChongKumak > 0 Then
								.chongKumak = .chongKumak - .hpvChongKumak
							End If
							If .houseChongKumak > 0 Then
								.chongKumak = .chongKumak - .houseChongKumak
							End If
							
							' With nothing left and no corona, no share is computed, and the
							' add-backs after bCal3End still run.
							If .chongKumak <= 0 And .coronaKumak = 0 Then
								
								If .coronaKumak > 0 Then
									.bonKumak = .coronaKumak * 0.2
									If UCase(giR.Gongsangchk) = "F" Then
										.jangKumak = .coronaKumak * 0.2
									End If
									If Trim(giR.yulAek) = "0" Then
										giR.yulAek = "9"
									End If
								End If
							Else
								' If removing inspectKumak empties the base, the jump skips every
								' rate rule, and inspectKumak returns at KiYs(3) after bCal3End.
								If .inspectKumak > 0 Then
									.chongKumak = .chongKumak - .inspectKumak
									If .chongKumak <= 0 Then
										GoTo bCal3End
									End If
								End If
								
								' A positive diffChongKumak skips every rate rule; only the
								' add-backs and diffBonKumak apply.
								If Not (.diffChongKumak > 0) Then
									
									If UCase(Trim(wSrec.Local)) <> "M" Then
										
										If .CTkumak > 0 Then
											If Trim(ayR.Jy) = "5" Then
												If Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
													.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
												ElseIf Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(110) / 100))
												ElseIf UCase(ayR.Sw6) = "Y" Then
													.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(197) / 100))
												ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
													Select Case UCase(ayR.Sw8)
														Case "V800", "V801", "V810", "V811"
															.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
														Case Else
															.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(68) / 100))
													End Select
												End If
											Else
												.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(199) / 100))
											End If
											' The CT share is rounded with RoundD before the rest
											' is added to it.
											.bonKumak = RoundD(.bonKumak, 2, True, "-")
										End If
										
										' swNai 1 from 20190101 adds nothing here. GajungYN "Y"
										' charges a flag-chosen percentage of chongKumak. Without
										' it, the fixed formula ABonKumak + KiYs(6) per AIlsu −
										' Yakkum applies, plus 10 percent of resClinicKumak.
										If Not (Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1) Then
											If UCase(ayR.GajungYN) = "Y" Then
												If UCase(ayR.Sw9) = "S" Then
													Select Case UCase(ayR.Sw8)
														
														Case "F019"
															.bonKumak = 0
														Case "F020"
															.bonKumak = .bonKumak + (.chongKumak * 0.03)
														Case Else
													End Select
												ElseIf Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
													.bonKumak = .bonKumak + (.chongKumak * (ayR.kbysR.KiYs(110) / 100))
												ElseIf UCase(ayR.Sw6) = "Y" Then
													.bonKumak = .bonKumak + (.chongKumak * (ayR.kbysR.KiYs(197) / 100))
												ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
													Select Case UCase(ayR.Sw8)
														Case "V800", "V801", "V810", "V811"
															.bonKumak = .bonKumak + (.chongKumak * (5 / 100))
														Case Else
															.bonKumak = .bonKumak + (.chongKumak * (ayR.kbysR.KiYs(68) / 100))
													End Select
												Else 
													If .resClinicKumak > 0 Then
														.chongKumak = .chongKumak - .resClinicKumak
													End If
													.bonKumak = .bonKumak + (.chongKumak * (ayR.kbysR.KiYs(199) / 100))
													If .resClinicKumak > 0 Then
														.chongKumak = .chongKumak + .resClinicKumak
														.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
													End If
												End If
											Else
												.bonKumak = .bonKumak + ayR.ABonKumak
												.bonKumak = .bonKumak + (ayR.kbysR.KiYs(6) * ayR.AIlsu) 
												.bonKumak = .bonKumak - ayR.Yakkum
												If .resClinicKumak > 0 Then
													.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
												End If
											End If
										End If
										
										' From 20131001, Sw27 (the main branch tests Sw28) clears
										' bonKumak.
										If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw27) = "Y" Then
											.bonKumak = 0
										End If
										
										' For "F", jangKumak follows its own rules parallel to
										' bonKumak. By default it is KiYs(69) percent of KiYs(6)
										' per AIlsu plus 10 percent of resClinic. It is zero for
										' Sw27 or swNai 1, or a flag percentage under GajungYN,
										' and it is later subtracted from bonKumak.
										If UCase(giR.Gongsangchk) = "F" Then
											If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw27) = "Y" Then
												.jangKumak = 0
											Else
												.jangKumak = ayR.kbysR.KiYs(6) * ayR.AIlsu * (ayR.kbysR.KiYs(69) / 100)
												If .resClinicKumak > 0 Then
													.jangKumak = .jangKumak + (.resClinicKumak * 0.1)
												End If
											End If
											If Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
												.jangKumak = 0
											ElseIf UCase(ayR.GajungYN) = "Y" Then
												If UCase(ayR.Sw9) = "S" Then
													Select Case UCase(ayR.Sw8)
														Case "F019"
															.jangKumak = 0
														Case "F020"
															.jangKumak = .chongKumak * 0.03
														Case Else
													End Select
												ElseIf Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
													.jangKumak = .chongKumak * (ayR.kbysR.KiYs(110) / 100)
												ElseIf UCase(ayR.Sw6) = "Y" Then
													.jangKumak = .chongKumak * (ayR.kbysR.KiYs(197) / 100)
												ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
													Select Case UCase(ayR.Sw8)
														
														Case "V800", "V801", "V810", "V811"
															.jangKumak = .chongKumak * (5 / 100)
														Case Else
															.jangKumak = .chongKumak * (ayR.kbysR.KiYs(68) / 100)
													End Select
												Else 
													If .resClinicKumak > 0 Then
														.chongKumak = .chongKumak - .resClinicKumak
													End If
													.jangKumak = .chongKumak * (ayR.kbysR.KiYs(199) / 100)
													If .resClinicKumak > 0 Then
														.chongKumak = .chongKumak + .resClinicKumak
														.jangKumak = .jangKumak + (.resClinicKumak * 0.1)
													End If
												End If
											End If
										End If
										
										If .covidInjKumak > 0 Then
											.chongKumak = .chongKumak + .covidInjKumak
											.bonKumak = .bonKumak + (.covidInjKumak * 0.1)
										End If
										
										If .coronaKumak > 0 Then
											.bonKumak = .bonKumak + (.coronaKumak * 0.2)
										End If
										
									Else
										
										' Local "M" under "E"/"F": Jy "3"/"4" use CT plus
										' ABonKumak + KiYs(67) per AIlsu − Yakkum, while other Jy
										' use percentages of chongKumak, KiYs(199) by default.
										If Trim(ayR.Jy) = "3" Or Trim(ayR.Jy) = "4" Then
											If .CTkumak > 0 Then
												
												If Trim(ayR.Jy) = "4" Then
													If Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
														.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
													ElseIf Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
														.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(110) / 100))
													ElseIf UCase(ayR.Sw6) = "Y" Then
														.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(197) / 100))
													ElseIf Trim(ayR.Symd) >= "20090701" And UCase(ayR.Sw3) = "S" Then
														Select Case UCase(ayR.Sw8)
															
															Case "V800", "V801", "V810", "V811"
																.bonKumak = .bonKumak + (.CTkumak * (5 / 100))
															Case Else
																.bonKumak = .bonKumak + (.CTkumak * (ayR.kbysR.KiYs(68) / 100))
														End Select
													End If
												Else
													.bonKumak = .bonKumak + .CTkumak * (ayR.kbysR.KiYs(199) / 100)
												End If
												.bonKumak = RoundD(.bonKumak, 2, True, "-")
											
											End If
											If Not (Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1) Then
												.bonKumak = .bonKumak + (ayR.ABonKumak)
												.bonKumak = .bonKumak + (ayR.kbysR.KiYs(67) * ayR.AIlsu)
												.bonKumak = .bonKumak - ayR.Yakkum
												If .resClinicKumak > 0 Then
													.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
												End If
											End If
											
											If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw27) = "Y" Then
												.bonKumak = 0
											End If
										
										Else
											
											If Trim(ayR.Jy) = "5" Then
												If Trim(ayR.Symd) >= "20190101" And ayR.swNai = 1 Then
													.bonKumak = .bonKumak + (.chongKumak * (5 / 100))
												ElseIf Trim(ayR.Symd) >= "20091201" And UCase(ayR.Sw6) = "S" Then
													.bonKumak = .bonKumak + .chongKumak * ayR.kbysR.KiYs(110) / 100
												Else
													.bonKumak = .bonKumak + .chongKumak * ayR.kbysR.KiYs(197) / 100
												End If
											ElseIf UCase(ayR.GajungYN) = "Y" Then
												If .resClinicKumak > 0 Then
													.chongKumak = .chongKumak - .resClinicKumak
												End If
												.bonKumak = .bonKumak + (.chongKumak * (ayR.kbysR.KiYs(199) / 100))
												If .resClinicKumak > 0 Then
													.chongKumak = .chongKumak + .resClinicKumak
													.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
												End If
											Else
												If .resClinicKumak > 0 Then
													.chongKumak = .chongKumak - .resClinicKumak
												End If
												.bonKumak = .bonKumak + .chongKumak * ayR.kbysR.KiYs(199) / 100
												If .resClinicKumak > 0 Then
													.chongKumak = .chongKumak + .resClinicKumak
													.bonKumak = .bonKumak + (.resClinicKumak * 0.1)
												End If
											End If
											
											If Trim(ayR.Symd) >= "20131001" And UCase(ayR.Sw27) = "Y" Then
												.bonKumak = 0
											End If
											
										End If
										
										If .covidInjKumak > 0 Then
											.chongKumak = .chongKumak + .covidInjKumak
											.bonKumak = .bonKumak + (.covidInjKumak * 0.1)
										End If
										
										If .coronaKumak > 0 Then
											.bonKumak = .bonKumak + (.coronaKumak * 0.2)
										End If
										
										.bonKumak = RoundD(.bonKumak, 2, True, "-")
										
										' For "F" on this path, jangKumak is KiYs(69) percent of
										' the rounded bonKumak.
										If UCase(giR.Gongsangchk) = "F" Then
											.jangKumak = .bonKumak * (ayR.kbysR.KiYs(69) / 100)
										End If
									End If
								End If
							End If
bCal3End:
							' The add-backs after bCal3End restore hp, hpv, house and inspect.
							' House costs 5 percent from 20241129; earlier it is 5 percent for Sw3
							' or Sw6 "S" and 10 otherwise. "F" copies the house share into
							' jangKumak.
							If .hpChongKumak > 0 Then
								.chongKumak = .chongKumak + .hpChongKumak
							End If
							If .hpvChongKumak > 0 Then
								.chongKumak = .chongKumak + .hpvChongKumak
							End If
							If .houseChongKumak > 0 Then 
								.chongKumak = .chongKumak + .houseChongKumak
								If Trim(ayR.Symd) >= "20241129" Then
									.houseBonKumak = .houseChongKumak * 0.05
									.bonKumak = .bonKumak + .houseBonKumak
									If UCase(giR.Gongsangchk) = "F" Then
										.jangKumak = .jangKumak + .houseBonKumak
									End If
								Else
									If UCase(ayR.Sw3) = "S" Or UCase(ayR.Sw6) = "S" Then
										.houseBonKumak = .houseChongKumak * 0.05
									Else
										.houseBonKumak = .houseChongKumak * 0.1
									End If
									.bonKumak = .bonKumak + .houseBonKumak
									If UCase(giR.Gongsangchk) = "F" Then
										.jangKumak = .jangKumak + .houseBonKumak
									End If
								End If
							End If
							
							If .inspectKumak > 0 Then
								.chongKumak = .chongKumak + .inspectKumak
								.bonKumak = .bonKumak + (.inspectKumak * (ayR.kbysR.KiYs(3) / 100))
							End If
							
							If .diffChongKumak > 0 Then
								.bonKumak = .bonKumak + .diffBonKumak
							End If
							.chongKumak = .chongKumak + .opChongKumak + .msChongKumak + .laChongKumak
										
						End If
					End If
					
					' Corona, hideTuber, exception and covMed return for both Weibgu paths under
					' "E"/"F", then chuna with its precomputed chunaBonKumak and chunaChungKumak.
					If .coronaKumak > 0 Then
						.chongKumak = .chongKumak + .coronaKumak
					End If
					
					If .hideTuberKumak > 0 Then
						.chongKumak = .chongKumak + .hideTuberKumak
					End If
					
					If .exceptionKumak > 0 Then
						.chongKumak = .chongKumak + .exceptionKumak
					End If
					
					If .covMedChongKumak > 0 Then
						.chongKumak = .chongKumak + .covMedChongKumak
						.bonKumak = .bonKumak + .covMedBonKumak
					End If
					
					.chongKumak = .chongKumak + .chunaChongKumak
					.bonKumak = .bonKumak + .chunaBonKumak
					.chungKumak = .chungKumak + .chunaChungKumak
					
					.jangKumak = RoundD(.jangKumak, 1, True, "-")
					' Weibgu "1" rounds bonKumak with 1 and keeps jangKumak separate. Other Weibgu
					' round with 2 (with 1 before 20070801 or for "F") and then take jangKumak out
					' of bonKumak.
					If Trim(giR.Weibgu) = "1" Then
						.bonKumak = RoundD(.bonKumak, 1, True, "-")
					Else
						If Trim(ayR.Symd) >= "20070801" And UCase(UCase(giR.Gongsangchk)) <> "F" Then
							.bonKumak = RoundD(.bonKumak, 2, True, "-")
						Else
							.bonKumak = RoundD(.bonKumak, 1, True, "-")
						End If
						.bonKumak = .bonKumak - .jangKumak
					End If
					
					.chongKumak = .chongKumak + .tejangKumak
					.chungKumak = .chongKumak - .bonKumak - .jangKumak
					.chungKumak = RoundD(.chungKumak, 1, True, "-")
					
					If UCase(ayR.Sw13) = "Y" Or UCase(ayR.Sw13) = "S" Then
						clsCalcModule.보훈감면환자계산(ayR.Sw13, ayR.보훈감면환자, .bonKumak, .hyBonKumak, .covidBonKumak, .jiwonKumak, giR.bChung, .pBonKumak, .pBChungKumak, .exemptKumak, True)
						giR.bohunKumak = .exemptKumak
						If UCase(ayR.보훈감면환자) = "Y" Then
							giR.Etc21 = "1"
						Else
							giR.Etc21 = "0"
						End If

						giR.Bohun = Trim(wjR.Wj12)
						giR.bohunNO = Trim(wjR.Wj13)
					End If
					
				Else
					' Remaining Gongsangchk values keep the shares computed above and only rebuild
					' giR.chongKumak and chungKumak.
					giR.chongKumak = .chongKumak + giR.drugMargin + giR.achongKumak
					giR.chongKumak = RoundD(giR.chongKumak, 1, True, "-")
					.chungKumak = RoundD(.chongKumak - .bonKumak - .jangKumak, 1, True, "-")
					
					If UCase(ayR.Sw13) = "Y" Or UCase(ayR.Sw13) = "S" Then
						clsCalcModule.보훈감면환자계산(ayR.Sw13, ayR.보훈감면환자, .bonKumak, .hyBonKumak, .covidBonKumak, .jiwonKumak, giR.bChung, .pBonKumak, .pBChungKumak, .exemptKumak, True)
						giR.bohunKumak = .exemptKumak
						If UCase(ayR.보훈감면환자) = "Y" Then
							giR.Etc21 = "1"
						Else
							giR.Etc21 = "0"
						End If

						giR.Bohun = Trim(wjR.Wj12)
						giR.bohunNO = Trim(wjR.Wj13)
					End If
				End If
			ElseIf Trim(giR.Yuhyung) = "05" And Trim(wjR.Jongbl) = "9" Then
				giR.chongKumak = giR.aChong + giR.bChong + .chongKumak + giR.drugMargin + giR.achongKumak
				giR.chongKumak = RoundD(giR.chongKumak, 1, True, "-")
				.bonKumak = 0
				.jangKumak = 0
				.chungKumak = giR.chongKumak - giR.achongKumak
				giR.bChung = 0
			Else 
				' Every other Yuhyung keeps the computed shares, rebuilds only the giR total and
				' chungKumak, and then runs 보훈감면환자계산 for Sw13.
				giR.chongKumak = .chongKumak + giR.drugMargin + giR.achongKumak
				giR.chongKumak = RoundD(giR.chongKumak, 1, True, "-")
				.chungKumak = RoundD(.chongKumak - .bonKumak - .jangKumak, 1, True, "-")
				If UCase(ayR.Sw13) = "Y" Or UCase(ayR.Sw13) = "S" Then
					clsCalcModule.보훈감면환자계산(ayR.Sw13, ayR.보훈감면환자, .bonKumak, .hyBonKumak, .covidBonKumak, .jiwonKumak, giR.bChung, .pBonKumak, .pBChungKumak, .exemptKumak, True)
					
					giR.bohunKumak = .exemptKumak
					If UCase(ayR.보훈감면환자) = "Y" Then
						giR.Etc21 = "1"
					Else
						giR.Etc21 = "0"
					End If

					giR.Bohun = Trim(wjR.Wj12)
					giR.bohunNO = Trim(wjR.Wj13)
				End If
			End If
			
			giR.bChung = RoundD(giR.bChung, 1, True, "-")
			
			' This restores the exception CT parts removed at the start, so giR.ctChong receives
			' the full CTkumak.
			If ayR.totR.exceptionCTKumak1 > 0 Or ayR.totR.exceptionCTKumak2 > 0 Then
				ayR.totR.CTkumak = ayR.totR.CTkumak + ayR.totR.exceptionCTKumak1 + ayR.totR.exceptionCTKumak2
			End If
			' For Weibgu "1", Yuhyung "05", Jongbl "2", with bonKumak at least 200,000,
			' itR.DaebulKumak moves from bonKumak to chungKumak, capped at bonKumak. Example:
			' bonKumak 300,000 with DaebulKumak 50,000 gives daebulKumak 50,000 and bonKumak
			' 250,000, while DaebulKumak 400,000 gives daebulKumak 300,000 and bonKumak 0.
			If Trim(giR.Weibgu) = "1" And Trim(giR.Yuhyung) = "05" And Trim(giR.Jongbl) = "2" And .bonKumak >= 200000 And itR.DaebulKumak > 0 Then
				If itR.DaebulKumak > .bonKumak Then
					.daebulKumak = .bonKumak
					.bonKumak = 0
					.chungKumak = .chungKumak + .daebulKumak
				Else
					.daebulKumak = itR.DaebulKumak
					.bonKumak = .bonKumak - itR.DaebulKumak
					.chungKumak = .chungKumak + .daebulKumak
				End If
			End If
			
			' giR.mriChong and Daebulkum are reset, and Daebulkum carries .daebulKumak only for
			' Weibgu "1" with Yuhyung "05".
			giR.Bon = .bonKumak
			giR.Chung = .chungKumak
			giR.ctChong = .CTkumak
			giR.Jangkikum = .jangKumak
			giR.mriChong = 0
			giR.Daebulkum = 0
			
			If Trim(giR.Weibgu) = "1" And Trim(giR.Yuhyung) = "05" Then
				giR.Daebulkum = .daebulKumak
			End If
			
			giR.jinchalHaesu = .jinHaesu
			giR.jinChongkum = .jinKumak
			giR.disJinchalHaesu = .disJinHaesu
			giR.disJinChongkum = .disJinKumak
			
			' sChong keeps giR.Chong as it came in. Chong and Chung both gain drugMargin, but Bon
			' does not. Example: Chong 100,000, Chung 70,000 and drugMargin 2,000 give sChong
			' 100,000, Chong 102,000 and Chung 72,000.
			giR.Chunggu = Trim(CStr(odeR.dbChunggu))
			giR.sChong = giR.Chong
			giR.Chong = giR.Chong + .drugMargin
			giR.Chung = giR.Chung + .drugMargin
			
		End With
	End Sub
	
End Module
