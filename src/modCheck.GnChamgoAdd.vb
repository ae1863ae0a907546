' Adds reference entries to a chamgoRecord array and tags matching entries with a duplicate code.
' gnChamgoAdd splits a pipe-delimited string and passes each nonblank piece to chamgoAdd.
' chamgoRecordLinCheck scans entries from index 1 and fills GnDup where gubun and key match.
Option Strict Off
Option Explicit On
Imports cspCalculateStructure.clsCalculateStructure
Imports cspCalculateStructure.clsCalculateStructure.BonRecord
Imports cspCalculate.clsCalculateSub
Imports cspVarSetup.VarSetup
Imports cspModCommon.ModCommon
Imports cspModComRecord.ModComRecord
Imports cspModels.etcComRecord
Imports cspModels.modelNoCareLife
Imports ComPublic.InsurCode
Imports ComPublic.ComFunc
Imports cspModels.varEtc
Imports cspModels.InterGlobalvariable
Imports cspModels.InterGlobalSpread
Imports cspModels.modelTongSin
Imports GrapeCity.Win.Spread

Partial Module modCheck
    Private Sub gnChamgoAdd(ByRef cgR As cspCalculateStructure.clsCalculateStructure.chamgoRecord(), ByVal Chamgo As String, _
                             ByVal Ymd As String, ByVal spGubun As String, ByVal spCode As String, ByVal Key As String, _
                             ByVal Dup As Integer, Optional ByVal outTrue As Boolean = False, Optional ByVal Gyobu As String = "")

        Dim CH() As String
        Dim ii As Integer

        CH = Split(Chamgo, "|")

        For ii = 0 To UBound(CH)
            If Trim(CH(ii)) <> "" Then   'gnChamgo(aaa|bbb|ccc|,"2018",... -->3으로나옴,마지막빈문자는 인정x
                ' The untrimmed piece is passed, with the same date, gubun, code, key and Dup for
                ' every piece.
                Call chamgoAdd(cgR, CH(ii), Ymd, spGubun, spCode, Key, Dup, Gyobu, False, 0, False)
            End If
        Next
    End Sub

    Private Sub chamgoRecordLinCheck(ByRef cgR As cspCalculateStructure.clsCalculateStructure.chamgoRecord(),
                                      ByVal spGubun As String, ByVal jKey As String, ByVal Dup As Integer,
                                      Optional ByVal Fymd As String = "", Optional ByVal Lymd As String = "")
        Dim ii As Integer
        For ii = 1 To UBound(cgR) ' cgR(0)은 처음부터 최종 피보험자까지 참고사항 넣어준다. 
            With cgR(ii)
                ' The date filter applies only when both bounds are nonblank. Its inclusive string
                ' comparison orders dates only if all share one fixed-width format, e.g. 20180315
                ' falls between 20180101 and 20181231.
                If Trim(Fymd) <> "" And Trim(Lymd) <> "" Then
                    If Trim(.spGubun) = Trim(spGubun) And Trim(.jKey) = Trim(jKey) And _
                        Trim(.Ymd) >= Trim(Fymd) And Trim(.Ymd) <= Trim(Lymd) Then
                        ' A nonzero GnDup is kept, so the first value set wins.
                        If .GnDup = 0 Then .GnDup = Dup
                    End If
                ElseIf Trim(.spGubun) = Trim(spGubun) And Trim(.jKey) = Trim(jKey) Then
                    If .GnDup = 0 Then .GnDup = Dup
                End If
            End With
        Next
    End Sub
End Module
