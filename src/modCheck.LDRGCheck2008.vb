' Validates a claim record that carries an LDRG class, fills in its LDRG fields, and returns True
' when it passes; on failure it adds a code to errorCodes through clsCalculate.errorCodeMerge. The
' class in itR.It6 picks the path. Classes 1 and 2 look up a code with clsCalculate.LTCDRGSeek and
' then check the admission timing. Class 3 requires pneumonia or sepsis details, depending on what
' skLDRGGubunSeek reports. Each failure ends the checks, so a call adds at most one code.
Option Strict Off
Option Explicit On

Imports cspCalculateStructure.clsCalculateStructure
Imports System.Data.Common
Imports cspModels.VB
Imports cspModCommon

Partial Module modCheck
    Private Function LDRGCheck2008(ByRef odeR As modChunggu.DBEntri, ByRef ccR As modCheck.checkCaculateRecord, jsR() As cspCalculateStructure.clsCalculateStructure.jsRecord, ByRef errorCodes As String, clsCalculate As Object, Optional ByVal tHanbang As Boolean = False) As Boolean

        Dim pneR As pneListRecord
        Dim sepR As sepListRecord

        Dim LndomiOldStart As String
        Dim Ibmd As String

        Dim ibmd1 As String
        Dim LndomiYmd As String

        Dim ibwonTerm As Integer

        Dim Chk As Boolean

        With ccR

            pneR = New pneListRecord
            sepR = New sepListRecord

            ibmd1 = ""
            LndomiYmd = ""

            Dim ldrgClass As String = "0"

            errorCodes = ""

            Chk = True

            ' Builds the last day of the billing month as yyyyMMdd, e.g. dbYm "202302" gives
            ' "20230228"; classes 1 and 2 later overwrite it.
            LndomiOldStart = Trim(odeR.dbYm) & CStr(DateTime.DaysInMonth(modCommon.myVal(Microsoft.VisualBasic.Left(odeR.dbYm, 4)), modCommon.myVal(Mid(odeR.dbYm, 5, 2))))

            Ibmd = Format(DateAdd("d", -7, Format(modCommon.myVal(LndomiOldStart), "0000-00-00")), "yyyyMMdd")

            ibwonTerm = DateDiff("d", Format(modCommon.myVal(.itR.It10), "0000-00-00"), Format(modCommon.myVal(.itR.Teymd), "0000-00-00")) + 1

            ' Chungymd and Teymd must share their yyyyMM prefix, e.g. 20230315 against 20230401
            ' fails with 98 and skips all class checks.
            If Left(ccR.itR.Chungymd, 6) <> Left(ccR.itR.Teymd, 6) Then
                errorCodes = clsCalculate.errorCodeMerge(errorCodes, "98")
                Chk = False
            Else
                ldrgClass = Trim(ccR.itR.It6)

                ' In Hanbang mode, Jaboyn "4" forces class 1 whatever It6 holds.
                If tHanbang And Trim(ccR.itR.Jaboyn) = "4" Then
                    ldrgClass = "1"
                End If

                Select Case Trim(ldrgClass)
                    Case "1", "2"
                        ' The lookup date is Teymd, falling back to cclR.Eymd when Teymd is blank.
                        ccR.cclR.ldrgYmd = Trim(ccR.itR.Teymd)

                        If Trim(ccR.cclR.ldrgYmd) = "" Then ccR.cclR.ldrgYmd = Trim(ccR.cclR.Eymd)
                        ' ibmd1 and LndomiYmd start empty and are read below, so the timing check
                        ' depends on this call filling them.
                        ccR.cclR.ldrgCode = clsCalculate.LTCDRGSeek(modCommon.WKSREC(ccR.cclR.Saup).Yoyangno, ccR.cclR.Saup, ccR.cclR.Chart, ccR.cclR.Yuhyung, ccR.wjR.Jumin, ccR.itR.Ibymd, ccR.itR.Chungymd, ccR.cclR.ldrgYmd, jsR, , ibmd1, LndomiYmd, tHanbang)
                        If Trim(ccR.cclR.ldrgCode) = "" Then
                            ' In Hanbang mode an empty code is not an error: the function returns
                            ' True but leaves Sw5 unset.
                            If tHanbang Then
                                '한방일경우 에러메세지 없음
                                Return True
                            Else
                                errorCodes = clsCalculate.errorCodeMerge(errorCodes, "96")
                                Chk = False
                                Return Chk
                            End If
                        Else

                            If Not tHanbang Then
                                ' Reuses LndomiOldStart as nine days after LndomiYmd, e.g.
                                ' 20230110 gives 20230119.
                                LndomiOldStart = Format(DateAdd("d", 9, Format(modCommon.myVal(LndomiYmd), "0000-00-00")), "yyyyMMdd")
                                ' Both dates are yyyyMMdd strings, so the string comparison orders
                                ' them by date. A term of 7 or more with ibmd1 after that limit
                                ' fails with 97.
                                If IbwonTermSeek(odeR.dbSaup, ccR.cclR.Chart, ccR.cclR.Yuhyung, ccR.itR.Ibymd, ccR.itR.Chungymd) >= 7 And Trim(ibmd1) > Trim(LndomiOldStart) Then
                                    errorCodes = clsCalculate.errorCodeMerge(errorCodes, "97")
                                    Chk = False
                                    Return Chk
                                End If
                            End If

                            ' Sw5 becomes "Y" only when a code was found and, outside Hanbang
                            ' mode, the timing check passed.
                            ccR.swR.Sw5 = "Y"

                        End If

                    Case "3"
                        ' Pneumonia details are required when skLDRGGubunSeek reports "1" for the
                        ' claim date. A missing record fails with 83, and a PNEYmd after Teymd
                        ' fails with 94.
                        If Trim(skLDRGGubunSeek(jsR, ccR.itR.Chungymd, "1")) = "1" Then
                            If Not pneReadFromChart(ccR.itR, pneR) Then
                                errorCodes = clsCalculate.errorCodeMerge(errorCodes, "83")
                                Chk = False
                                Return Chk
                            Else
                                If Trim(pneR.PNEYmd) > Trim(ccR.itR.Teymd) Then
                                    errorCodes = clsCalculate.errorCodeMerge(errorCodes, "94")
                                    Chk = False
                                    Return Chk
                                Else
                                    ' When dbSde is "S", the label "폐렴정보," is placed first. The
                                    ' answers are then joined with "/" and end with PNEYmd.
                                    If UCase(odeR.dbSde) = "S" Then
                                        ccR.pneChamgo = "폐렴정보," & pneR.Q1 & "/" & pneR.Q2 & "/" & pneR.Q3 & "/" & pneR.Q4 & "/" & pneR.Q5 & "/" & pneR.Q6 & "/" & pneR.PNEYmd
                                    Else
                                        ccR.pneChamgo = pneR.Q1 & "/" & pneR.Q2 & "/" & pneR.Q3 & "/" & pneR.Q4 & "/" & pneR.Q5 & "/" & pneR.Q6 & "/" & pneR.PNEYmd
                                    End If

                                End If
                            End If
                        End If

                        ' The sepsis check is separate from the pneumonia one and runs only if
                        ' that check did not fail. It uses codes 82 and 95 in the same way.
                        If Trim(skLDRGGubunSeek(jsR, ccR.itR.Chungymd, "2")) = "2" Then
                            If Not sepReadFromChart(ccR.itR, sepR) Then
                                errorCodes = clsCalculate.errorCodeMerge(errorCodes, "82")
                                Chk = False
                                Return Chk
                            Else
                                If Trim(sepR.SEPYmd) > Trim(ccR.itR.Teymd) Then
                                    errorCodes = clsCalculate.errorCodeMerge(errorCodes, "95")
                                    Chk = False
                                    Return Chk
                                Else
                                    If UCase(odeR.dbSde) = "S" Then
                                        ccR.sepChamgo = "패혈증정보," & sepR.Q1 & "/" & sepR.Q21 & "/" & sepR.Q22 & "/" & sepR.Q23 & "/" & sepR.Q24 & "/" & sepR.SEPYmd
                                    Else
                                        ccR.sepChamgo = sepR.Q1 & "/" & sepR.Q21 & "/" & sepR.Q22 & "/" & sepR.Q23 & "/" & sepR.Q24 & "/" & sepR.SEPYmd
                                    End If
                                End If
                            End If
                        End If
                    ' Any other class fails without adding an error code.
                    Case Else
                        Chk = False
                End Select
            End If

            ' Here Chk is False only after code 98 or an unknown class; class 3 passes when
            ' neither check applies.
            Return Chk

        End With
    End Function

End Module
