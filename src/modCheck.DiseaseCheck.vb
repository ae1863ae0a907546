' Validates the diagnosis entries of one claim record and builds a joined diagnosis string.
' diseasCheck first looks for a diagnosis whose Symd matches the record's own Symd. When herbal
' test work is flagged, it checks the first or second diagnosis code against the named herbal
' disease and logs an error on a mismatch. It then logs a missing-diagnosis error, or sorts
' ayR.dsR in place by Symd so the caller sees the new order. MT035Seek joins each entry's skCode
' and drgGubun with "/" separators.
Option Strict Off
Option Explicit On

Partial Module modCheck

    '***************************************************************************************************

    Private Function diseasCheck(ByRef odeR As modChunggu.DBEntri,
                                 ByRef ayR As cspCalculateStructure.clsCalculateStructure.ayRecord,
                                 ByVal Yuhyung As String,
                                 ByVal Weibgu As String,
                                 ByVal Jaboyn As String) As Boolean
        '병명사항을 검증
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim nC As Integer = 0
        Dim chkFlag As Boolean = False

        ' The dsR arrays are read from index 1, so index 0 is ignored; with only index 0 present,
        ' nC is 0, no loop runs and chkFlag stays False.
        nC = UBound(ayR.dsR)
        chkFlag = False
        Dim temDisease As cspCalculateStructure.clsCalculateStructure.diseaseRecord
        For i = 1 To nC
            If Trim(ayR.dsR(i).Symd) = Trim(ayR.Symd) Then
                chkFlag = True
                Exit For
            End If
        Next

        ' Both flags must match, case-insensitively; otherwise no code rule runs and control
        ' reaches ErrRtn.
        If UCase(ayR.herbsTestWork) = "Y" And UCase(ayR.testWorkStatus) = "R" Then
            ' These are read before the sort below, so they are positions in the order the caller
            ' supplied; a missing entry becomes "" and fails every prefix match.
            Dim sybunch1 As String = If(nC >= 1, ayR.dsR(1).skCode, "")
            Dim sybunch2 As String = If(nC >= 2, ayR.dsR(2).skCode, "")

            ' A matching code jumps to ErrRtn for the general check. A mismatch logs an error and
            ' returns False at once, skipping that check and the sort. A disease name with no Case
            ' falls through to ErrRtn.
            Select Case Trim(ayR.herbsDisease)
                Case "안면신경마비"
                    Select Case UCase(Left(sybunch1, 4))
                        Case "G510"
                            GoTo ErrRtn
                        Case Else
                            Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "502", "", ayR.Symd, "", "", "", "", "", "")
                            diseasCheck = False
                            Exit Function
                    End Select
                Case "뇌혈관질환 후유증"
                    ' This case tests the second diagnosis, not the first, and accepts either of
                    ' two prefixes.
                    If UCase(Left(sybunch2, 3)) = "I69" Or UCase(Left(sybunch2, 4)) = "U234" Then
                        GoTo ErrRtn
                    End If
                    Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "503", "", ayR.Symd, "", "", "", "", "", "")
                    diseasCheck = False
                    Exit Function
                Case "월경통"
                    Select Case UCase(Left(sybunch1, 4))
                        Case "N944", "N945", "N946"
                            GoTo ErrRtn
                        Case Else
                            Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "502", "", ayR.Symd, "", "", "", "", "", "")
                            diseasCheck = False
                            Exit Function
                    End Select
                Case "알레르기성비염"
                    Select Case UCase(Left(sybunch1, 3))
                        Case "J30"
                            GoTo ErrRtn
                        Case Else
                            Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "502", "", ayR.Symd, "", "", "", "", "", "")
                            diseasCheck = False
                            Exit Function
                    End Select
                Case "기능성소화불량"
                    Select Case UCase(Left(sybunch1, 3))
                        Case "K30"
                            GoTo ErrRtn
                        Case Else
                            Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "502", "", ayR.Symd, "", "", "", "", "", "")
                            diseasCheck = False
                            Exit Function
                    End Select
                Case "요추추간판탈출증"
                    Select Case UCase(Left(sybunch1, 3))
                        Case "M51"
                            GoTo ErrRtn
                        Case Else
                            Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "502", "", ayR.Symd, "", "", "", "", "", "")
                            diseasCheck = False
                            Exit Function
                    End Select
            End Select
        End If
ErrRtn:
        ' Yuhyung is compared as text, so "05" counts as below "06"; type "07" is covered only
        ' from a certain claim month in dbYm, and dbNotSkCheck True disables the whole rule.
        If (chkFlag = False And ((Trim(Yuhyung) < "06" Or ((Trim(Yuhyung) = "07" And Trim(odeR.dbYm) >= "201307") Or Trim(Yuhyung) = "08"))) And odeR.dbNotSkCheck = False) Then
            Call errorRecordInsert(odeR.elR, odeR.eclR, "A", "08", odeR.eclR(8).errorName, ayR.Symd, "", "", "", "", "", "")
            diseasCheck = False
        Else
            ' Exchange sort, ascending by trimmed Symd compared as text; equal keys are never
            ' swapped.
            For i = 1 To nC - 1
                For j = i + 1 To nC
                    If Trim(ayR.dsR(i).Symd) > Trim(ayR.dsR(j).Symd) Then
                        temDisease = ayR.dsR(j)
                        ayR.dsR(j) = ayR.dsR(i)
                        ayR.dsR(i) = temDisease
                    End If
                Next
            Next
            diseasCheck = True
        End If
    End Function

    Private Function MT035Seek(ByVal dsR() As cspCalculateStructure.clsCalculateStructure.diseaseRecord) As String
        Dim i As Long

        ' ReDim Preserve allocates a new array held only by this ByVal parameter, so the caller's
        ' array keeps its size; the padding guarantees at least ten entries are joined.
        If UBound(dsR) < 10 Then ReDim Preserve dsR(10)

        Dim SybunchSeek As String = ""
        For i = 1 To UBound(dsR)
            With dsR(i)
                ' Only the first piece skips the leading separator; padded empty entries still add
                ' "/" marks, e.g. one entry "A","1" gives "A/1" followed by nine "//" pairs.
                If Trim(SybunchSeek) = "" Then
                    SybunchSeek = .skCode & "/" & .drgGubun
                Else
                    SybunchSeek = SybunchSeek & "/" & .skCode & "/" & .drgGubun
                End If
            End With
        Next
        MT035Seek = SybunchSeek

    End Function
End Module
