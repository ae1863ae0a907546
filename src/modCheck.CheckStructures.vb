' Reads one fixed-form database row and packs it into a slash-separated code string, maps part
' letters to labels, detects certain diagnosis-code prefixes, and declares the record structures
' used to hold per-date and per-calculation check state. The structures get their starting state
' only from their Initialize methods, so callers must call Initialize (or InitializeSub) before
' using or reusing a record. Arrays inside the records are re-dimensioned to a single element at
' index 0, and chronicDisExist starts its loop at index 1, so it never examines element 0.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports DevComponents
Imports DevComponents.DotNetBar
Imports cspCalculateStructure.clsCalculateStructure

Partial Module modCheck

    ''' <summary>
    ''' Returns a code like "B/007/01/4" built from the earliest matching fixedform row, or an empty
    ''' string when no row matches or any field fails validation.
    ''' </summary>
    Private Function fixedFormCheck(ffGubun As String, Chart As String, Symd As String, Eymd As String) As String
        Dim dt As DataTable
        Dim sql As String
        Dim result As String = ""

        ' Rows are limited to the given ff_gubun and ff_chart, an inclusive ff_ymd range compared
        ' as text, and exclude rows whose ff_dc is '1'.
        sql = " SELECT ff_sebugubun, ff_score, ff_field1, ff_field2 FROM fixedform "
        sql = sql & " WHERE ff_gubun = '" & sqlText(ffGubun) & "' "
        sql = sql & " AND ff_chart = '" & sqlText(Chart) & "' "
        sql = sql & " AND ff_ymd >= '" & sqlText(Symd) & "' "
        sql = sql & " AND ff_ymd <= '" & sqlText(Eymd) & "' "
        sql = sql & " AND ff_dc <> '1' "
        sql = sql & " ORDER BY ff_ymd ASC "
        dt = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, sql, cspModCommon.modCommon.WSREC.DBDir)
        ' Because of the ascending ORDER BY, row 0 is the earliest date in the range, and any
        ' later rows are ignored.
        If dt.Rows.Count >= 1 Then
            Dim sebuGubun As String = Trim(dt.Rows(0)("ff_sebugubun") & "")
            Dim score As String = Trim(dt.Rows(0)("ff_score") & "")
            Dim field1 As String = Trim(dt.Rows(0)("ff_field1") & "")
            Dim field2 As String = Trim(dt.Rows(0)("ff_field2") & "")

            ' Both flag fields must be exactly "0" or "1" after trimming, so any other value,
            ' including empty, produces an empty result.
            If Not (Trim(sebuGubun) = "0" Or Trim(sebuGubun) = "1") Then
                Return ""
            End If
            If Not (Trim(field1) = "0" Or Trim(field1) = "1") Then
                Return ""
            End If
            ' Val returns 0 for empty or non-numeric text, so such a field2 passes this range
            ' check and is formatted as "000".
            If Val(field2) < 0 Or Val(field2) > 100 Then
                Return ""
            End If

            ' field1 "0" becomes type A and "1" becomes B, while sebuGubun "0" becomes "03" and
            ' "1" becomes "01".
            Dim typeCode As String = If(Trim(field1) = "0", "A", "B")
            Dim gubunCode As String = If(Trim(sebuGubun) = "0", "03", "01")

            ' The allowed score range depends on the mapped code: 0 to 5 for "01" and 1 to 3 for
            ' "03"; an empty score has Val 0, so it passes only under "01".
            If Trim(gubunCode) = "01" Then
                If Val(score) < 0 Or Val(score) > 5 Then
                    Return ""
                End If
            Else
                If Val(score) < 1 Or Val(score) > 3 Then
                    Return ""
                End If
            End If

            ' The score is appended as its trimmed text, not reformatted. For example, field1 "1",
            ' field2 "7", sebuGubun "1" and score "4" give "B/007/01/4".
            result = typeCode & "/" & Format(Val(field2), "000") & "/" & gubunCode & "/" & score
        End If
        ' This runs whether or not a row was found; when none was found, result is still the
        ' initial empty string.
        dt.Dispose()
        dt = Nothing
        Return result
    End Function


    ''' <summary>
    ''' The match ignores letter case because of UCase, and any letter other than L, R, B or D,
    ''' including an empty string, returns an empty label.
    ''' </summary>
    Public Function partNameSeek(Part As String) As String
        Select Case UCase(Part)
            Case "L"
                Return "좌측"
            Case "R"
                Return "우측"
            Case "B"
                Return "양측"
            Case "D"
                Return "의증"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Returns True as soon as one record from index 1 upward has a code in the listed ranges. If
    ''' the array holds only element 0, the loop does not run and the result is False.
    ''' </summary>
    Public Function chronicDisExist(jsR() As jsRecord) As Boolean
        For i As Integer = 1 To UBound(jsR, 1)
            Dim sangCode As String = UCase(Left(jsR(i).skCode, 3))
            ' AndAlso binds tighter than OrElse, so this matches I10 to I13, I15, or E10 to E14.
            ' The comparisons are string comparisons on the first three uppercased characters, so
            ' a short code such as "I1" sorts below "I10" and does not match.
            If (sangCode >= "I10" AndAlso sangCode <= "I13") OrElse (sangCode = "I15" OrElse sangCode >= "E10" AndAlso sangCode <= "E14") Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Structure doctorIlsuRecord
        Dim Jinchal As String
        Dim Meonheo As String
        Dim docKind As String
        Dim Symd As String
        Dim Eymd As String
        Dim Ilsu As Integer
        ''' <summary>
        ''' Resets every field to empty or zero so a reused record carries nothing over from an
        ''' earlier period.
        ''' </summary>
        Sub Initialize()
            Jinchal = ""
            Meonheo = ""
            docKind = ""
            Symd = ""
            Eymd = ""
            Ilsu = 0
        End Sub
    End Structure
    Public Structure chasuListRecord
        Dim Auto As Double
        Dim Yh As String
        Dim Saup As String
        Dim Ym As String
        Dim Weibgu As String
        Dim Sde As String
        Dim Gubun As String
        Dim Chasu As String
        Dim Yuhyung As String
        Dim jaboKiho As String
        Dim Week As String
        Dim Chunggu As String
        Dim Symd As String
        Dim Eymd As String
        Dim Check As String
        Dim Lock As String
        Dim chungNO As Integer
        Dim jupsuNO As String
        Dim jupsuDate As String
        Dim Dc As String
        Dim inUser As String
        Dim upUser As String
        Dim dcUser As String
        Dim inDate As String
        Dim upDate As String
        Dim dcDate As String
        Dim Etc1 As String
        Dim Etc2 As String
        Dim Etc3 As String
        Dim Etc4 As String
        Dim Etc5 As String
        ''' <summary>
        ''' Puts every field back to its empty or zero starting value before a new list entry is
        ''' filled.
        ''' </summary>
        Sub Initialize()
            Auto = 0
            Yh = ""
            Saup = ""
            Ym = ""
            Weibgu = ""
            Sde = ""
            Gubun = ""
            Chasu = ""
            Yuhyung = ""
            jaboKiho = ""
            Week = ""
            Chunggu = ""
            Symd = ""
            Eymd = ""
            Check = ""
            Lock = ""
            chungNO = 0
            jupsuNO = ""
            jupsuDate = ""
            Dc = ""
            inUser = ""
            upUser = ""
            dcUser = ""
            inDate = ""
            upDate = ""
            dcDate = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
        End Sub
    End Structure

    Public Structure pneListRecord
        Dim PNEYmd As String
        Dim Q1 As String
        Dim Q2 As String
        Dim Q3 As String
        Dim Q4 As String
        Dim Q5 As String
        Dim Q6 As String
        Sub Initialize()
            PNEYmd = ""
            Q1 = ""
            Q2 = ""
            Q3 = ""
            Q4 = ""
            Q5 = ""
            Q6 = ""
        End Sub
    End Structure
    Public Structure sepListRecord
        Dim SEPYmd As String
        Dim Q1 As String
        Dim Q21 As String
        Dim Q22 As String
        Dim Q23 As String
        Dim Q24 As String
        Sub Initialize()
            SEPYmd = ""
            Q1 = ""
            Q21 = ""
            Q22 = ""
            Q23 = ""
            Q24 = ""
        End Sub
    End Structure
    Public Structure chajisuRecord
        Dim monthIlsu As Integer '삭감기간 전체 월 
        Dim workingIlsu As Integer '삭감기간 작업 월 일수
        Dim doctorCnt As Integer '담당의수
        Dim moveIlsu As Integer '이동 일수
        Dim jinHaesu As Integer '진해수
        Dim jinKumak As Double '환산금액
        Dim disJinHaesu As Integer '장해진해수
        Dim disJinKumak As Double '장해환산금액
        Dim monthWorkingilsu As Integer '월평균근무의수
        Dim monthAverInwonsu As Double '월평균인원수
        Dim monthTotWorkingilsu As Double '월총근무의수
        Dim dayAverJinhaesu As Double '요양일평균근무의수
        Dim chaJisu As Double '차지수
        Dim Chachung As Double '차지수
        ''' <summary>
        ''' Returns all counters and amounts to zero so totals from a previous period are not
        ''' carried into the next.
        ''' </summary>
        Sub Initialize()
            monthIlsu = 0
            workingIlsu = 0
            doctorCnt = 0
            moveIlsu = 0
            jinHaesu = 0
            jinKumak = 0
            disJinHaesu = 0
            disJinKumak = 0
            chaJisu = 0
            monthWorkingilsu = 0
            monthAverInwonsu = 0
            monthTotWorkingilsu = 0
            dayAverJinhaesu = 0
            chaJisu = 0
            Chachung = 0
        End Sub
    End Structure
    Public Structure dateKwamokRecord
        Dim Kwamok As String
        Dim Ymd As String
        Sub Initialize()
            Kwamok = ""
            Ymd = ""
        End Sub
    End Structure
    Public Structure checkDateRecord
        Dim trR() As treatmentRecord
        Dim dsR() As diseaseRecord
        Dim cgR() As chamgoRecord
        Dim pcR() As prescriptionCodeRecord
        Dim ylR() As ysCodeListRecord
        Dim dkR() As dateKwamokRecord
        Dim Jy As String
        Dim ackGubun As String
        Dim Hanbang As Boolean
        Dim jrTable As String
        Dim jnTable As String
        Dim jcTable As String
        Dim jsTable As String
        Dim kbTable As String
        Dim jyTable As String
        ''' <summary>
        ''' dkR is cleared only when changeDay is True. A plain Initialize keeps the
        ''' date-and-subject list while the other per-date arrays and table names are reset.
        ''' </summary>
        Sub Initialize(Optional changeDay As Boolean = False)
            ' Each array becomes a single-element array rather than Nothing, so UBound works on it
            ' and loops that start at 1 simply skip it.
            ReDim trR(0)
            ReDim dsR(0)
            ReDim cgR(0)
            ReDim pcR(0)
            ReDim ylR(0)
            If changeDay = True Then
                ReDim dkR(0)
            End If
            ackGubun = ""
            Jy = ""
            Hanbang = False
            jrTable = ""
            jnTable = ""
            jcTable = ""
            jsTable = ""
            kbTable = ""
            jyTable = ""
        End Sub

    End Structure
    Public Structure checkCaculateRecord
        Dim suJungji As String
        Dim mediIlsu As Integer
        Dim jinryoIlsu As Integer
        Dim toyakIlsu As Integer
        Dim pneChamgo As String
        Dim sepChamgo As String
        Dim bleedChamgo As String
        Dim Symd As String
        Dim Eymd As String
        Dim cclR As checkSubjectListRecord
        Dim wjR As wjtRecord
        Dim itR As ittRecord
        Dim swR As swRecord
        Dim kbysR As kibonRecord
        Dim ayR() As ayRecord
        Dim cdsR As calculateDataSetRecord
        ''' <summary>
        ''' Resets the whole record, including the nested records, and then calls cdsR.DSCreate
        ''' after cdsR.Initialize. This order means the data-set record is rebuilt from a fresh
        ''' state.
        ''' </summary>
        Sub Initialize()
            suJungji = ""
            mediIlsu = 0
            jinryoIlsu = 0
            toyakIlsu = 0
            pneChamgo = ""
            sepChamgo = ""
            bleedChamgo = ""
            Symd = ""
            Eymd = ""
            cclR.Initialize()
            wjR.Initialize()
            itR.Initialize()
            swR.Initialize()
            kbysR.Initialize()
            ReDim ayR(0)
            cdsR.Initialize()
            cdsR.DSCreate()
        End Sub
        ''' <summary>
        ''' This is a lighter reset. It clears only the day counts, the two chamgo texts, swR, kbysR
        ''' and ayR, and leaves suJungji, bleedChamgo, Symd, Eymd, cclR, wjR, itR and cdsR
        ''' untouched.
        ''' </summary>
        Sub InitializeSub()
            mediIlsu = 0
            jinryoIlsu = 0
            toyakIlsu = 0
            pneChamgo = ""
            sepChamgo = ""
            swR.Initialize()
            kbysR.Initialize()
            ReDim ayR(0)
        End Sub
    End Structure

End Module
