' Folds one incoming treatment record into a growing array of treatment rows. It either merges the
' record into a stored row that matches on a composite string key or appends it as a new row. The
' key is built from the incoming record and rebuilt the same way for each stored row; on a match,
' one of three merge paths is chosen by date, total count and daily count. Merged rows add up
' quantities and amounts, join text annotations with "|" or "/", and combine sub-records through
' chamgoRecordJoin and bedRecordJoin. The array is shared across calls, so its final contents
' depend on the order in which records are passed in.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar
Imports FarPoint.Win.Spread
Imports cspVarSetup.modVariable
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports cspModels.modModels
Imports cspCalculateStructure.clsCalculateStructure
Imports FarPoint.Excel
Imports cspCalculate

Partial Module modCheck
    ''' <summary>
    ''' Slot 0 of trR is never searched or filled here, because UBound(trR) is used as the count of
    ''' rows stored from index 1 up. trR is ByRef because ReDim Preserve reallocates the array, and
    ''' the caller must receive the enlarged one. Npyn, Weibgu, Yuhyung and Ymd decide what goes
    ''' into the key and which sums are merged, while tHanbang enables hyAdds. Example: with UBound
    ''' 0 the loop never runs and otrR lands in trR(1).
    ''' </summary>
    Private Sub treatmentRecordAdd(ByRef odeR As modChunggu.DBEntri, ByRef trR() As treatmentRecord, otrR As treatmentRecord, Npyn As String, Weibgu As String,
                                   Yuhyung As String, Ymd As String, itR As ittRecord, Optional tHanbang As Boolean = False)

        Dim sKey As String
        Dim sKey1 As String
        Dim itR1 As ittRecord
        Dim treatmentCount As Long

        ' Number of occupied rows, which also bounds the search loop and becomes the new upper
        ' bound when a row is appended.
        treatmentCount = UBound(trR)

        Dim Chk As Boolean

        ' Stays False unless a merge path runs, and the append at the end depends on it.
        Chk = False

        ' VB's And binds tighter than Or, so this reads as hCode "03", or "04", or ("14" with
        ' mCode "83"/"84"), combined with the EdiDir and Yakgu tests. The >= tests compare
        ' strings, which order like numbers only when both sides have the same width and zero
        ' padding, e.g. "070" >= "065" holds.
        If Trim(WSREC.EdiDir) >= "065" And (Trim(otrR.hCode) = "03" Or Trim(otrR.hCode) = "04" Or Trim(otrR.hCode) = "14" And (Trim(otrR.mCode) = "83" Or Trim(otrR.mCode) = "84")) And Trim(otrR.Yakgu) >= "3" Then
            ' This key variant includes hToyak and JT019, and Wecode only when Weibgu is "2", so
            ' rows differing in those fields stay apart; docKind and bedIndex are left out.
            ' tewonMedi is dropped when Npyn is "Y", so it cannot block a merge.
            sKey = otrR.yCode & otrR.hCode & otrR.mCode & otrR.Danga & otrR.hToyak & otrR.inOut &
                        otrR.Yakgu & otrR.sutakGu & otrR.Yoyangno & otrR.notWDRG & otrR.Gu & otrR.JT019 &
                        otrR.drgGubun & otrR.chunaDoctor & If(UCase(Npyn) = "Y", "", otrR.tewonMedi) & otrR.drgIndex &
                            If(Trim(Weibgu) = "2", otrR.Wecode, "")
        Else
            ' Default key: adds docKind and bedIndex in place of hToyak, JT019 and Wecode.
            sKey = otrR.yCode & otrR.hCode & otrR.mCode & otrR.Danga & otrR.inOut &
                        otrR.Yakgu & otrR.sutakGu & otrR.Yoyangno & otrR.notWDRG & otrR.Gu &
                        otrR.drgGubun & otrR.docKind & otrR.chunaDoctor & If(UCase(Npyn) = "Y", "", otrR.tewonMedi) & otrR.drgIndex &
                            otrR.bedIndex
        End If

        ' With Npyn "Y", npAddSuga always joins the key; tewonYak is added too only when dbYm
        ' sorts before "201906" as a year-month string.
        If UCase(Npyn) = "Y" Then
            If Trim(odeR.dbYm) >= "201906" Then
                sKey = sKey & otrR.npAddSuga
            Else
                sKey = sKey & otrR.tewonYak & otrR.npAddSuga
            End If
        End If

        ' When dbYh is "H", Junyong and seCode also separate rows, and docMeonheo joins the key
        ' only for ohCode "04" with omCode "53" or "54".
        If UCase(odeR.dbYh) = "H" Then
            sKey = sKey & otrR.Junyong & otrR.seCode
            Select Case Trim(otrR.ohCode)
                Case "04"
                    Select Case Trim(otrR.omCode)
                        Case "53", "54"
                            sKey = sKey & otrR.docMeonheo
                    End Select
            End Select
        End If

        ' Records whose sutakGu is T, K or P skip the search entirely, so Chk stays False and each
        ' one is appended as its own row even if an identical row already exists.
        Select Case UCase(otrR.sutakGu)
            Case "T", "K", "P"
            Case Else
                Dim ik As Long
                ' The first qualifying row wins: every merge path ends with Exit For, so at most
                ' one stored row absorbs otrR.
                For ik = 1 To treatmentCount
                    With trR(ik)
                        sKey1 = ""

                        ' Rebuilt for each stored row with the same field order and conditional
                        ' pieces as sKey, so a plain string equality below decides whether the two
                        ' rows are merge candidates.
                        If Trim(WSREC.EdiDir) >= "065" And (Trim(.hCode) = "03" Or Trim(.hCode) = "04" Or Trim(otrR.hCode) = "14" And (Trim(otrR.mCode) = "83" Or Trim(otrR.mCode) = "84")) And Trim(.Yakgu) >= "3" Then
                            sKey1 = .yCode & .hCode & .mCode & .Danga & .hToyak & .inOut &
                                    .Yakgu & .sutakGu & .Yoyangno & .notWDRG & .Gu & .JT019 &
                                    .drgGubun & .chunaDoctor & If(UCase(Npyn) = "Y", "", .tewonMedi) & .drgIndex &
                                        If(Trim(Weibgu) = "2", .Wecode, "")
                        Else
                            sKey1 = .yCode & .hCode & .mCode & .Danga & .inOut &
                                    .Yakgu & .sutakGu & .Yoyangno & .notWDRG & .Gu &
                                    .drgGubun & .docKind & .chunaDoctor & If(UCase(Npyn) = "Y", "", .tewonMedi) & .drgIndex &
                                        .bedIndex
                        End If

                        If UCase(Npyn) = "Y" Then
                            If Trim(odeR.dbYm) >= "201906" Then
                                sKey1 = sKey1 & .npAddSuga
                            Else
                                sKey1 = sKey1 & .tewonYak & .npAddSuga
                            End If
                        End If

                        If UCase(odeR.dbYh) = "H" Then
                            sKey1 = sKey1 & .Junyong & .seCode

                            Select Case Trim(otrR.ohCode)
                                Case "04"
                                    Select Case Trim(otrR.omCode)
                                        Case "53", "54"
                                            sKey1 = sKey1 & .docMeonheo
                                    End Select
                            End Select
                        End If

                        ' Equal keys are not enough on their own; the stored row must also pass
                        ' one of the three date and count tests below, or the loop moves on to the
                        ' next row.
                        If sKey1 = sKey Then
                            ' Rows with hCode "05" and omCode "16" never merge, even when the keys
                            ' are equal.
                            If Not (Trim(.hCode) = "05" And Trim(.omCode) = "16") Then
                                '2019.11.12
                                If (Trim(.hCode) = "04" Or Trim(otrR.hCode) = "14" And Trim(otrR.mCode) = "84") And
                                                Trim(.Ymd) = Trim(otrR.Ymd) And .Chongto = otrR.Chongto And
                                                .Ilto = otrR.Ilto Then   '1회투약 투약일수 1인경우 합일   '2018.09.03 하나만 최대일투약이면 합일
                                    ' First path: hCode "04" (or otrR with hCode "14" and mCode
                                    ' "84") given on the same day with equal total and daily
                                    ' counts, so the daily count and Haesu are summed. Example:
                                    ' two rows with Ilto 1 become one row with Ilto 2.
                                    .Ilto = .Ilto + otrR.Ilto
                                    .Haesu += otrR.Haesu
                                    '2019.03.08
                                    If Trim(.Yakgu) = "1" Then
                                        ' For Yakgu "1", the summed daily count is capped at
                                        ' maxIlto unless dpGubun is 01, 04, 05 or 06. maxIlto must
                                        ' exceed 0 when BaseListR.최대일투.사용 is set, and 1 otherwise.
                                        ' Example: Ilto 2+2=4 with maxIlto 3 gives Ilto 3 and
                                        ' Haesu 3; with maxIlto 1 and the flag off, no cap
                                        ' applies.
                                        If .maxIlto > If(BaseListR.최대일투.사용, 0, 1) And
                                                            Not (Trim(.dpGubun) = "01" Or
                                                                 Trim(.dpGubun) = "04" Or
                                                                 Trim(.dpGubun) = "05" Or
                                                                 Trim(.dpGubun) = "06") Then
                                            If .Ilto > .maxIlto Then
                                                .Ilto = .maxIlto
                                                .Haesu = .Ilto
                                            End If
                                        End If
                                    End If
                                    ' originIlto and restIlto are summed only when the stored
                                    ' row's Amp is "1".
                                    If Trim(.Amp) = "1" Then
                                        .originIlto = .originIlto + otrR.originIlto
                                        .restIlto = .restIlto + otrR.restIlto
                                    End If
                                    ' hyAdds runs only for tHanbang merges, and only when the
                                    ' stored row's hyCodes has an upper bound above 0.
                                    If tHanbang Then
                                        If UBound(.hyCodes) > 0 Then hyAdds(.hyCodes, otrR.hyCodes)
                                    End If
                                    ' JS005 to JS008 collect every non-blank incoming value joined
                                    ' with "|". A blank stored value is replaced rather than
                                    ' prefixed, so no leading separator appears. Example: "A" then
                                    ' "B" gives "A|B"; repeated values are kept, not filtered.
                                    If Trim(otrR.JS005) <> "" Then
                                        If Trim(.JS005) = "" Then
                                            .JS005 = otrR.JS005
                                        Else
                                            .JS005 = .JS005 & "|" & otrR.JS005
                                        End If
                                    End If
                                    If Trim(otrR.JS006) <> "" Then
                                        If Trim(.JS006) = "" Then
                                            .JS006 = otrR.JS006
                                        Else
                                            .JS006 = .JS006 & "|" & otrR.JS006
                                        End If
                                    End If
                                    If Trim(otrR.JS007) <> "" Then
                                        If Trim(.JS007) = "" Then
                                            .JS007 = otrR.JS007
                                        Else
                                            .JS007 = .JS007 & "|" & otrR.JS007
                                        End If
                                    End If
                                    If Trim(otrR.JS008) <> "" Then
                                        If Trim(.JS008) = "" Then
                                            .JS008 = otrR.JS008
                                        Else
                                            .JS008 = .JS008 & "|" & otrR.JS008
                                        End If
                                    End If
                                    ' The reference and bed sub-records of otrR are folded into
                                    ' the stored row before the match is recorded.
                                    chamgoRecordJoin(.cgR, otrR.cgR)
                                    bedRecordJoin(.bgR, otrR.bgR)
                                    ' Setting Chk stops the append at the end of the routine.
                                    Chk = True
                                    Exit For
                                ElseIf (Trim(.Ymd) = Trim(otrR.Ymd) And .Chongto = otrR.Chongto And
                                                Trim(.tewonYak) = Trim(otrR.tewonYak)) Then

                                    ' Second path: same day, same total count and same tewonYak.
                                    ' For Yakgu "3" with a different hToyak, Continue For keeps
                                    ' searching, so a later row or the append takes otrR.
                                    If .Yakgu = "3" And .hToyak <> otrR.hToyak Then
                                        Continue For
                                    Else
                                        ' Ilto, Haesu, the maxIlto cap, Amp sums, hyAdds and the
                                        ' JS joins work as in the first path. This path
                                        ' additionally merges docMeonheo, JT020, JT001 and the
                                        ' inpatient amounts.
                                        .Ilto = .Ilto + otrR.Ilto
                                        .Haesu += otrR.Haesu
                                        '2019.03.08
                                        If Trim(.Yakgu) = "1" Then
                                            If .maxIlto > If(BaseListR.최대일투.사용, 0, 1) And
                                            Not (Trim(.dpGubun) = "01" Or
                                                 Trim(.dpGubun) = "04" Or
                                                 Trim(.dpGubun) = "05" Or
                                                 Trim(.dpGubun) = "06") Then
                                                If .Ilto > .maxIlto Then
                                                    .Ilto = .maxIlto
                                                    .Haesu = .Ilto
                                                End If
                                            End If
                                        End If
                                        If Trim(.Amp) = "1" Then
                                            .originIlto = .originIlto + otrR.originIlto
                                            .restIlto = .restIlto + otrR.restIlto
                                        End If
                                        If tHanbang Then
                                            If UBound(.hyCodes) > 0 Then hyAdds(.hyCodes, otrR.hyCodes)
                                        End If
                                        If Trim(otrR.JS005) <> "" Then
                                            If Trim(.JS005) = "" Then
                                                .JS005 = otrR.JS005
                                            Else
                                                .JS005 = .JS005 & "|" & otrR.JS005
                                            End If
                                        End If
                                        If Trim(otrR.JS006) <> "" Then
                                            If Trim(.JS006) = "" Then
                                                .JS006 = otrR.JS006
                                            Else
                                                .JS006 = .JS006 & "|" & otrR.JS006
                                            End If
                                        End If
                                        If Trim(otrR.JS007) <> "" Then
                                            If Trim(.JS007) = "" Then
                                                .JS007 = otrR.JS007
                                            Else
                                                .JS007 = .JS007 & "|" & otrR.JS007
                                            End If
                                        End If
                                        If Trim(otrR.JS008) <> "" Then
                                            If Trim(.JS008) = "" Then
                                                .JS008 = otrR.JS008
                                            Else
                                                .JS008 = .JS008 & "|" & otrR.JS008
                                            End If
                                        End If
                                        ' The docMeonheo join compares the Ymd parameter, not
                                        ' otrR.Ymd, against "20130701". It applies only to hCode
                                        ' "01" with one of the listed omCode values, and values
                                        ' are joined with "/".
                                        If Trim(Ymd) >= "20130701" Then
                                            Select Case Trim(.hCode)
                                                Case "01"
                                                    Select Case Trim(.omCode)
                                                        Case "10", "14", "20", "21", "24", "33", "34", "50"
                                                            If Trim(otrR.docMeonheo) <> "" Then
                                                                If Trim(.docMeonheo) = "" Then
                                                                    .docMeonheo = otrR.docMeonheo
                                                                Else
                                                                    .docMeonheo = .docMeonheo & "/" & otrR.docMeonheo
                                                                End If
                                                            End If
                                                    End Select
                                            End Select
                                        End If
                                        ' JT020 and JT001 follow the same
                                        ' replace-if-blank-else-append rule as the JS fields, but
                                        ' use "/" as the separator.
                                        If Trim(otrR.JT020) <> "" Then
                                            If Trim(.JT020) = "" Then
                                                .JT020 = otrR.JT020
                                            Else
                                                .JT020 = .JT020 & "/" & otrR.JT020
                                            End If
                                        End If
                                        If Trim(otrR.JT001) <> "" Then
                                            If Trim(.JT001) = "" Then
                                                .JT001 = otrR.JT001
                                            Else
                                                .JT001 = .JT001 & "/" & otrR.JT001
                                            End If
                                        End If
                                        ' Inpatient amounts are summed only for Weibgu "1",
                                        ' Yuhyung "04", "05" or "07", and hCode "02"; all nine
                                        ' base and room amounts add otrR's values.
                                        If Trim(Weibgu) = "1" And (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05" Or Trim(Yuhyung) = "07") And Trim(.hCode) = "02" Then
                                            .drgBaseIbwonKumak += otrR.drgBaseIbwonKumak
                                            .ibwon2RoomKumak += otrR.ibwon2RoomKumak
                                            .ibwon3RoomKumak += otrR.ibwon3RoomKumak
                                            .ibwon2RoomKumak1 += otrR.ibwon2RoomKumak1
                                            .ibwon3RoomKumak1 += otrR.ibwon3RoomKumak1
                                            .ibwon2RoomKumak2 += otrR.ibwon2RoomKumak2
                                            .ibwon3RoomKumak2 += otrR.ibwon3RoomKumak2
                                            .ibwon2RoomKumakNP += otrR.ibwon2RoomKumakNP
                                            .ibwon3RoomKumakNP += otrR.ibwon3RoomKumakNP
                                            ' For Yuhyung "07", the stored row's bedReason decides
                                            ' whether to call jj006ChamgoAdd, but otrR's date and
                                            ' bed data are what get added to the stored row.
                                            If Trim(Yuhyung) = "07" And Trim(.bedReason) <> "" Then
                                                jj006ChamgoAdd(trR(ik), otrR.Ymd, otrR.bedReason, otrR.bedReasonText, otrR.bedYmd)
                                            End If
                                            ' Only the ibwonKumak field chosen by the stored row's
                                            ' ibIndex ("1" or "2") is summed; any other ibIndex
                                            ' adds nothing.
                                            If Trim(Yuhyung) = "04" Then
                                                Select Case Trim(.ibIndex)
                                                    Case "1"
                                                        .ibwonKumak1 += otrR.ibwonKumak1
                                                    Case "2"
                                                        .ibwonKumak2 += otrR.ibwonKumak2
                                                End Select
                                            End If
                                        End If
                                        chamgoRecordJoin(.cgR, otrR.cgR)
                                        bedRecordJoin(.bgR, otrR.bgR)
                                        Chk = True
                                        Exit For
                                    End If
                                ElseIf (Trim(.Ymd) <> Trim(otrR.Ymd) And .Ilto = otrR.Ilto And
                                        .hToyak = otrR.hToyak) Then        '2017-09-21 투약방법코드 같고 일투다르고 내복,외용제외하고같은것은1개로 만들어여한다
                                    ' Third path: different days with equal daily count and equal
                                    ' hToyak. Only the total Chongto is summed here, so Ilto and
                                    ' Haesu keep the stored row's values. Example: Chongto 3 and 2
                                    ' become 5.
                                    .Chongto += otrR.Chongto
                                    ' Symd and Fymd keep the earlier date and Lymd the later one,
                                    ' by string order, which matches date order for fixed-width
                                    ' yyyymmdd values. A blank on either side leaves the stored
                                    ' value unchanged.
                                    If (Trim(.Symd) > Trim(otrR.Symd)) And Trim(.Symd) <> "" And Trim(otrR.Symd) <> "" Then
                                        .Symd = otrR.Symd
                                    End If
                                    If (Trim(.Fymd) > Trim(otrR.Fymd)) And Trim(.Fymd) <> "" And Trim(otrR.Fymd) <> "" Then
                                        .Fymd = otrR.Fymd
                                    End If
                                    If (Trim(.Lymd) < Trim(otrR.Lymd)) And Trim(.Lymd) <> "" And Trim(otrR.Lymd) <> "" Then
                                        .Lymd = otrR.Lymd
                                    End If
                                    If Trim(.Amp) = "1" Then
                                        .originIlto = .originIlto + otrR.originIlto
                                        .restIlto = .restIlto + otrR.restIlto
                                    End If
                                    If tHanbang Then
                                        If UBound(.hyCodes) > 0 Then hyAdds(.hyCodes, otrR.hyCodes)
                                    End If
                                    If Trim(otrR.JS005) <> "" Then
                                        If Trim(.JS005) = "" Then
                                            .JS005 = otrR.JS005
                                        Else
                                            .JS005 = .JS005 & "|" & otrR.JS005
                                        End If
                                    End If
                                    If Trim(otrR.JS006) <> "" Then
                                        If Trim(.JS006) = "" Then
                                            .JS006 = otrR.JS006
                                        Else
                                            .JS006 = .JS006 & "|" & otrR.JS006
                                        End If
                                    End If
                                    If Trim(otrR.JS007) <> "" Then
                                        If Trim(.JS007) = "" Then
                                            .JS007 = otrR.JS007
                                        Else
                                            .JS007 = .JS007 & "|" & otrR.JS007
                                        End If
                                    End If
                                    If Trim(otrR.JS008) <> "" Then
                                        If Trim(.JS008) = "" Then
                                            .JS008 = otrR.JS008
                                        Else
                                            .JS008 = .JS008 & "|" & otrR.JS008
                                        End If
                                    End If
                                    ' Unlike the second path, this docMeonheo check matches on
                                    ' mCode, and its list has no "50".
                                    If Trim(Ymd) >= "20130701" Then
                                        Select Case Trim(.hCode)
                                            Case "01"
                                                Select Case Trim(.mCode)
                                                    Case "10", "14", "20", "21", "24", "33", "34"
                                                        If Trim(otrR.docMeonheo) <> "" Then
                                                            If Trim(.docMeonheo) = "" Then
                                                                .docMeonheo = otrR.docMeonheo
                                                            Else
                                                                .docMeonheo = .docMeonheo & "/" & otrR.docMeonheo
                                                            End If
                                                        End If
                                                End Select
                                        End Select
                                    End If
                                    If Trim(otrR.JT020) <> "" Then
                                        If Trim(.JT020) = "" Then
                                            .JT020 = otrR.JT020
                                        Else
                                            .JT020 = .JT020 & "/" & otrR.JT020
                                        End If
                                    End If
                                    If Trim(otrR.JT001) <> "" Then
                                        If Trim(.JT001) = "" Then
                                            .JT001 = otrR.JT001
                                        Else
                                            .JT001 = .JT001 & "/" & otrR.JT001
                                        End If
                                    End If
                                    If Trim(Weibgu) = "1" And (Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05" Or Trim(Yuhyung) = "07") And Trim(.hCode) = "02" Then
                                        .drgBaseIbwonKumak += otrR.drgBaseIbwonKumak
                                        .ibwon2RoomKumak += otrR.ibwon2RoomKumak
                                        .ibwon3RoomKumak += otrR.ibwon3RoomKumak
                                        .ibwon2RoomKumak1 += otrR.ibwon2RoomKumak1
                                        .ibwon3RoomKumak1 += otrR.ibwon3RoomKumak1
                                        .ibwon2RoomKumak2 += otrR.ibwon2RoomKumak2
                                        .ibwon3RoomKumak2 += otrR.ibwon3RoomKumak2
                                        .ibwon2RoomKumakNP += otrR.ibwon2RoomKumakNP
                                        .ibwon3RoomKumakNP += otrR.ibwon3RoomKumakNP
                                        If Trim(Yuhyung) = "07" And Trim(.bedReason) <> "" Then
                                            jj006ChamgoAdd(trR(ik), otrR.Ymd, otrR.bedReason, otrR.bedReasonText, otrR.bedYmd)
                                        End If
                                        If Trim(Yuhyung) = "04" Then
                                            Select Case Trim(.ibIndex)
                                                Case "1"
                                                    .ibwonKumak1 += otrR.ibwonKumak1
                                                Case "2"
                                                    .ibwonKumak2 += otrR.ibwonKumak2
                                            End Select
                                        End If
                                    End If
                                    ' JJ007 starts as chunaDoctor and chunaTerm joined by "/" from
                                    ' the first incoming record that has a chunaTerm; later merges
                                    ' append only the term. Example: doctor "D" with terms "1"
                                    ' then "2" gives "D/1/2".
                                    If Trim(otrR.chunaTerm) <> "" Then
                                        If Trim(.JJ007) = "" Then
                                            .JJ007 = otrR.chunaDoctor & "/" & otrR.chunaTerm
                                        Else
                                            .JJ007 = .JJ007 & "/" & otrR.chunaTerm
                                        End If
                                    End If
                                    ' As in the other paths, the sub-records are joined last, just
                                    ' before the match is flagged and the loop exits.
                                    chamgoRecordJoin(.cgR, otrR.cgR)
                                    bedRecordJoin(.bgR, otrR.bgR)
                                    Chk = True
                                    Exit For
                                End If
                            End If
                        End If
                    End With
                Next ik
        End Select

        ' Reached when no stored row matched, when every candidate was skipped by Continue For, or
        ' for sutakGu T, K or P.
        If Chk = False Then
            treatmentCount = treatmentCount + 1
            ' ReDim Preserve keeps the existing rows and adds one slot at the new upper bound for
            ' otrR.
            ReDim Preserve trR(treatmentCount)
            trR(treatmentCount) = otrR

            With trR(treatmentCount)
                ' A newly appended Yuhyung "07" row with a bedReason gets its reference entry from
                ' its own date and bed fields, matching what the merge paths add to stored rows.
                If Trim(Yuhyung) = "07" And Trim(.bedReason) <> "" Then
                    jj006ChamgoAdd(trR(treatmentCount), .Ymd, .bedReason, .bedReasonText, .bedYmd)
                End If
            End With
        End If
    End Sub


End Module
