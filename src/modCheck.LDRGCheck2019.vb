' Validates one LDRG claim record before calculation and writes its findings onto the calculation
' record. The check reads a severity class from the record. For the lighter classes it looks up an
' LDRG code and applies a readmission window. For the severe class it pulls pneumonia, sepsis and
' bleeding finding text from the ltcdrglist table through a query helper that escapes its inputs.
' Failures merge a code into the ByRef errorCodes string through the passed calculation object and
' return False; successes set flags or note text on ccR and return True.
Imports cspModCommon

Partial Module modCheck
    ''' <summary>
    ''' Each failure path merges a single code and returns at once, so the checks run in a fixed
    ''' order and the first failure decides the result. tHanbang relaxes the class and code rules
    ''' for that treatment type.
    ''' </summary>
    Private Function LDRGCheck2019(ByRef odeR As modChunggu.DBEntri, ByRef ccR As modCheck.checkCaculateRecord,
                               jsR() As cspCalculateStructure.clsCalculateStructure.jsRecord,
                               ByRef errorCodes As String,
                               ByVal clsCalculate As Object,
                               Optional ByVal tHanbang As Boolean = False) As Boolean
        Dim klResult As Boolean

        Dim dr1Ymd As String
        Dim drgYmd As String
        Dim jsrYmd As String
        Dim previsitYmd As String
        Dim spyGubun As String
        Dim ldrgClass As String
        Dim Spytext As String
        Dim specifyYmd As String

        Dim sw As String

        sw = ""
        previsitYmd = ""
        ldrgClass = "0"
        Spytext = ""
        specifyYmd = ""
        ' Cleared up front so the caller only sees codes produced by this run.
        errorCodes = ""

        dr1Ymd = Trim(odeR.dbYm) & Date.DaysInMonth(CInt(myVal(Microsoft.VisualBasic.Left(odeR.dbYm, 4))), CInt(myVal(Mid(odeR.dbYm, 5, 2))))
        jsrYmd = Format(DateAdd("d", -7, Format(myVal(dr1Ymd), "0000-00-00")), "yyyyMMdd")
        Dim dstterm As Integer = DateDiff("d", Format(myVal(ccR.itR.It10), "0000-00-00"), Format(myVal(ccR.itR.Teymd), "0000-00-00")) + 1
        '질병, 장정보 체크
        If Microsoft.VisualBasic.Left(ccR.itR.Chungymd, 6) <> Microsoft.VisualBasic.Left(ccR.itR.Teymd, 6) Then
            errorCodes = clsCalculate.errorCodeMerge(errorCodes, "98")
            Return False
        End If
        ldrgClass = Trim(ccR.itR.It6)      '2020,06 진정치료 =0,경증=1,중등증2,중증3
        '2020,10 한방 경증 =1
        If (tHanbang = True) And (Trim(ccR.itR.Jaboyn) = "4") Then ldrgClass = "1"
        Select Case Trim(ldrgClass)
            Case "1", "2"
                ccR.cclR.ldrgYmd = Trim(ccR.itR.Teymd)   '겉 ldrg 일자
                ' Falls back to Eymd when Teymd is blank, so LTCDRGSeek always receives an end
                ' date taken from one of the two.
                If Trim(ccR.cclR.ldrgYmd) = "" Then ccR.cclR.ldrgYmd = Trim(ccR.cclR.Eymd)
                ' sw and previsitYmd are handed to this call and read afterwards by the
                ' readmission check below.
                ccR.cclR.ldrgCode = clsCalculate.LTCDRGSeek(modCommon.WKSREC(ccR.cclR.Saup).Yoyangno,    '요양기관기호
                                           ccR.cclR.Saup,      '진료내역 사업장
                                           ccR.cclR.Chart,     '진료내역 차트번호
                                           ccR.cclR.Yuhyung,   '진료내역 유형
                                           ccR.wjR.Jumin,      '수급자 주민번호
                                           ccR.itR.Ibymd,      '진료내역입원일
                                           ccR.itR.Chungymd,   '질병정보의 정보일자
                                           ccR.cclR.ldrgYmd,   '진료내역 종료일-대상자 내역 종료일
                                           jsR,                '진료내역 모듈 변수
                                           ,
                                           sw,
                                           previsitYmd,
                                           tHanbang)
                If Trim(ccR.cclR.ldrgCode) = "" Then
                    ' Under tHanbang a missing code is not an error; the record passes without
                    ' setting Sw5.
                    If tHanbang = True Then Return True
                    errorCodes = clsCalculate.errorCodeMerge(errorCodes, "96")    'LDRG코드 없음
                    Return False
                End If
                If tHanbang = False Then
                    ' Opens a window 9 days past previsitYmd. For example, 20200101 becomes
                    ' 20200110.
                    drgYmd = Format(DateAdd("d", 9, Format(myVal(previsitYmd), "0000-00-00")), "yyyyMMdd")
                    ' Both values are yyyyMMdd strings, so the string comparison orders them as
                    ' dates. With a stay of 7 or more days and sw 20200115 after 20200110, the
                    ' result is code 97.
                    If IbwonTermSeek(odeR.dbSaup, ccR.cclR.Chart, ccR.cclR.Yuhyung, ccR.itR.Ibymd, ccR.itR.Chungymd) >= 7 And
                   Trim(sw) > Trim(drgYmd) Then
                        errorCodes = clsCalculate.errorCodeMerge(errorCodes, "97")  'LDRG 7일 이상 입원없음
                        Return False
                    End If
                End If
                ' Sw5 is marked only on this success path for classes 1 and 2.
                ccR.swR.Sw5 = "Y"
                Return True
            Case "3"
                spyGubun = skLDRGGubunSeek(jsR, ccR.itR.Chungymd, "1")
                If Trim(spyGubun) = "1" Then                        '폐려 적용
                    ' String comparison: a blank or "0" spyGubun sorts below "1", so records with
                    ' no finding type are also checked for pneumonia.
                    If Trim(ccR.itR.spyGubun) < "1" OrElse Trim(ccR.itR.spyGubun) = "1" Then
                        Spytext = specifySeek(ccR.itR, "1", specifyYmd)
                        If Trim(Spytext) = "" Then
                            errorCodes = clsCalculate.errorCodeMerge(errorCodes, "83")     '폐렴내역 없음
                            Return False
                        End If
                        ' The finding date must not fall after the record's end date Teymd; a
                        ' later date yields code 94.
                        If Trim(specifyYmd) > Trim(ccR.itR.Teymd) Then
                            errorCodes = clsCalculate.errorCodeMerge(errorCodes, "94")     '폐렴소견 일자 delete
                            Return False
                        End If
                        ' For dbSde "S" the note gets a label prefix; otherwise only the raw text
                        ' is stored.
                        If UCase(odeR.dbSde) = "S" Then
                            ccR.pneChamgo = "폐렴정보," & Spytext
                        Else
                            ccR.pneChamgo = Spytext
                        End If
                    End If
                End If

                ' spyGubun still holds the index "1" lookup result here, so this check must stay
                ' ahead of the reassignment below. A record flagged "1" whose lookup did not
                ' return "1" yields code 101.
                If Trim(ccR.itR.spyGubun) = "1" Then
                    If Trim(spyGubun) <> "1" Then
                        errorCodes = clsCalculate.errorCodeMerge(errorCodes, "101")       '적용일자 이전 공단삭감
                        Return False
                    End If
                End If

                ' Same sequence as the pneumonia block, now for index "2".
                spyGubun = skLDRGGubunSeek(jsR, ccR.itR.Chungymd, "2")
                If Trim(spyGubun) = "2" Then                        '패혈증 적용
                    If Trim(ccR.itR.spyGubun) < "1" OrElse Trim(ccR.itR.spyGubun) = "2" Then
                        Spytext = specifySeek(ccR.itR, "2", specifyYmd)
                        If Trim(Spytext) = "" Then
                            errorCodes = clsCalculate.errorCodeMerge(errorCodes, "82")    '패혈증내역 없음
                            Return False
                        End If
                        If Trim(specifyYmd) > Trim(ccR.itR.Teymd) Then
                            errorCodes = clsCalculate.errorCodeMerge(errorCodes, "95")     '패혈증 소견 일자 delete
                            Return False
                        End If
                        If UCase(odeR.dbSde) = "S" Then
                            ccR.sepChamgo = "패혈증정보," & Spytext
                        Else
                            ccR.sepChamgo = Spytext
                        End If
                    End If
                End If

                ' Uses the index "2" lookup just assigned, mirroring the earlier "1" check.
                If Trim(ccR.itR.spyGubun) = "2" Then
                    If Trim(spyGubun) <> "2" Then
                        errorCodes = clsCalculate.errorCodeMerge(errorCodes, "101")  '적요일자 이전 공단삭감
                        Return False
                    End If
                End If

                ' The bleeding lookup runs for every class 3 record, but missing text is an error
                ' only when spyGubun is "6".
                Spytext = specifySeek(ccR.itR, "3", specifyYmd)       '출혈 진단 체크
                If Trim(ccR.itR.spyGubun) = "6" Then
                    If Trim(Spytext) = "" Then
                        errorCodes = clsCalculate.errorCodeMerge(errorCodes, "99")  '출혈진단 내역 없음
                        Return False
                    End If
                End If
                ' The note is stored when the record is flagged "6" or when text was found anyway.
                If Trim(ccR.itR.spyGubun) = "6" OrElse Trim(Spytext) <> "" Then
                    If UCase(odeR.dbSde) = "S" Then
                        ccR.bleedChamgo = "체내출혈정보," & Spytext
                    Else
                        ccR.bleedChamgo = Spytext
                    End If
                End If
                Return True
        End Select
        ' For any other class, such as "0", klResult is never assigned and keeps the Boolean
        ' default, so the result is False while errorCodes stays empty.
        Return klResult
    End Function
    ''' <summary>
    ''' Returns the line text of a matching, non-cancelled ltcdrglist row for the given finding
    ''' index and passes its ldl_ymd back through Spyymd. Both are empty when no row matches.
    ''' </summary>
    Private Function specifySeek(ByVal itR As cspCalculateStructure.clsCalculateStructure.ittRecord,
                            ByVal Index As String,
                            ByRef Spyymd As String) As String
        '2020,10 폐렴 패혈증 체내출혈 기존 진찰소견출력 처리
        '2021,02 1 폐렴 2 패혈증 3 출혈진단 삭제
        Dim ldl As DataTable
        Dim sql As String
        Dim tSTARTYMD As String = ""
        ' When the checklist basis is in use, the start date from spStartymdSeek becomes the lower
        ' bound of a date range.
        If BaseListR.점검표작성기준.사용 = True Then tSTARTYMD = clsCalcModule.spStartymdSeek(itR.Chart, itR.Ibymd, itR.Chungymd)
        sql = " SELECT * FROM ltcdrglist "
        sql = sql & " WHERE ldl_chart = '" & specifySqlText(itR.Chart) & "' "
        sql = sql & " AND ldl_yuhyung = '" & specifySqlText(itR.Yuhyung) & "' "
        sql = sql & " AND ldl_ibymd = '" & specifySqlText(itR.Ibymd) & "' "
        ' With the basis in use, rows starting anywhere from tSTARTYMD through Chungymd qualify;
        ' otherwise only rows starting exactly on Chungymd do.
        If BaseListR.점검표작성기준.사용 = True Then
            sql = sql & " AND ldl_startymd >= '" & specifySqlText(tSTARTYMD) & "' "
            sql = sql & " AND ldl_startymd <= '" & specifySqlText(itR.Chungymd) & "' "
        Else
            sql = sql & " AND ldl_startymd = '" & specifySqlText(itR.Chungymd) & "' "
        End If
        sql = sql & " AND ldl_index = '" & specifySqlText(Index) & "' "
        ' Rows with ldl_dc set to '1' are excluded from the match.
        sql = sql & " AND ldl_dc <> '1' "
        ldl = My_SELECT(myCon, sql, WSREC.DBDir)
        ' Only the first returned row is read; any further matches are ignored.
        If ldl.Rows.Count < 1 Then
            Spyymd = ""
            specifySeek = ""
        Else
            Spyymd = Trim(ldl.Rows(0)("ldl_ymd") & "")
            specifySeek = Trim(ldl.Rows(0)("ldl_linetext") & "")
        End If
        ldl.Dispose()
        ldl = Nothing

    End Function
    ''' <summary>
    ''' Turns Nothing into "" and doubles backslashes and single quotes before the value is embedded
    ''' in a quoted SQL literal. For example, O'K\ becomes O''K\\.
    ''' </summary>
    Private Function specifySqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function
    ''' <summary>
    ''' Returns True for every call and takes no input.
    ''' </summary>
    Private Function specifyTermCheck() As Boolean
        specifyTermCheck = True
    End Function

End Module
