' Orders a claim's treatment and prescription records and adds derived treatment lines.
' treatmentSort and prescriptionSort do an in-place exchange sort over slots 1 to UBound, leaving
' slot 0 untouched, by comparing concatenated string keys. For type "08", treatmentSort then calls
' sanjaeDrugMarginAdd. That routine inserts a margin line directly after each record with a
' nonzero cDanga, using treatmentReSort to shift later records up one slot. hSogaeAdd builds a
' fixed-form treatment record and passes it to treatmentRecordAdd.
Imports VB = Microsoft.VisualBasic
Imports cspCalculateStructure

Partial Module modCheck
    Private Sub hSogaeAdd(ByRef odeR As DBEntri, ByRef trR() As clsCalculateStructure.treatmentRecord, ByVal Npyn As String, ByVal Weibgu As String, _
                         ByVal Yuhyung As String, ByVal Ymd As String, itR As clsCalculateStructure.ittRecord, ByVal hCode As String, ByVal mCode As String, _
                         ByVal Haesu As Integer, ByVal Kumak1 As Double, ByVal Kumak2 As Double)

        Dim trt As New clsCalculateStructure.treatmentRecord
        trt.Initialize()

        trt.Haesu = Haesu
        trt.hCode = hCode
        trt.Kumak1 = Kumak1
        trt.Kumak2 = Kumak2
        trt.mCode = mCode
        trt.inOut = "Z"
        trt.Yakgu = "0"

        ' Only the code, count and amount fields come from the caller; inOut "Z" and Yakgu "0" are
        ' the same for every record added here.
        Call treatmentRecordAdd(odeR, trR, trt, Npyn, Weibgu, Yuhyung, Ymd, itR, False)
    End Sub

    Private Sub treatmentSort(ByRef odeR As DBEntri, ByRef trR() As clsCalculateStructure.treatmentRecord, ByVal Yuhyung As String, ByVal dbVersion As String)
        Dim Ub As Integer
        Dim Ds As String, Ds2 As String

        Dim trtT As New clsCalculateStructure.treatmentRecord

        Ub = UBound(trR)
        ' With only slot 0 there is nothing to sort; with Ub = 1 the outer loop runs zero times.
        If Ub < 1 Then Exit Sub

        For ii = 1 To Ub - 1
            For dd = ii + 1 To Ub
                ' The key is chosen per pair. Types 08 and 07 with matching dbSde/dbGubun, and
                ' types 04/05 with dbVersion above "086", use ehCode/emCode in place of
                ' hCode/mCode. dbVersion is compared as text, so "087" and "100" both qualify.
                If VB.Trim(Yuhyung) = "08" And UCase(odeR.dbSde) = "E" And (UCase(odeR.dbGubun) = "S" Or UCase(odeR.dbGubun) = "F") Then
                    Ds = trR(ii).ehCode & trR(ii).emCode & trR(ii).Yakgu & trR(ii).yCode & trR(ii).Ilto & trR(ii).Haesu
                    Ds2 = trR(dd).ehCode & trR(dd).emCode & trR(dd).Yakgu & trR(dd).yCode & trR(dd).Ilto & trR(dd).Haesu
                ElseIf VB.Trim(Yuhyung) = "07" And UCase(odeR.dbSde) = "E" And (UCase(odeR.dbGubun) = "J" Or UCase(odeR.dbGubun) = "K") Then
                    Ds = trR(ii).ehCode & trR(ii).emCode & trR(ii).Yakgu & trR(ii).yCode & trR(ii).Ilto & trR(ii).Haesu
                    Ds2 = trR(dd).ehCode & trR(dd).emCode & trR(dd).Yakgu & trR(dd).yCode & trR(dd).Ilto & trR(dd).Haesu
                ElseIf (VB.Trim(Yuhyung) = "04" Or VB.Trim(Yuhyung) = "05") And VB.Trim(dbVersion) > "086" Then
                    ' When dbYh is H, seCode is also part of the key, placed between Yakgu and
                    ' yCode.
                    If UCase(odeR.dbYh) = "H" Then
                        Ds = trR(ii).ehCode & trR(ii).emCode & trR(ii).Yakgu & trR(ii).seCode & trR(ii).yCode & trR(ii).Ilto & trR(ii).Haesu
                        Ds2 = trR(dd).ehCode & trR(dd).emCode & trR(dd).Yakgu & trR(dd).seCode & trR(dd).yCode & trR(dd).Ilto & trR(dd).Haesu
                    Else

                        Ds = trR(ii).ehCode & trR(ii).emCode & trR(ii).Yakgu & trR(ii).yCode & trR(ii).Ilto & trR(ii).Haesu
                        Ds2 = trR(dd).ehCode & trR(dd).emCode & trR(dd).Yakgu & trR(dd).yCode & trR(dd).Ilto & trR(dd).Haesu
                    End If
                Else
                    Ds = trR(ii).hCode & trR(ii).mCode & trR(ii).Yakgu & trR(ii).yCode & trR(ii).Ilto & trR(ii).Haesu
                    Ds2 = trR(dd).hCode & trR(dd).mCode & trR(dd).Yakgu & trR(dd).yCode & trR(dd).Ilto & trR(dd).Haesu
                End If

                ' Whole keys are compared as strings. When keys are equal, the record with the
                ' shorter yCode goes first.
                If Ds > Ds2 Then
                    trtT = trR(ii)
                    trR(ii) = trR(dd)
                    trR(dd) = trtT
                ElseIf Ds = Ds2 Then
                    If Len(trR(ii).yCode) > Len(trR(dd).yCode) Then
                        trtT = trR(ii)
                        trR(ii) = trR(dd)
                        trR(dd) = trtT
                    End If
                End If
            Next
        Next
        ' Margin lines are added only after sorting, so each one stays directly after its source
        ' record.
        If VB.Trim(Yuhyung) = "08" Then sanjaeDrugMarginAdd(trR)
    End Sub

    Private Sub prescriptionSort(ByRef odeR As DBEntri, ByRef pcR() As clsCalculateStructure.prescriptionCodeRecord)
        Dim Ub As Integer
        Dim Ds As String, Ds2 As String

        Dim pcTt As New clsCalculateStructure.prescriptionCodeRecord

        Ub = UBound(pcR)
        If Ub < 1 Then Exit Sub

        For ii = 1 To Ub - 1
            For dd = ii + 1 To Ub
                ' Gyobu is padded to five digits so it orders by value: "12" becomes "00012" and
                ' so comes before "120" ("00120").
                Ds = pcR(ii).Ymd & VB.Format(Val(pcR(ii).Gyobu), "00000") & pcR(ii).yCode
                Ds2 = pcR(dd).Ymd & VB.Format(Val(pcR(dd).Gyobu), "00000") & pcR(dd).yCode

                If Ds > Ds2 Then
                    pcTt = pcR(ii)
                    pcR(ii) = pcR(dd)
                    pcR(dd) = pcTt
                End If
            Next
        Next
    End Sub

    Private Sub sanjaeDrugMarginAdd(ByRef trR() As clsCalculateStructure.treatmentRecord)
        Dim uI As Integer, dcnt As Integer

        Dim trt As clsCalculateStructure.treatmentRecord
        Dim Suik As Double

        uI = UBound(trR)
        If uI < 1 Then Exit Sub

        dcnt = uI
        ' Walking from the end means each insertion shifts only records already visited, so ix
        ' still points at the source record.
        For ix = uI To 1 Step -1
            If trR(ix).cDanga = 0 Then Continue For

            dcnt = dcnt + 1
            ReDim Preserve trR(dcnt)

            ' With uI = 3 and ix = 2, dcnt becomes 4 and record 3 moves to slot 4. That frees slot
            ' 3 for the margin line.
            Call treatmentReSort(trR, ix, dcnt)
            trt = trR(ix)

            ' The amount is cDanga × Ilto × Chongto, rounded by RoundD; for example, 50 × 2 × 3 =
            ' 300. Because the counts are then set to 1, Danga and Kumak1 both equal this amount.
            Suik = cspModCommon.modCommon.RoundD(trt.cDanga * trt.Ilto * trt.Chongto)

            trt.yCode = "BBBBBB"
            trt.ysMyung = "상한차액(" & trt.ysMyung & ")"

            trt.Ilto = 1
            trt.Haesu = 1
            trt.Chongto = 1
            trt.Danga = Suik
            trt.Kumak1 = Suik

            trt.drugMarginCode = "1"
            trR(ix + 1) = trt
        Next
    End Sub

    Private Sub treatmentReSort(ByRef trR() As clsCalculateStructure.treatmentRecord, ByVal Snx As Integer, ByVal dCnt As Integer)

        Dim trT As clsCalculateStructure.treatmentRecord


        ' Copying runs from the top down so no record is overwritten before it moves. When Snx is
        ' the last original slot, the loop runs zero times.
        For ux = dCnt - 1 To Snx + 1 Step -1
            trT = trR(ux)
            trR(ux + 1) = trT
        Next
    End Sub

End Module
