' Record structures for smart-check lists, check results, users, hospitals, pre-check results and
' review-adjustment results, plus helpers that reset these records, fill them from DataRow objects
' and turn stored codes into display labels. The readers share one pattern: clear or initialize
' the record, copy each column with Trim(value & "") so a null column becomes an empty string,
' then return the record. sclReadFromChart and the name lookups build MySQL text with values
' passed through SqlText, run it with My_SELECT on myCon, and take the first returned row. The
' code-to-label helpers map short code strings to Korean labels and return an empty string for any
' code they do not list.
Option Strict Off
Option Explicit On

Imports cspModCommon
Imports MySql.Data.MySqlClient

Module modSmartCheckStructure
    ''' <summary>
    ''' One smartchecklist row. sclReadFromRs fills each field from the scl_ column of the same
    ''' name, and sclRecordClear sets the defaults: Auto and giDup 0, Section and Check "0", all
    ''' other fields empty.
    ''' </summary>
    Public Structure smartCheckListRecord '스마트점검 점검리스트
        Dim Auto As Double '일련번호
        Dim Section As String '업무구분[1 진료분(전산심사),2 상병중복,3 약품중복,4 치료재료대중복,5 서식점검,6 적정성점검(약제)
        Dim Ym As String '심사년월
        Dim Week As String '주차
        Dim Saup As String '사업자번호
        Dim Weibgu As String '원외/원내
        Dim Chart As String '차트번호
        Dim Yuhyung As String '유형 1 일반내역,2 상병내역,3 원내처방내역,4 특정내역,5 명세서
        Dim Jinchal As String '통합 시 : 2019041120190411
        Dim Symd As String '계산 시작일
        Dim Eymd As String '종료일
        Dim ackGubun As String '인정구분
        Dim Inymd As String '내원일자
        Dim giDup As Long '기관별구분 : 0 일반, 1 대학병원 이외
        Dim mIlyun As String '명세서상 일련번호
        Dim Ibymd As String '입원일
        Dim Suname As String '환자 성명
        Dim sData As String '비고
        Dim Check As String '자동점검결과 0 미점검, 1 점검완료(자동)
        Dim inDate As String '입력일자
        Dim inUser As String '입력자ID
        Dim upDate As String '수정일자
        Dim upUser As String '수정자ID
        Dim Etc1 As String '청구서상 진료년월
        Dim Etc2 As String '청구서상 내원일자
        Dim Etc3 As String '명세서상 진료시작일자
        Dim Etc4 As String 'ETC4 
        Dim Etc5 As String 'ETC5
    End Structure

    ''' <summary>
    ''' One check-result row filled by scrReadFromRs from scr_ columns. Chart, mIlyun and Suname are
    ''' not read there, so records from that reader keep the empty values set by scrRecordClear.
    ''' </summary>
    Public Structure smartCheckResultRecord '스마트점검결과파일
        Dim sclAuto As Double  '리스트 일련번호 'smartchecklist 의 scl_auto 참조
        Dim Seq As Long '순번
        Dim Section As String '점검구분 1 진료분, 2 상병중복, 3 약품중복, 4 치료재료대 중복 , 5 서식점검
        Dim Gyobu As String '세부구분
        Dim type As String '유형
        Dim LineNO As Long '라인번호
        Dim yCode As String '코드
        Dim ysCode As String '약제보정번호
        Dim Ymd As String '날짜
        Dim errorCode As String '에러코드
        Dim errorMessage As String '에러메시지
        Dim Exception As String '제외주사, 제외약제
        Dim Gubun As String '1 심사주의, 2 산정누락, 3 산정가능, 4 심사조정, 5 서식주의, 6 서식조정
        Dim Etc1 As String 'ETC 1
        Dim Etc2 As String 'ETC 2
        Dim Etc3 As String 'ETC 3
        Dim Etc4 As String 'ETC 4
        Dim Etc5 As String 'ETC 5
        Dim Chart As String '차트번호
        Dim mIlyun As String '명세서상 일련번호
        Dim Suname As String '환자 성명
    End Structure

    ' 사용자 구조체
    Public Structure SmartUserRecord
        ''' <summary>
        ''' Only usrRecordClear touches this structure in this module; it empties every field,
        ''' including sMemberKey.
        ''' </summary>
        Dim Saup As String '사업자번호
        Dim sMemberKey As String
        Dim sYkiho As String '요양기호
        Dim sUserID As String 'User ID
        Dim sUserPW As String 'User비밀번호
        Dim sUserName As String 'User 이름
        Dim sUserTel As String 'User전화번호
        Dim sUserMac As String '컴퓨터 Mac Address
        Dim sUserIp As String 'User IP
        Dim sUserComName As String '컴퓨터 이름
        Dim uID As String '입력
    End Structure

    ''' <summary>
    ''' Reset by hospRecordClear. Unlike the user record, the reset leaves sMemberKey non-empty.
    ''' </summary>
    Public Structure hospitalRecord '병원정보
        Dim Saup As String '사업자번호
        Dim sMemberKey As String '멤버키
        Dim sYkiho As String '요양기호
        Dim sID As String '로그인ID
        Dim sPW As String '로그인PW
        Dim sHospName As String '병원명
        Dim sPostCode As String '우편번호
        Dim sAddress1 As String '주소1
        Dim sAddress2 As String '주소2
        Dim sDamdang As String '담당자
        Dim sTel As String '전화번호
        Dim SFax As String 'Fax번호
        Dim sSubject As String '진료과목
        Dim sExceptionPham As Boolean '적응증 점검 대상 제외
        Dim iPhysical_CNT As Integer 'Integer
    End Structure

    Public Structure preCheckResultRecord '착오점검파일
        Dim cl_NO As String '청구번호
        Dim dtl_Seq As String '진료순번
        Dim dtl_Cls As String '진류구분
        Dim ord_NO As String '처방전일련번호
        Dim line_NO As String '라인번호
        Dim ck_ID As String '점검ID
        Dim msg_Numb As String '메세지번호
        Dim msg_Desc As String '메세지설명
        Dim msg_Lvl As String '심각도
        ''' <summary>
        ''' Sets every field to an empty string, so a fresh record compares and concatenates as ""
        ''' before prlReadFromRs overwrites each field.
        ''' </summary>
        Sub Initialize()
            cl_NO = ""
            dtl_Seq = ""
            dtl_Cls = ""
            ord_NO = ""
            line_NO = ""
            ck_ID = ""
            msg_Numb = ""
            msg_Desc = ""
            msg_Lvl = ""
        End Sub
    End Structure

    Public Structure roiCheckResultRecord '심사조정내역서 항목
        Dim chungNO As String '청구번호
        Dim Ilyun As String '명세서 일련번호
        Dim Gyobu As String '업무구분
        Dim lineNO As String  '라인번호
        Dim msgGubun As String '메세지구분
        Dim msgType As String '메세지유형
        Dim msgCode As String '메세지코드
        Dim msgName As String '메세지명
        Dim samGubun As String '삭감구분
        Dim Yakgu As String '약구분
        Dim yCode As String '코드
        Dim Except As String '제외사유
        Dim Completion As String '조치내용
        Dim Comment As String '비고
        ''' <summary>
        ''' Same role as preCheckResultRecord.Initialize: rcrReadFromRs calls it so every field
        ''' starts as "".
        ''' </summary>
        Sub Initialize()
            chungNO = ""
            Ilyun = ""
            Gyobu = ""
            lineNO = ""
            msgGubun = ""
            msgType = ""
            msgCode = ""
            msgName = ""
            samGubun = ""
            Yakgu = ""
            yCode = ""
            Except = ""
            Completion = ""
            Comment = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Base-rule row filled by scbReadFromRs from scb_ columns. Every field, including the Symd and
    ''' Eymd dates, is kept as trimmed text, and no date parsing happens here.
    ''' </summary>
    Public Structure smartCheckBaseRecord '스마트점검기본파일
        Dim taskID As String
        Dim sGbn As String '구분
        Dim Group As String '그룹
        Dim Gubun As String '유형 상세
        Dim Code As String '코드
        Dim Symd As String '시작일자
        Dim Eymd As String '종료일자
        Dim groupYN As String '그룹일치 여부
        Dim Reason As String '선정사유
        Dim Plan As String '개선방안
    End Structure

    ''' <summary>
    ''' Appending "" turns Nothing into "" before MySqlHelper.EscapeString escapes quote and
    ''' backslash characters. The result carries no surrounding quotes, so each caller wraps it in
    ''' the single quotes of its WHERE clause.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value & "")
    End Function

    Public Sub hospRecordClear(ByRef ohospR As hospitalRecord)
        ohospR.Saup = ""
        ' The member key is reset to the fixed string "406" rather than emptied, so a cleared
        ' hospital record still carries that key.
        ohospR.sMemberKey = "406"
        ohospR.sYkiho = ""
        ohospR.sID = ""
        ohospR.sPW = ""
        ohospR.sHospName = ""
        ohospR.sPostCode = ""
        ohospR.sAddress1 = ""
        ohospR.sAddress2 = ""
        ohospR.sDamdang = ""
        ohospR.sTel = ""
        ohospR.SFax = ""
        ohospR.sSubject = ""
        ohospR.sExceptionPham = False
        ohospR.iPhysical_CNT = 0
    End Sub

    Public Sub usrRecordClear(ByRef ousrR As SmartUserRecord)
        ousrR.Saup = ""
        ousrR.sMemberKey = ""
        ousrR.sYkiho = ""
        ousrR.sUserID = ""
        ousrR.sUserPW = ""
        ousrR.sUserName = ""
        ousrR.sUserTel = ""
        ousrR.sUserMac = ""
        ousrR.sUserIp = ""
        ousrR.sUserComName = ""
        ousrR.uID = ""
    End Sub

    Public Sub scbRecordClear(ByRef oscbR As smartCheckBaseRecord)
        oscbR.taskID = ""
        oscbR.sGbn = ""
        oscbR.Group = ""
        oscbR.Gubun = ""
        oscbR.Code = ""
        oscbR.Symd = ""
        oscbR.Eymd = ""
        oscbR.groupYN = ""
        oscbR.Reason = ""
        oscbR.Plan = ""
    End Sub

    Public Function scbReadFromRs(ByVal dr As DataRow) As smartCheckBaseRecord
        Dim oscbR = New smartCheckBaseRecord
        scbRecordClear(oscbR)
        ' Trim(dr(...) & "") is the pattern used by every reader. A DBNull or Nothing column
        ' concatenates to "", so the field gets an empty string and no exception. Surrounding
        ' spaces from fixed-width columns are removed.
        oscbR.taskID = Trim(dr("scb_taskid") & "")
        oscbR.sGbn = Trim(dr("scb_sgbn") & "")
        oscbR.Group = Trim(dr("scb_group") & "")
        oscbR.Gubun = Trim(dr("scb_gubun") & "")
        oscbR.Code = Trim(dr("scb_code") & "")
        oscbR.Symd = Trim(dr("scb_symd") & "")
        oscbR.Eymd = Trim(dr("scb_eymd") & "")
        oscbR.groupYN = Trim(dr("scb_groupyn") & "")
        oscbR.Reason = Trim(dr("scb_reason") & "")
        oscbR.Plan = Trim(dr("scb_plan") & "")
        scbReadFromRs = oscbR
    End Function

    ''' <summary>
    ''' Section and Check default to "0" rather than empty. For Check, "0" is the not-yet-checked
    ''' value, so a cleared or unmatched record reads as not checked.
    ''' </summary>
    Public Sub sclRecordClear(ByRef osclR As smartCheckListRecord)
        osclR.Auto = 0.0
        osclR.Section = "0"
        osclR.Ym = ""
        osclR.Week = ""
        osclR.Saup = ""
        osclR.Weibgu = ""
        osclR.Chart = ""
        osclR.Yuhyung = ""
        osclR.Jinchal = ""
        osclR.Symd = ""
        osclR.Eymd = ""
        osclR.ackGubun = ""
        osclR.Inymd = ""
        osclR.giDup = 0
        osclR.mIlyun = ""
        osclR.Ibymd = ""
        osclR.Suname = ""
        osclR.sData = ""
        osclR.Check = "0"
        osclR.inDate = ""
        osclR.inUser = ""
        osclR.upDate = ""
        osclR.upUser = ""
        osclR.Etc1 = ""
        osclR.Etc2 = ""
        osclR.Etc3 = ""
        osclR.Etc4 = ""
        osclR.Etc5 = ""
    End Sub

    ''' <summary>
    ''' Looks up one list row by its identifying keys and loads it into osclR. It returns True when
    ''' a row matched, and False with osclR left in its cleared state when none matched. Section,
    ''' Saup, Weibgu, Chart and Yuhyung always filter. The remaining arguments are used only by the
    ''' branch that matches Section.
    ''' </summary>
    Public Function sclReadFromChart(ByRef osclR As smartCheckListRecord, ByVal Section As String, ByVal Ym As String, ByVal Week As String, ByVal Saup As String, ByVal Weibgu As String, _
                                     ByVal Chart As String, ByVal Yuhyung As String, ByVal Jinchal As String, ByVal Symd As String, ByVal Eymd As String, ByVal ackGubun As String, ByVal Inymd As String, ByVal giDup As Long) As Boolean
        ' Clearing first means a caller that ignores the False result still holds default values,
        ' not data from an earlier call.
        sclRecordClear(osclR)
        Dim chkDt As DataTable
        Dim sQuery As String = " SELECT * FROM smartchecklist "
        sQuery += vbNewLine + " WHERE scl_section = '" & SqlText(Section) & "' "
        sQuery += vbNewLine + " AND scl_saup = '" & SqlText(Saup) & "' "
        sQuery += vbNewLine + " AND scl_weibgu = '" & SqlText(Weibgu) & "' "
        sQuery += vbNewLine + " AND scl_chart = '" & SqlText(Chart) & "' "
        sQuery += vbNewLine + " AND scl_yuhyung = '" & SqlText(Yuhyung) & "' "
        ' Section is trimmed for this choice but sent untrimmed in the WHERE clause above. For
        ' example, " 1" takes the section-1 branch yet compares scl_section against " 1".
        Select Case Trim(Section)
            ' Section 1 identifies a row by week, month, acknowledgement code, visit date and
            ' institution flag. Jinchal, Symd and Eymd are ignored here.
            Case "1"
                sQuery += vbNewLine + " AND scl_week = '" & SqlText(Week) & "' "
                sQuery += vbNewLine + " AND scl_ym = '" & SqlText(Ym) & "' "
                sQuery += vbNewLine + " AND scl_ackgubun = '" & SqlText(ackGubun) & "' "
                sQuery += vbNewLine + " AND scl_inymd = '" & SqlText(Inymd) & "' "
                ' giDup is a Long joined as digits inside quotes, so 1 becomes '1'. It is not
                ' passed through SqlText.
                sQuery += vbNewLine + " AND scl_gidup = '" & giDup & "' "
            ' Every other section, including an unknown one, identifies the row by the Jinchal
            ' text and the start and end dates. Ym, Week, ackGubun, Inymd and giDup are ignored.
            Case Else
                sQuery += vbNewLine + " AND scl_jinchal = '" & SqlText(Jinchal) & "' "
                sQuery += vbNewLine + " AND scl_symd = '" & SqlText(Symd) & "' "
                sQuery += vbNewLine + " AND scl_eymd = '" & SqlText(Eymd) & "' "
        End Select
        chkDt = My_SELECT(myCon, sQuery, "")
        If chkDt.Rows.Count = 0 Then
            chkDt = Nothing
            sclReadFromChart = False
            Exit Function
        End If

        ' The query has no ORDER BY, so when several rows match, the row loaded is whichever one
        ' the result lists first.
        Dim dr As DataRow()
        dr = chkDt.Select()
        osclR = sclReadFromRs(dr(0))
        chkDt = Nothing
        sclReadFromChart = True
    End Function

    ''' <summary>
    ''' Copies one smartchecklist row into a new record. Text columns use the Trim(... &amp; "")
    ''' guard.
    ''' </summary>
    Public Function sclReadFromRs(ByVal dR As DataRow) As smartCheckListRecord
        Dim osclR = New smartCheckListRecord
        sclRecordClear(osclR)
        ' Auto and giDup are assigned straight from the column, and Option Strict Off converts
        ' them at run time. Unlike the text fields, these have no empty-string guard.
        osclR.Auto = dR("scl_auto")
        osclR.Section = Trim(dR("scl_section") & "")
        osclR.Ym = Trim(dR("scl_ym") & "")
        osclR.Week = Trim(dR("scl_week") & "")
        osclR.Saup = Trim(dR("scl_saup") & "")
        osclR.Weibgu = Trim(dR("scl_weibgu") & "")
        osclR.Chart = Trim(dR("scl_chart") & "")
        osclR.Yuhyung = Trim(dR("scl_yuhyung") & "")
        osclR.Jinchal = Trim(dR("scl_jinchal") & "")
        osclR.Symd = Trim(dR("scl_symd") & "")
        osclR.Eymd = Trim(dR("scl_eymd") & "")
        osclR.ackGubun = Trim(dR("scl_ackgubun") & "")
        osclR.Inymd = Trim(dR("scl_inymd") & "")
        osclR.giDup = dR("scl_gidup")
        osclR.mIlyun = Trim(dR("scl_milyun") & "")
        osclR.Ibymd = Trim(dR("scl_ibymd") & "")
        osclR.Suname = Trim(dR("scl_suname") & "")
        osclR.sData = Trim(dR("scl_sdata") & "")
        osclR.Check = Trim(dR("scl_check") & "")
        osclR.inDate = Trim(dR("scl_indate") & "")
        osclR.inUser = Trim(dR("scl_inuser") & "")
        osclR.upDate = Trim(dR("scl_update") & "")
        osclR.upUser = Trim(dR("scl_upuser") & "")
        osclR.Etc1 = Trim(dR("scl_etc1") & "")
        osclR.Etc2 = Trim(dR("scl_etc2") & "")
        osclR.Etc3 = Trim(dR("scl_etc3") & "")
        osclR.Etc4 = Trim(dR("scl_etc4") & "")
        osclR.Etc5 = Trim(dR("scl_etc5") & "")
        sclReadFromRs = osclR
    End Function

    ''' <summary>
    ''' Defaults mirror sclRecordClear: numeric keys 0, Section "0", every text field empty.
    ''' </summary>
    Public Sub scrRecordClear(ByRef oscrR As smartCheckResultRecord)
        oscrR.sclAuto = 0.0
        oscrR.Seq = 0
        oscrR.Section = "0"
        oscrR.Gyobu = ""
        oscrR.type = ""
        oscrR.LineNO = 0
        oscrR.yCode = ""
        oscrR.ysCode = ""
        oscrR.Ymd = ""
        oscrR.errorCode = ""
        oscrR.errorMessage = ""
        oscrR.Exception = ""
        oscrR.Gubun = ""
        oscrR.Etc1 = ""
        oscrR.Etc2 = ""
        oscrR.Etc3 = ""
        oscrR.Etc4 = ""
        oscrR.Etc5 = ""
        oscrR.Chart = ""
        oscrR.mIlyun = ""
        oscrR.Suname = ""
    End Sub

    Public Function scrReadFromRs(ByVal dR As DataRow) As smartCheckResultRecord
        Dim oscrR = New smartCheckResultRecord
        scrRecordClear(oscrR)
        ' sclAuto, Seq and LineNO are taken directly from the row and converted at run time. The
        ' text columns below use the trimming guard.
        oscrR.sclAuto = dR("scr_sclauto")
        oscrR.Seq = dR("scr_seq")
        oscrR.Section = Trim(dR("scr_section") & "")
        oscrR.Gyobu = Trim(dR("scr_gyobu") & "")
        oscrR.type = Trim(dR("scr_type") & "")
        oscrR.LineNO = dR("scr_lineno")
        oscrR.yCode = Trim(dR("scr_ycode") & "")
        oscrR.ysCode = Trim(dR("scr_yscode") & "")
        oscrR.Ymd = Trim(dR("scr_ymd") & "")
        oscrR.errorCode = Trim(dR("scr_errorcode") & "")
        oscrR.errorMessage = Trim(dR("scr_errormessage") & "")
        oscrR.Exception = Trim(dR("scr_exception") & "")
        oscrR.Gubun = Trim(dR("scr_gubun") & "")
        oscrR.Etc1 = Trim(dR("scr_etc1") & "")
        oscrR.Etc2 = Trim(dR("scr_etc2") & "")
        oscrR.Etc3 = Trim(dR("scr_etc3") & "")
        oscrR.Etc4 = Trim(dR("scr_etc4") & "")
        oscrR.Etc5 = Trim(dR("scr_etc5") & "")
        scrReadFromRs = oscrR
    End Function

    ''' <summary>
    ''' Builds a display label for a result's Gyobu value. The labels depend on Section: "0" gives
    ''' in-hospital or out-of-hospital, and "1" gives a detail type or a formatted 13-character
    ''' number. Any other Section, or a Gyobu not listed, returns "".
    ''' </summary>
    Public Function scrGyobuNameSeek(ByVal Section As String, ByVal Gyobu As String) As String
        Dim rtnStr As String = ""
        Select Case Trim(Section)
            Case "0"
                Select Case Trim(Gyobu)
                    Case "1"
                        rtnStr = "1 원내"
                    Case "2"
                        rtnStr = "2 원외"
                End Select
            Case "1"
                ' The length check uses the untrimmed Gyobu, so padding changes which path runs.
                ' Val reads the leading digits, and the format splits them 8-5: "1234567890123"
                ' becomes "12345678-90123". Val stops at the first non-digit, so "12345678A0123"
                ' yields 12345678, shown as "00012345-67800"? No: it shows as "00000000-12345678"
                ' widened, since Format pads only up to 13 digits.
                If Len(Gyobu) = 13 Then
                    rtnStr = Format(Val(Gyobu), "00000000-00000")
                Else
                    Select Case Trim(Gyobu)
                        Case "1"
                            rtnStr = "1 일반내역"
                        Case "2"
                            rtnStr = "2 상병내역"
                        Case "3"
                            rtnStr = "3 원내처방"
                        Case "4"
                            rtnStr = "4 특정내역"
                        Case "5"
                            rtnStr = "5 청구내역"
                    End Select
                End If
        End Select
        scrGyobuNameSeek = rtnStr
    End Function

    ''' <summary>
    ''' Resolves a code to its name, choosing the lookup table from Yakgu: "1" uses suga, "3" uses
    ''' yakga, "7" or "8" uses jaeryo.
    ''' </summary>
    Public Function yCodeNameSeek(ByVal yCode As String, Optional ByVal Yakgu As String = "") As String
        Dim rtn As String
        Select Case Trim(Yakgu)
            Case "1"
                rtn = sugaNameSeek(yCode)
            Case "3"
                rtn = yakgaNameSeek(yCode)
            Case "7", "8"
                rtn = jaeryoNameSeek(yCode)
            ' With a blank or unlisted Yakgu, the lookups run in the order yakga, jaeryo, suga,
            ' and the first non-blank name wins. This can cost up to three queries. If all three
            ' are blank, the result is the empty string from sugaNameSeek.
            Case Else
                rtn = yakgaNameSeek(yCode)
                If Trim(rtn) = "" Then rtn = jaeryoNameSeek(yCode)
                If Trim(rtn) = "" Then rtn = sugaNameSeek(yCode)
        End Select

        yCodeNameSeek = rtn
    End Function

    ''' <summary>
    ''' Returns the suga Korean name for the code, or "" when no row exists.
    ''' </summary>
    Public Function sugaNameSeek(ByVal yCode As String) As String
        Dim sugaDt As DataTable
        Dim sQuery As String = " SELECT su_kormyung FROM suga "
        sQuery += vbNewLine + " WHERE su_code = '" & SqlText(yCode) & "' "
        ' Rows are newest su_ymd first, so the name from row 0 belongs to the latest dated entry
        ' for the code.
        sQuery += vbNewLine + " ORDER BY su_ymd DESC "
        sugaDt = My_SELECT(myCon, sQuery, "")

        If sugaDt.Rows.Count < 1 Then
            sugaNameSeek = ""
        Else
            sugaNameSeek = Trim(sugaDt.Select()(0)("su_kormyung") & "")
        End If

    End Function

    ''' <summary>
    ''' Same approach as sugaNameSeek against yakga. ya_ymd descending makes row 0 the latest entry.
    ''' </summary>
    Public Function yakgaNameSeek(ByVal yCode As String) As String
        Dim yakgaDt As DataTable
        Dim sQuery As String = " SELECT ya_myung FROM yakga "
        sQuery += vbNewLine + " WHERE ya_code = '" & SqlText(yCode) & "' "
        sQuery += vbNewLine + " ORDER BY ya_ymd DESC "
        yakgaDt = My_SELECT(myCon, sQuery, "")

        If yakgaDt.Rows.Count < 1 Then
            yakgaNameSeek = ""
        Else
            yakgaNameSeek = Trim(yakgaDt.Select()(0)("ya_myung") & "")
        End If

    End Function

    ''' <summary>
    ''' Same approach against jaeryo. ij_ymd descending makes row 0 the latest entry.
    ''' </summary>
    Public Function jaeryoNameSeek(ByVal yCode As String) As String
        Dim jaeDt As DataTable
        Dim sQuery As String = " SELECT ij_myung FROM jaeryo "
        sQuery += vbNewLine + " WHERE ij_code = '" & SqlText(yCode) & "' "
        sQuery += vbNewLine + " ORDER BY ij_ymd DESC "
        jaeDt = My_SELECT(myCon, sQuery, "")

        If jaeDt.Rows.Count < 1 Then
            jaeryoNameSeek = ""
        Else
            jaeryoNameSeek = Trim(jaeDt.Select()(0)("ij_myung") & "")
        End If

    End Function

    ''' <summary>
    ''' Looks up the name for the code given in ysCode in the yj table, returning "" when nothing
    ''' matches.
    ''' </summary>
    Public Function ysNameSeek(ByVal ysCode As String) As String
        Dim ysDt As DataTable
        Dim sQuery As String = " SELECT jk_kormyung FROM yj "
        sQuery += vbNewLine + " WHERE ys_code = '" & SqlText(ysCode) & "' "
        ' No ORDER BY here, so with several matches the name comes from whichever row the result
        ' lists first.
        ysDt = My_SELECT(myCon, sQuery, "")
        If ysDt.Rows.Count < 1 Then
            ysNameSeek = ""
            Exit Function
        End If
        ysNameSeek = Trim(ysDt.Select()(0)("jk_kormyung") & "")
    End Function

    ''' <summary>
    ''' Returns the label for a result Gubun code and, through the ByRef gColor, the colour used to
    ''' show it. For example, "2" returns "2 산정누락" and sets gColor to Red.
    ''' </summary>
    Public Function scrGubunNameSeek(ByVal Gubun As String, ByRef gColor As System.Drawing.Color) As String
        Dim rtnStr As String
        Select Case Trim(Gubun) '1 심사주의, 2 산정누락, 3 산정가능, 4 심사조정, 5 서식주의, 6 서식조정
            Case "1"
                gColor = System.Drawing.Color.Cyan
                rtnStr = "1 심사주의"
            Case "2"
                gColor = System.Drawing.Color.Red
                rtnStr = "2 산정누락"
            Case "3"
                gColor = System.Drawing.Color.Green
                rtnStr = "3 산정가능"
            Case "4"
                gColor = System.Drawing.Color.Magenta
                rtnStr = "4 심사조정"
            Case "5"
                gColor = System.Drawing.Color.Blue
                rtnStr = "5 서식주의"
            Case "6"
                gColor = System.Drawing.Color.Olive
                rtnStr = "6 서식조정"
            ' Any other code, including an empty one, yields "" with Black, so callers always get
            ' a colour assigned.
            Case Else
                gColor = System.Drawing.Color.Black
                rtnStr = ""
        End Select
        scrGubunNameSeek = rtnStr
    End Function

    ''' <summary>
    ''' Copies one pre-check row. Every column is kept as trimmed text, including line_no and
    ''' dtl_seq.
    ''' </summary>
    Public Function prlReadFromRs(ByVal dR As DataRow) As preCheckResultRecord
        Dim oprlR As preCheckResultRecord = New preCheckResultRecord
        oprlR.Initialize()
        oprlR.cl_NO = Trim(dR("cl_no") & "")
        oprlR.dtl_Seq = Trim(dR("dtl_seq") & "")
        oprlR.dtl_Cls = Trim(dR("dtl_cls") & "")
        oprlR.ord_NO = Trim(dR("ord_no") & "")
        oprlR.line_NO = Trim(dR("line_no") & "")
        oprlR.ck_ID = Trim(dR("ck_id") & "")
        oprlR.msg_Numb = Trim(dR("msg_numb") & "")
        oprlR.msg_Desc = Trim(dR("msg_desc") & "")
        oprlR.msg_Lvl = Trim(dR("msg_lvl") & "")
        prlReadFromRs = oprlR
    End Function

    ''' <summary>
    ''' Maps a dtl_Cls letter to a detail label. The match is case-sensitive after trimming, so "p"
    ''' returns "".
    ''' </summary>
    Public Function prlGubunNameSeek(ByVal dtl_Cls As String) As String
        Dim rtnStr As String = ""

        Select Case Trim(dtl_Cls)
            Case "P"
                rtnStr = "원외"
            Case "I"
                rtnStr = "원내"
            Case "D"
                rtnStr = "상병"
            Case "E"
                rtnStr = "명세서"
            ' Both "S" and "C" map to the same 특정내역 label.
            Case "S"
                rtnStr = "특정내역"
            Case "C"
                rtnStr = "특정내역"
        End Select
        prlGubunNameSeek = rtnStr
    End Function

    ''' <summary>
    ''' Copies one review-adjustment row from rcr_ columns. All fields stay as trimmed text, so
    ''' lineNO is a string here, while smartCheckResultRecord holds LineNO as a Long.
    ''' </summary>
    Public Function rcrReadFromRs(ByVal dR As DataRow) As roiCheckResultRecord
        Dim orcrR As roiCheckResultRecord = New roiCheckResultRecord
        orcrR.Initialize()
        orcrR.chungNO = Trim(dR("rcr_chungno") & "")
        orcrR.Ilyun = Trim(dR("rcr_ilyun") & "")
        orcrR.Gyobu = Trim(dR("rcr_gyobu") & "")
        orcrR.lineNO = Trim(dR("rcr_lineno") & "")
        orcrR.msgGubun = Trim(dR("rcr_msggubun") & "")
        orcrR.msgType = Trim(dR("rcr_msgtype") & "")
        orcrR.msgCode = Trim(dR("rcr_msgcode") & "")
        orcrR.msgName = Trim(dR("rcr_msgname") & "")
        orcrR.samGubun = Trim(dR("rcr_samgubun") & "")
        orcrR.Yakgu = Trim(dR("rcr_yakgu") & "")
        orcrR.yCode = Trim(dR("rcr_ycode") & "")
        orcrR.Except = Trim(dR("rcr_except") & "")
        orcrR.Completion = Trim(dR("rcr_completion") & "")
        orcrR.Comment = Trim(dR("rcr_comment") & "")
        rcrReadFromRs = orcrR
    End Function

    ''' <summary>
    ''' Codes compare as exact strings after trimming, so "01" does not match "1" and returns "".
    ''' </summary>
    Public Function roiMsgGubunNameSeek(ByVal msgGubun As String) As String
        Dim rtnStr As String = ""
        Select Case Trim(msgGubun)
            Case "1"
                rtnStr = "EDI 조정"
            Case "2"
                rtnStr = "EDI 확인"
            Case "3"
                rtnStr = "전산심사"
            Case "4"
                rtnStr = "심사조정"
            Case "5"
                rtnStr = "심사확인"
            Case "6"
                rtnStr = "DUR 점검"
            Case "7"
                rtnStr = "심사누락"
            Case "8"
                rtnStr = "산정가능"
        End Select
        roiMsgGubunNameSeek = rtnStr
    End Function

    ''' <summary>
    ''' Types "1" to "17" are matched as strings, so "10" and "1" are distinct cases. Codes outside
    ''' this list return "".
    ''' </summary>
    Public Function roiMsgTypeNameSeek(ByVal msgType As String) As String
        Dim rtnStr As String = ""
        Select Case Trim(msgType)
            Case "1"
                rtnStr = "청구작성 착오"
            Case "2"
                rtnStr = "적응증(상병)"
            Case "3"
                rtnStr = "불인정상병"
            Case "4"
                rtnStr = "산정횟수"
            Case "5"
                rtnStr = "동시처방(병용)"
            Case "6"
                rtnStr = "필수항목"
            Case "7"
                rtnStr = "검사결과지"
            Case "8"
                rtnStr = "특정내역"
            Case "9"
                rtnStr = "산정지침"
            Case "10"
                rtnStr = "급여구분"
            Case "11"
                rtnStr = "금액산정 착오"
            Case "12"
                rtnStr = "연령점검"
            Case "13"
                rtnStr = "성별점검"
            Case "14"
                rtnStr = "산정가능"
            Case "15"
                rtnStr = "의료자원,현황"
            Case "16"
                rtnStr = "모니터링"
            Case "17"
                rtnStr = "기타점검"

        End Select
        roiMsgTypeNameSeek = rtnStr
    End Function

    ''' <summary>
    ''' Unlike the other maps, this one starts at "0". An unlisted value, including an empty one,
    ''' returns "".
    ''' </summary>
    Public Function roiSamGubunNameSeek(ByVal samGubun As String) As String
        Dim rtnStr As String = ""

        Select Case Trim(samGubun)
            Case "0"
                rtnStr = "청구서내역"
            Case "1"
                rtnStr = "명세서내역"
            Case "2"
                rtnStr = "상병내역"
            Case "3"
                rtnStr = "원내진료내역"
            Case "4"
                rtnStr = "원외처방내역"
            Case "5"
                rtnStr = "특정내역"
        End Select
        roiSamGubunNameSeek = rtnStr
    End Function

End Module
