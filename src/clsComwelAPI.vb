' Sends requests to the remote service's "/yoyang/..." endpoints and records some replies in the
' database. Each public function builds a compact JSON object from its arguments and passes it to
' comwelAPISend, along with the configured auth key, the PIN code and the two site identifiers
' looked up in WKSREC by the Saup key. comwelAPISend returns the reply text through rtnMessage.
' Only the claim submission, result check and receipt registration parse that reply; the other
' functions report success based only on comwelAPISend's return value. A claim row moves through
' two recorded stages: check_Jinryobi_API stores the returned transmission number and sets
' chasu_api to '1', and receipt_Regist_API later finds the row by that same number, stores the
' receipt number and sets the status to '2'.
Imports cspModCommon
Imports cspModCommon.modCommon
Imports cspCalculateStructure.clsCalculateStructure
Imports Newtonsoft.Json.Linq
Imports cspModCommon.clsComwelAPIModule

''' <summary>
''' Every member is Shared, so the class keeps no state of its own. Each call reads shared globals
''' (BaseListData, WKSREC, cUsrR, myCon, WSREC), which must already be loaded before any method here
''' is used.
''' </summary>
Public Class clsComwelAPI
    ' Comwel API 처리용 Class
    '  1. Jinryobi_API 확인
    '  2. Boninbudam_API 확인
    '  3. Bigeupyeo_API 확인
    '  4. Status_API 확인
    '  5. Result_API 결과
    '  6. receipt_Regist_API 접수등록
    '  7. comp_ReqList_API 
    '  7-2. comp_ReqDetail_API 
    '  8. search_Jinryobi_API
    '  9. search_Boninbudam_API
    ' 10. search_Bigeupyeo_API
    ' 11. search_TongiList_API
    ' 12. search_Jeopsujeung_API
    ' 13. search_Bansongjeung_API
    ' 14. payment_TongiView_API

    '-------------------------------------------------------------------------------------------
    ' 1. Jinryobi_API 확인
    '-------------------------------------------------------------------------------------------
    Public Shared Function check_Jinryobi_API(ByVal chasuR As chasuRecord) As Boolean
        ' Submits the claim files held in chasuR.samR and, on a "000" reply, records the returned
        ' transmission number against the matching chasu row. Returns False if the send fails, and
        ' also on a rejected reply after showing ResponseMsg. Returns True only after the database
        ' update has been issued.
        Dim oParamObject As New JObject()
        Dim strParams As String
        Dim rtnMessage As String
        Dim responseCd As String
        Dim responseMsg As String
        Dim jeonsongNo As String

        ' 파라메타 만들기
        With oParamObject
            .Add("jinryoYymm", chasuR.Ym)                                 ' 수진연월
            ' UCase makes the Han flag case-insensitive, so "y" and "Y" both send "2". Any other
            ' value, including a blank one, sends "1".
            .Add("yanghanFg", If(UCase(chasuR.Han) = "Y", "2", "1"))      ' 진료비구분 1.진료비 2.양방(한방포함) 3.한방
            ' samR is read by fixed positions, one per form in the order M0101, M0102, M0201,
            ' M0202, M0203, M0204, M0205. Every position that the current Han setting reaches must
            ' be present in the collection for Item to succeed.
            .Add("m0101FileNm", chasuR.samR.Item(1).Name)                 ' M0101 진료비 청구서 명세서(양.한방) 파일명
            .Add("m0101File", base64Encoding(chasuR.samR.Item(1).Content)) ' M0101 진료비 청구서 명세서(양.한방) 파일Content
            ' When Han is "Y" the M0102 pair of keys is left out of the JSON, so position 2 is not
            ' read at all.
            If UCase(chasuR.Han) <> "Y" Then
                .Add("m0102FileNm", chasuR.samR.Item(2).Name)                 ' M0102 진료비 청구서
                .Add("m0102File", base64Encoding(chasuR.samR.Item(2).Content)) ' M0102 진료비 청구서
            End If

            .Add("m0201FileNm", chasuR.samR.Item(3).Name)                 ' M0201 요양급여비용산정내역 (건강보험요양급여비용 산정내역)
            .Add("m0201File", base64Encoding(chasuR.samR.Item(3).Content)) ' M0201 요양급여비용산정내역 (건강보험요양급여비용 산정내역)
            .Add("m0202FileNm", chasuR.samR.Item(4).Name)                 ' M0202 요양급여비용산정내역 (산출근거)
            .Add("m0202File", base64Encoding(chasuR.samR.Item(4).Content)) ' M0202 요양급여비용산정내역 (산출근거)
            .Add("m0203FileNm", chasuR.samR.Item(5).Name)                 ' M0203 요양급여비용산정내역 검토결과표
            .Add("m0203File", base64Encoding(chasuR.samR.Item(5).Content)) ' M0203 요양급여비용산정내역 검토결과표
            .Add("m0204FileNm", chasuR.samR.Item(6).Name)                 ' M0204 산재비급여 진료/약제 명세서
            .Add("m0204File", base64Encoding(chasuR.samR.Item(6).Content)) ' M0204 산재비급여 진료/약제 명세서
            ' Same Han test as above. For "Y" only positions 1, 3, 4, 5 and 6 are sent (five
            ' forms); for any other value all seven positions are sent.
            If UCase(chasuR.Han) <> "Y" Then
                .Add("m0205FileNm", chasuR.samR.Item(7).Name)                 ' M0205 산재비급여 검토결과표
                .Add("m0205File", base64Encoding(chasuR.samR.Item(7).Content)) ' M0205 산재비급여 검토결과표
            End If
        End With

        ' Formatting.None produces a single-line JSON string with no indentation, and that string
        ' is the request body handed on as strParams.
        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        ' comwelAPISend fills rtnMessage ByRef with the reply text. If it returns False, this
        ' function returns at once without showing a message and without touching the database.
        If Not comwelAPISend("/yoyang/check/jinryobi",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(chasuR.Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(chasuR.Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Dim oJson As JObject
        ' JObject.Parse throws when the reply is not a JSON object, so a malformed reply surfaces
        ' as an exception rather than as False.
        oJson = JObject.Parse(rtnMessage)

        ' SelectToken yields Nothing for a missing key, and Trim(Nothing) gives "". A reply
        ' without ResponseCd therefore lands in Case Else.
        responseCd = oJson.SelectToken("ResponseCd")
        responseMsg = oJson.SelectToken("ResponseMsg")
        jeonsongNo = oJson.SelectToken("jeonsongNo")

        Select Case Trim(responseCd)
            Case "000"
                ' 정상 처리
                chasuR.sndNumber = jeonsongNo
                ' sndNumber and sndUser must be set on chasuR before chasuSndUpdate runs, because
                ' that method builds its SQL from these fields. The jeonsongNo saved here is the
                ' key that chasuAcUpdate later matches on.
                chasuR.sndUser = cUsrR.ID
                chasuSndUpdate(chasuR)
            Case Else
                ' Only ResponseMsg is shown here, without the code, unlike check_Result_API which
                ' shows both.
                Msg(responseMsg, MessageBoxButtons.OK, MsgIcon.Exclamation, "")
                Return False
        End Select

        Return True
    End Function
    ''' <summary>
    ''' Marks the chasu row as sent: chasu_api becomes '1', and the transmission number, the user
    ''' and a timestamp are stored. The timestamp is a 14-digit year-month-day-hour-minute-second
    ''' string built by MySQL's DATE_FORMAT(now()). The row is found by month, gubun and claim
    ''' number; if no row matches, the UPDATE changes nothing. chungNo goes into the SQL without
    ''' quotes, so it must render as a plain number.
    ''' </summary>
    Private Shared Sub chasuSndUpdate(ByVal chasuR As chasuRecord)
        Dim strSQL = " UPDATE chasu SET 
       chasu_api = '1', 
       chasu_sndnumber = '" & SqlEscape(chasuR.sndNumber) & "',
       chasu_snduser = '" & SqlEscape(chasuR.sndUser) & "',
       chasu_snddate = DATE_FORMAT(now(),'%Y%m%d%H%i%s')
       WHERE chasu_ym = '" & SqlEscape(chasuR.Ym) & "' 
       AND chasu_gubun = '" & SqlEscape(chasuR.Gubun) & "' 
       AND chasu_chungno = " & chasuR.chungNo & " "
        My_EXECUTE(myCon, strSQL, WSREC.DBDir)
    End Sub

    ' SQL 문자열 값 이스케이프
    Private Shared Function SqlEscape(ByVal value As String) As String
        ' Backslashes are doubled first, then single quotes are doubled, so a value such as O'K\
        ' becomes O''K\\ and can sit inside a single-quoted SQL literal. Every string value the
        ' three update methods embed passes through here.
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    '-------------------------------------------------------------------------------------------
    ' 2. Boninbudam_API 확인
    '-------------------------------------------------------------------------------------------
    Public Shared Function check_Boninbudam_API() As Boolean

        Return True
    End Function


    '-------------------------------------------------------------------------------------------
    ' 3. Bigeupyeo_API 확인
    '-------------------------------------------------------------------------------------------
    Public Shared Function check_Bigeupyeo_API() As Boolean

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    ' 4-1. Status_API 확인  검토상태 조회
    '-------------------------------------------------------------------------------------------
    Public Shared Function check_Status_API(ByVal Saup As String, ByVal joheoFromDt As String, ByVal joheoToDt As String, Optional ByVal cancelFg As String = "N") As Boolean
        ' Requests the review status for a date range at site Saup; cancelFg is sent as "N" when
        ' the caller omits it. The Boolean reflects only whether comwelAPISend succeeded, since
        ' the reply in rtnMessage is not examined.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject
            .Add("joheoFromDt", joheoFromDt)
            .Add("joheoToDt", joheoToDt)
            .Add("cancelFg", cancelFg)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        If Not comwelAPISend("/yoyang/check/status",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    ' 5. Result_API 결과
    '-------------------------------------------------------------------------------------------
    Public Shared Function check_Result_API(ByVal Saup As String, ByVal cheongguDtStr As String, ByVal cheongguDtEnd As String, Optional ByVal jeonsongNo As String = "", Optional ByRef checkResultList As String = "") As Boolean
        ' Asks for review results within the claim date window. On a "000" reply the rows are
        ' handed back through the ByRef checkResultList. Returns True only for a "000" reply; a
        ' failed send or any other code gives False.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String

        Dim responseCd As String
        Dim responseMsg As String
        Dim oJson As JObject
        With oParamObject
            .Add("cheongguDtStr", cheongguDtStr)
            .Add("cheongguDtEnd", cheongguDtEnd)
            ' 모두 조회시 파라메타 미설정
            If Trim(jeonsongNo) <> "" Then
                .Add("jeonsongNo", jeonsongNo)
            End If
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        If Not comwelAPISend("/yoyang/check/result",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        ' {"ResponseCd":"000","ResponseMsg":"성공",
        '       "result_list":[
        '               {"jeonsongNo":"29407240001","stateFgNm":"반송완료","normalCnt":"1","cheongguCnt":"0",
        '               "minwonFg":"","bulneungMss":""}
        '       ]}
        oJson = JObject.Parse(rtnMessage)

        responseCd = oJson.SelectToken("ResponseCd")
        responseMsg = oJson.SelectToken("ResponseMsg")
        ' checkResultList is cleared only after a reply has been parsed. When the send fails, the
        ' caller's variable comes back unchanged.
        checkResultList = ""

        Select Case Trim(responseCd)
            Case "000"

                ' result_list is cast to a JArray. Each element is then read as a JObject, and all
                ' six keys are read from every element.
                Dim result_list As JArray = CType(oJson.Item("result_list"), JArray)
                Dim result As JObject

                For Each result In result_list
                    Dim checkResultAdd As String
                    ' Each result becomes one pipe-separated row whose fields follow the grid
                    ' column order 0 to 5. For example, the sample reply above yields
                    ' "29407240001|반송완료|1|0||", where the empty minwonFg and bulneungMss leave
                    ' back-to-back pipes.
                    checkResultAdd = result("jeonsongNo").ToString() & "|" &
                        result("stateFgNm").ToString() & "|" &
                        result("normalCnt").ToString() & "|" &
                        result("cheongguCnt").ToString() & "|" &
                        result("minwonFg").ToString() & "|" &
                        result("bulneungMss").ToString()
                    ' The first row is stored alone and each later row is appended after vbCrLf,
                    ' so three results give three lines with no trailing line break. A "000" reply
                    ' with an empty array leaves "" and still returns True.
                    checkResultList = IIf(Trim(checkResultList) = "", checkResultAdd, checkResultList & vbCrLf & checkResultAdd)
                Next
                ' 정상 처리
                ' 추가 사항  : Grid Display 를 위한 리스트 설정 ( 0 : 전송번호 , 1 : 상태, 2 : 결과정상건수, 3 : 반송건수, 4 : 민원구분, 5 : 불능 메세지)

                Return True
            Case Else
                ' Shows both the code and the message, then falls through to the closing Return
                ' False.
                Msg("오류번호 : " & responseCd &
                    vbCr &
                    "오류내용 : " & responseMsg,
                MessageBoxButtons.OK, MsgIcon.Exclamation, "")
        End Select


        Return False
    End Function

    '-------------------------------------------------------------------------------------------
    ' 6. receipt_Regist_API 접수등록
    '-------------------------------------------------------------------------------------------
    Public Shared Function receipt_Regist_API(ByVal Saup As String, ByVal jeonsongNo As String, ByVal minwonFg As String) As Boolean
        ' Registers a receipt for a transmission number sent earlier. On a "000" reply it writes
        ' the returned receipt number to the table that minwonFg selects, and returns False on a
        ' failed send or a rejected reply.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String

        Dim responseCd As String
        Dim responseMsg As String
        Dim jeopsuNo As String
        Dim oJson As JObject
        With oParamObject
            .Add("jeonsongNo", jeonsongNo)
            .Add("minwonFg", minwonFg)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        If Not comwelAPISend("/yoyang/receipt/regist",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        '  {"ResponseCd":"000","ResponseMsg":"성공","jeopsuNo":"2940950555"}
        oJson = JObject.Parse(rtnMessage)

        responseCd = oJson.SelectToken("ResponseCd")
        responseMsg = oJson.SelectToken("ResponseMsg")
        ' jeopsuNo is read before the code is checked but is used only on a "000" reply.
        jeopsuNo = oJson.SelectToken("jeopsuNo")


        Select Case Trim(responseCd)
            Case "000"
                ' 정상 처리
                ' 처리 : 접수번호 할당
                Select Case Trim(minwonFg)
                    ' Code "1" links the receipt to chasu rows, found by the transmission number
                    ' that chasuSndUpdate stored earlier.
                    Case "1"        '    진료비
                        chasuAcUpdate(Saup, jeonsongNo, jeopsuNo, cUsrR.ID)
                    Case "2", "3"   '    본인부담, 비급여
                        ' sjreqlist keeps the two kinds apart by gubun. minwonFg "3" updates rows
                        ' with srl_gubun '1', and "2" updates rows with srl_gubun '0'. Any other
                        ' minwonFg matches no case, so nothing is written, yet the function still
                        ' returns True.
                        sjReqListAcUpdate(Saup, If(Trim(minwonFg) = "3", "1", "0"), jeonsongNo, jeopsuNo, cUsrR.ID)
                End Select
            Case Else
                Msg(responseMsg, MessageBoxButtons.OK, MsgIcon.Exclamation, "")
                Return False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Moves chasu rows to status '2' by matching on the site and the transmission number, then
    ''' stores the receipt number, user and timestamp. Every matching row for that site is updated;
    ''' a number that was never stored changes nothing.
    ''' </summary>
    Private Shared Sub chasuAcUpdate(ByVal Saup As String, ByVal sndNumber As String, ByVal acNumber As String, ByVal acUser As String)

        Dim strSQL = " UPDATE chasu SET 
       chasu_api = '2', 
       chasu_acnumber = '" & SqlEscape(acNumber) & "',
       chasu_acduser = '" & SqlEscape(acUser) & "',
       chasu_acddate = DATE_FORMAT(now(),'%Y%m%d%H%i%s')
       WHERE chasu_saup = '" & SqlEscape(Saup) & "' 
       AND chasu_sndnumber = '" & SqlEscape(sndNumber) & "' "

        My_EXECUTE(myCon, strSQL, WSREC.DBDir)
    End Sub
    ''' <summary>
    ''' Does the same update on sjreqlist, additionally narrowed by gubun, so rows of the other
    ''' gubun that share a transmission number stay untouched.
    ''' </summary>
    Private Shared Sub sjReqListAcUpdate(ByVal Saup As String, ByVal Gubun As String, ByVal sndNumber As String, ByVal acNumber As String, ByVal acUser As String)
        Dim strSQL = " UPDATE sjreqlist SET 
       srl_api = '2', 
       srl_acnumber = '" & SqlEscape(acNumber) & "',
       srl_acuser = '" & SqlEscape(acUser) & "',
       srl_acddate = DATE_FORMAT(now(),'%Y%m%d%H%i%s')
       WHERE srl_saup = '" & SqlEscape(Saup) & "' 
       AND srl_gubun = '" & SqlEscape(Gubun) & "' 
       AND srl_sndnumber = '" & SqlEscape(sndNumber) & "' "

        My_EXECUTE(myCon, strSQL, WSREC.DBDir)
    End Sub
    '-------------------------------------------------------------------------------------------
    ' 7. comp_ReqList_API 
    '-------------------------------------------------------------------------------------------
    Public Shared Function comp_ReqList_API(ByVal Saup As String, ByVal cheoriStatusFg As String, ByVal yocheongFromDt As String, ByVal yocheongToDt As String) As Boolean
        ' Lists request records filtered by processing status and by request date range. Success
        ' reflects only comwelAPISend; the reply text is discarded when the function returns.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject
            .Add("cheoriStatusFg", cheoriStatusFg)
            .Add("yocheongFromDt", yocheongFromDt)
            .Add("yocheongToDt", yocheongToDt)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        If Not comwelAPISend("/yoyang/comp/reqList",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function


    '-------------------------------------------------------------------------------------------
    ' 7-2. comp_ReqDetail_API 
    '-------------------------------------------------------------------------------------------
    Public Shared Function comp_ReqDetail_API(ByVal Saup As String, ByVal jeopsuNo As String) As Boolean
        ' Requests the detail of one request, sending only its receipt number. As with the other
        ' lookups, True means only that comwelAPISend succeeded.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject

            .Add("jeopsuNo", jeopsuNo)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        If Not comwelAPISend("/yoyang/comp/reqDetail",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    ' 8. search_Jinryobi_API
    '-------------------------------------------------------------------------------------------
    Public Shared Function search_Jinryobi_API(ByVal Saup As String, ByVal jeopsuNo As String) As Boolean
        ' Looks up claim-fee data by receipt number at "/yoyang/search/jinryobi". The body always
        ' holds a single jeopsuNo key, even when the value is blank.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject

            .Add("jeopsuNo", jeopsuNo)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""


        If Not comwelAPISend("/yoyang/search/jinryobi",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function


    '-------------------------------------------------------------------------------------------
    ' 9. search_Boninbudam_API
    '-------------------------------------------------------------------------------------------
    Public Shared Function search_Boninbudam_API(ByVal Saup As String, ByVal jeopsuNo As String) As Boolean
        ' Same single-key receipt-number request, sent to "/yoyang/search/boninbudam".
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject

            .Add("jeopsuNo", jeopsuNo)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""


        If Not comwelAPISend("/yoyang/search/boninbudam",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function


    '-------------------------------------------------------------------------------------------
    ' 10. search_Bigeupyeo_API
    '-------------------------------------------------------------------------------------------
    Public Shared Function search_Bigeupyeo_API(ByVal Saup As String, ByVal jeopsuNo As String) As Boolean
        ' Same single-key receipt-number request, sent to "/yoyang/search/bigeupyeo".
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject

            .Add("jeopsuNo", jeopsuNo)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""


        If Not comwelAPISend("/yoyang/search/bigeupyeo",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    ' 11. search_TongiList_API
    '-------------------------------------------------------------------------------------------
    Public Shared Function search_TongiList_API(ByVal Saup As String, ByVal jeopsuFromDt As String, ByVal jeopsuToDt As String, ByVal tongjiseoFg As String) As Boolean
        ' Searches notices by receipt date range and a notice type. All three keys are always
        ' sent, even when their values are blank.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject
            .Add("jeopsuFromDt", jeopsuFromDt)
            .Add("jeopsuToDt", jeopsuToDt)
            .Add("tongjiseoFg", tongjiseoFg)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        If Not comwelAPISend("/yoyang/search/tongiList",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    ' 12. search_Jeopsujeung_API
    '-------------------------------------------------------------------------------------------
    Public Shared Function search_Jeopsujeung_API(ByVal Saup As String, ByVal jeopsuNo As String) As Boolean
        ' Same single-key receipt-number request, sent to "/yoyang/search/jeopsujeung".
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject

            .Add("jeopsuNo", jeopsuNo)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        If Not comwelAPISend("/yoyang/search/jeopsujeung",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    ' 13. search_Bansongjeung_API
    '-------------------------------------------------------------------------------------------
    Public Shared Function search_Bansongjeung_API(ByVal Saup As String, ByVal jeopsuNo As String) As Boolean
        ' Same single-key receipt-number request, sent to "/yoyang/search/bansongjeung".
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject

            .Add("jeopsuNo", jeopsuNo)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""


        If Not comwelAPISend("/yoyang/search/bansongjeung",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    ' 14. payment_TongiView_API
    '-------------------------------------------------------------------------------------------
    Public Shared Function payment_TongiView_API(ByVal Saup As String, ByVal jeopsuNo As String) As Boolean
        ' Although the function name starts with payment, the request goes to
        ' "/yoyang/search/tongiView" with only the receipt number.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject

            .Add("jeopsuNo", jeopsuNo)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""


        If Not comwelAPISend("/yoyang/search/tongiView",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function

    '-------------------------------------------------------------------------------------------
    ' 16. payment_GaesanTongiView_API
    '-------------------------------------------------------------------------------------------
    Public Shared Function payment_GaesanTongiView_API(ByVal Saup As String, ByVal jeopsuNo As String) As Boolean
        ' Same single-key receipt-number request, sent to "/yoyang/search/gaesantongiView". The
        ' Boolean again reflects only whether the send succeeded.
        Dim oParamObject As New JObject()
        Dim strParams As String

        Dim rtnMessage As String
        With oParamObject

            .Add("jeopsuNo", jeopsuNo)
        End With

        strParams = oParamObject.ToString(Newtonsoft.Json.Formatting.None)
        rtnMessage = ""

        If Not comwelAPISend("/yoyang/search/gaesantongiView",
                            BaseListData.산재API연동.인증키,
                            BaseListData.산재API연동.핀코드,
                            WKSREC(Saup).SYoyangNo,
                            GetOnlyNumber(WKSREC(Saup).SaupNo),
                            strParams,
                            rtnMessage) Then
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' Turns a minwonFg code into its display label after trimming, so " 2 " also maps. The codes
    ''' are the ones receipt_Regist_API branches on; unknown or blank codes return "".
    ''' </summary>
    Public Shared Function minwonFgNameSeek(ByVal minwonFg As String) As String
        Select Case Trim(minwonFg)
            Case "1"        '    진료비
                Return "진료비"
            Case "2"        '    본인부담
                Return "본인부담치료비"
            Case "3"        '    비급여
                Return "비급여치료비"
            Case Else
                Return ""
        End Select
    End Function
End Class
