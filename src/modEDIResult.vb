' Lookup helpers for EDI claim-result processing. The structures I010 through I0603 hold parsed
' result records as plain strings. Small Select Case functions turn single codes into Korean
' display labels. The query functions read the ed, chasu, f0102, f0203, f0603, yakga, op and
' resimsa tables through modCommon.My_SELECT on the shared modCommon.myCon connection, and every
' value placed inside a quoted SQL literal first passes through SqlLiteral. sayuGubun feeds its
' reason codes into SayuNameSeek, and ReSimsaNumSeek falls back to ReSimsaMaxNum or OpMaxNum when
' it needs a new eight-digit number.
Imports cspModCommon
Imports MySql.Data.MySqlClient

Module modEDIResult


    ''' <summary>
    ''' i010
    ''' </summary>
    Public Structure I010
        ''' <summary>
        ''' Every member is a String exactly as parsed, so counts and amounts such as Gensu and
        ''' Chung need Val or a similar conversion before any arithmetic.
        ''' </summary>
        Public Gubun As String '구분
        Public ChungguNO As String '청구번호
        Public JupsuGubun As String '요양환자 구분
        Public SeosikNO As String '요양환자 서식번호
        Public Yoyangkiho As String '요양환자 기호
        Public Tongjiymd As String '장표작성통지서 통지일자
        Public JupsuNO As String '전송건번호
        Public Gensu As String '개수
        Public Chung As String '청구금액
        Public Sayu As String '사유코드
        Public Chamgo As String '참고사항
        Public Version As String
        Public Chunggu As String
        Public Jupymd As String
        Public Ym As String
    End Structure
    ''' <summary>
    ''' Nothing in this structure ties the combined fields (Gunsu, Chung and their variants) to
    ''' their inpatient and outpatient parts, so whatever fills it must keep those sums consistent
    ''' itself.
    ''' </summary>
    Public Structure I020
        Public JupsuNO As String '전송건번호
        Public sChasu As String '재분리회차
        Public SeosikNO As String '요양환자 서식번호
        Public Yoyangkiho As String '요양환자 기호
        Public Fuymd As String '접수일자
        Public Tongjiymd As String '장표작성통지서 통지일자
        Public JupsuGubun As String '요양환자 구분
        Public BankNO As String '요양기관 번호
        Public bankCode As String '요양기관 기호
        Public IbGunsu As String '입원 개수
        Public IbsGunsu As String '입원 개수
        Public IbbGunsu As String '입원 개수
        Public IbjGunsu As String '입원 개수
        Public WeGunsu As String '외래 개수
        Public WesGunsu As String '외래 개수
        Public WebGunsu As String '외래 개수
        Public WejGunsu As String '외래 개수
        Public Gunsu As String '입원+외래 개수
        Public sGunsu As String '입원+외래 개수
        Public bGunsu As String '입원+외래 개수
        Public jGunsu As String '입원+외래 개수
        Public IbChung As String '입원 청구금액
        Public IbsKumak As String '입원 금액
        Public IbbKumak As String '입원 금액
        Public IbjKumak As String '입원 금액
        Public WeChung As String '외래 청구금액
        Public WesKumak As String '외래 금액
        Public WebKumak As String '외래 금액
        Public WejKumak As String '외래 금액
        Public Chung As String '입원+외래 청구금액
        Public sKumak As String '입원+외래 금액
        Public bKumak As String '입원+외래 금액
        Public jKumak As String '입원+외래 금액
        Public Tax As String '부가세
        Public juminTax As String '주민세
        Public soTax As String '소득세
        Public WonTax As String '원천세
        Public KwaKumak As String '과금액
        Public WhanKumak As String '환금액
        Public SunKumak As String '선택진료료총액
        Public ChaKumak As String '입원료차액총액
        Public ChaSogae As String '선택진료료차액소계
        Public SilKumak As String '실제환급금액
        Public Chamgo As String '참고사항
    End Structure
    ''' <summary>
    ''' Saup, Weibgu and Chasu have no comments but share their names with ByRef outputs of
    ''' ChasuSeek, which resolves those values from a claim number such as ChungguNO.
    ''' </summary>
    Public Structure I0201
        Public Version As String '송신서식버전
        Public JupsuNO As String '전송건번호
        Public sChasu As String '재분리회차
        Public SeosikNO As String '요양환자 서식번호
        Public Yoyangkiho As String '요양환자 기호
        Public Daepyo As String '대표여부
        Public sjGubun As String '신포구분
        Public sendNO As String '송신번호
        Public ChungguNO As String '청구번호
        Public Jupymd As String '접수일자
        Public Tongjiymd As String '장표작성통지서 통지일자
        Public Payymd As String '지급일
        Public soTax As String '소득세
        Public juminTax As String '주민세
        Public gongjeTax As String '공제세액계
        Public BankNO As String '요양기관 번호
        Public bankCode As String '요양기관 기호
        Public Gunsu1 As String '1: 개수
        Public Kumak1 As String '1: 금액
        Public Gunsu2 As String '2: 개수
        Public Kumak2 As String '2: 금액
        Public Gunsu3 As String '3: 개수
        Public Kumak3 As String '3: 금액
        Public Gunsu4 As String '4: 개수
        Public Kumak4 As String '4: 금액
        Public Gunsu5 As String '5: 개수
        Public Kumak5 As String '5: 금액
        Public pKumak As String '청구총금액
        Public sKumak As String '총삭감계
        Public gKumak As String '공제총금액
        Public jKumak As String '지급총금액
        Public Bigo As String '비고란
        Public Chamgo As String '참고사항
        Public Saup As String
        Public Weibgu As String
        Public Chasu As String
    End Structure
    ''' <summary>
    ''' JupsuNO, sChasu and mIlyun correspond by name to the jupNum, sChasu and mIlyun parameters
    ''' that sayuGubun and OpChk use to locate a statement.
    ''' </summary>
    Public Structure I0202
        Public JupsuNO As String '전송건번호
        Public sChasu As String '재분리회차
        Public mIlyun As String '명세서 일련번호
        Public Suname As String '환자성명
        Public Jinryogu As String '진료구분
        Public Sagoymd As String '요양사고발생일
        Public Gigan As String '요양기간
        Public Kumak1 As String '1: 금액
        Public Kumak2 As String '2: 금액
        Public Kumak3 As String '3: 금액
        Public Kumak4 As String '4: 금액
        Public Kumak5 As String '5: 금액
        Public Ilsu As String '입원일수
        Public Sayu As String '사유코드
        Public Chamgo As String '참고사항
    End Structure
    ''' <summary>
    ''' Several fields come in pairs, one plain and one with a 2 suffix (yCode/yCode2,
    ''' ysMyung/ysMyung2, Danga, Ilto, Chongto), and the existing comments mark the claimed and paid
    ''' drug names; ysMyungSeek can supply a name for either code.
    ''' </summary>
    Public Structure I0203
        Public JupsuNO As String '전송건번호
        Public sChasu As String '재분리회차
        Public mIlyun As String '명세서 일련번호
        Public LineNO As String '라인번호
        Public hmCode As String '항목코드
        Public Yakgu As String '약가
        Public yCode As String '약제코드
        Public ysMyung As String '청구약제코드명
        Public yCode2 As String '약제코드
        Public ysMyung2 As String '지급약제코드명
        Public Danga As String '금액
        Public Danga2 As String '금액
        Public Ilto As String '일투
        Public Ilto2 As String '일투
        Public Chongto As String '총투
        Public Chongto2 As String '총투
        Public sIlto As String '일투
        Public Kumak As String '금액
        Public joKumak As String '금액
        Public Sayu As String '사유코드
        Public Reason As String '사유
    End Structure
    ''' <summary>
    ''' Review-adjustment totals are kept per outcome: the adjusted, not-possible, held and
    ''' out-of-scope counts, each with a matching amount, plus the recognised amount OkChung, all as
    ''' unconverted strings.
    ''' </summary>
    Public Structure I0301
        Public JupsuNO As String '전송건번호
        Public SimsaChasu As String '심사조정회차
        Public SeosikNO As String '요양환자 서식번호
        Public Yoyangkiho As String '요양환자 기호
        Public Gubun As String '구분
        Public Tongjiymd As String '통지일자
        Public Gensu As String '개수
        Public SimsaGensu As String '심사조정개수
        Public NotGensu As String '심사조정 불능개수
        Public BoryuGensu As String '보류개수
        Public DisGensu As String '대상불능개수
        Public Chung As String '청구금액
        Public SimsaChung As String '심사조정청구금액
        Public NotChung As String '심사조정불능금액
        Public BoryuChung As String '보류금액
        Public DisChung As String '대상불능금액
        Public OkChung As String '인정금액
        Public Chamgo As String '참고사항
    End Structure
    ''' <summary>
    ''' Per-statement adjustment record carrying the claimed, recognised and out-of-scope amounts
    ''' for one mIlyun within a review round.
    ''' </summary>
    Public Structure I0302
        Public JupsuNO As String '전송건번호
        Public SimsaChasu As String '심사조정회차
        Public mIlyun As String '명세서 일련번호
        Public Suname As String '환자성명
        Public Chung As String '청구금액
        Public OkChung As String '인정금액
        Public DisChung As String '대상불능금액
    End Structure
    ''' <summary>
    ''' Per-line adjustment detail; Sayu holds a raw reason code that SayuNameSeek can translate
    ''' into a name and category.
    ''' </summary>
    Public Structure I0303
        Public JupsuNO As String '전송건번호
        Public SimsaChasu As String '심사조정회차
        Public mIlyun As String '명세서 일련번호
        Public LineNO As String '라인번호
        Public Sayu As String '사유코드
        Public Chamgo As String '참고사항
        Public DisKumak As String '인정금액
        Public DisIlto As String '일투
    End Structure
    ''' <summary>
    ''' Fields from Version through bankCode repeat those of I0201, while the amount section
    ''' differs: the total claim, agency amounts, the patient share rate and the tax deductions.
    ''' </summary>
    Public Structure I040
        Public Version As String '송신서식버전
        Public JupsuNO As String '전송건번호
        Public sChasu As String '재분리회차
        Public SeosikNO As String '요양환자 서식번호
        Public Yoyangkiho As String '요양환자 기호
        Public Daepyo As String '대표여부
        Public sjGubun As String '송수신구분
        Public sendNO As String '송신번호
        Public ChungguNO As String '청구번호
        Public Jupymd As String '접수일자
        Public Tongjiymd As String '장표작성통지서 통지일자
        Public Payymd As String '지급일
        Public BankNO As String '요양기관 번호
        Public bankCode As String '요양기관 기호
        Public Chung As String '청구총금액
        Public gKumak1 As String '공단총금액1
        Public gKumak2 As String '공단총금액2
        Public gYul As String '본인부담율
        Public gKumak3 As String '본인부담계
        Public soTax As String '소득세
        Public juminTax As String '주민세
        Public gongjeTax As String '공제세액계
        Public Sayu As String '삭감사유
        Public Chamgo As String '참고사항
        Public Saup As String
        Public Weibgu As String
        Public Chasu As String
    End Structure
    ''' <summary>
    ''' Header of an inquiry record keyed by TongNo; I0602 and I0603 carry the same TongNo.
    ''' </summary>
    Public Structure I0601
        Public TongNo As String '통합관리번호
        Public SeosikNO As String '요양환자 서식번호
        Public Yoyangkiho As String '요양환자 기호
        Public Damdang As String '담당자
        Public Chamjo As String '참조사항
    End Structure
    ''' <summary>
    ''' Lines within one application are distinguished by Sinno, sinGubun and LineNO under the
    ''' shared TongNo; SinGubunSeek gives sinGubun its label.
    ''' </summary>
    Public Structure I0602
        Public TongNo As String '통합관리번호
        Public Sinno As String '신청번호
        Public sinGubun As String '신청구분
        Public LineNO As String '라인번호
        Public JojaeGubun As String '조재구분
        Public InfoGubun As String '정보구분
        Public SinPcode As String '신고분진료행위코드
        Public Pmyung As String '진료행위명칭
        Public InfoNeyong As String '정보내용
        Public Dataneyong As String '데이터내용
        Public GubiSu As String '구비서류 매수
    End Structure
    ''' <summary>
    ''' Smallest of the three TongNo records, adding only a data-content type to the application
    ''' keys.
    ''' </summary>
    Public Structure I0603
        Public TongNo As String '통합관리번호
        Public Sinno As String '신청번호
        Public sinGubun As String '신청구분
        Public LineNO As String '라인번호
        Public DataGubun As String '데이터내용 구분
    End Structure

    ''' <summary>
    ''' Returns the ed_myung of the index-0 ed row for a site and reason code, searching first with
    ''' the given detail code and, if that finds nothing, again with an empty detail code. For
    ''' example, code X with detail 02 absent from ed falls back to the X row whose ed_sebucode is
    ''' empty. Only the first row is read when several match, and an empty string comes back when
    ''' neither search finds a row.
    ''' </summary>
    Public Function SayuSeek(ByVal edSite As String, ByVal edGubun As String, ByVal edSayu As String, Optional ByVal edSebuSayu As String = "") As String
        Dim rtnVal As String
        Dim strQuery As String
        Dim ldt As DataTable

        rtnVal = ""
        strQuery = " SELECT ed_myung FROM ed "
        strQuery = strQuery & vbCrLf & " WHERE ed_site = '" & SqlLiteral(edSite) & "' "
        strQuery = strQuery & vbCrLf & " AND ed_index = '0' "
        strQuery = strQuery & vbCrLf & " AND ed_code = '" & SqlLiteral(edSayu) & "' "
        strQuery = strQuery & vbCrLf & " AND ed_sebucode = '" & SqlLiteral(edSebuSayu) & "' "
        ' A blank or whitespace-only edGubun leaves the category unfiltered, so rows of any
        ' ed_gubun can match.
        If Trim(edGubun) <> "" Then
            strQuery = strQuery & vbCrLf & " AND ed_gubun = '" & SqlLiteral(edGubun) & "' "
        End If

        ' My_SELECT returns a DataTable whose Rows.Count decides whether the fallback query below
        ' runs.
        ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If ldt.Rows.Count = 0 Then
            ldt = Nothing
            strQuery = " SELECT ed_myung FROM ed "
            strQuery = strQuery & vbCrLf & " WHERE ed_site = '" & SqlLiteral(edSite) & "' "
            strQuery = strQuery & vbCrLf & " AND ed_index = '0' "
            strQuery = strQuery & vbCrLf & " AND ed_code = '" & SqlLiteral(edSayu) & "' "
            strQuery = strQuery & vbCrLf & " AND ed_sebucode = '' "
            If Trim(edGubun) <> "" Then
                strQuery = strQuery & vbCrLf & " AND ed_gubun = '" & SqlLiteral(edGubun) & "' "
            End If

            ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
            ' Both searches empty means no name: the function returns "" at once without reaching
            ' the read below.
            If ldt.Rows.Count = 0 Then
                ldt = Nothing
                SayuSeek = ""
                Exit Function
            End If

        End If

        ' Appending "" turns a DBNull column into an empty string before Trim, so a null name
        ' yields "" rather than an error.
        rtnVal = Trim(ldt.Rows(0).Item("ed_myung") & "")
        ldt = Nothing

        SayuSeek = rtnVal
    End Function
    ''' <summary>
    ''' 청구번호를 적용하여 사업장코드, 지원코드, 재분리병원여부 및 청구번호 필드값을 리턴
    ''' </summary>
    ''' <param name="ChungguNO">청구번호</param>
    ''' <param name="Saup">사업장코드</param>
    ''' <param name="Weibgu">지원코드</param>
    ''' <param name="Hanbang">재분리병원여부</param>
    ''' <param name="dbWeek">추가분리/원재단 재분리</param>
    ''' <param name="Yoyangkiho">요양기호</param>
    ''' <param name="Chasu">회차</param>
    ''' <param name="dbGubun">청구구분</param>
    ''' <param name="cNo">청구번호</param>
    Public Function ChasuSeek(ByVal ChungguNO As String, ByRef Saup As String, ByRef Weibgu As String, Optional ByRef Hanbang As String = "",
                           Optional ByRef dbWeek As String = "", Optional ByRef Yoyangkiho As String = "", Optional ByRef Chasu As String = "",
                           Optional ByRef dbGubun As String = "", Optional ByRef cNo As String = "") As Boolean
        ' Besides the Boolean result, the ByRef outputs carry the chasu row's site, branch,
        ' Hanbang flag, week, round and claim type, plus the parsed sequence text in cNo.
        Dim ldt As DataTable
        Dim strQuery As String
        Dim dbYm As String

        ' The first six characters are the year-month. When the seventh character is D (either
        ' case), the sequence is the three characters after it; otherwise it is characters 7 to
        ' 10. Example: six year-month characters then D012 gives cNo 012, and six characters then
        ' 0034 gives cNo 0034.
        dbYm = Left(ChungguNO, 6)
        If UCase(Mid(ChungguNO, 7, 1)) = "D" Then
            cNo = Mid(ChungguNO, 8, 3)
        Else
            cNo = Mid(ChungguNO, 7, 4)
        End If
        ' A non-numeric sequence clears every ByRef output, cNo included, and returns False
        ' without touching the database.
        If IsNumeric(cNo) = False Then
            ChasuSeek = False
            Saup = ""
            Weibgu = ""
            Hanbang = ""
            dbWeek = ""
            Yoyangkiho = ""
            Chasu = ""
            dbGubun = ""
            cNo = ""
            Exit Function
        End If
        strQuery = " SELECT * FROM chasu "
        strQuery = strQuery & vbCrLf & " WHERE chasu_ym = '" & SqlLiteral(dbYm) & "' "
        ' Val turns 0034 into 34, so chasu_chungno is compared as an unquoted number without
        ' leading zeros.
        strQuery = strQuery & vbCrLf & " AND chasu_chungno = " & Val(cNo) & " "

        ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        ' With no matching chasu row only the result is set to False; the ByRef outputs keep
        ' whatever values the caller passed in.
        If ldt.Rows.Count = 0 Then
            ldt = Nothing
            ChasuSeek = False
        Else
            Saup = Trim(ldt.Rows(0).Item("chasu_saup") & "")
            Weibgu = Trim(ldt.Rows(0).Item("chasu_weibgu") & "")
            dbWeek = Trim(ldt.Rows(0).Item("chasu_week") & "")
            Hanbang = Trim(ldt.Rows(0).Item("chasu_han") & "")
            Chasu = Trim(ldt.Rows(0).Item("chasu_chasu") & "")
            dbGubun = Trim(ldt.Rows(0).Item("chasu_gubun") & "")
            ldt = Nothing
            ' Yoyangkiho is looked up in modCommon.WKSREC by the site number only when chasu_saup
            ' is numeric and above zero; otherwise it keeps the caller's value.
            If Val(Saup) > 0 Then
                Yoyangkiho = modCommon.WKSREC(CInt(Saup)).Yoyangno
            End If
            ChasuSeek = True
        End If
    End Function
    ''' <summary>
    ''' Only trimmed 1, 2 and 3 get specific labels; any other value, blank included, is labelled as
    ''' an original claim (원청구).
    ''' </summary>
    Public Function ChungguSeek(ByVal Chunggu As String) As String
        Dim rtnVal As String
        Select Case Trim(Chunggu)
            Case "1"
                rtnVal = "보완"
            Case "2"
                rtnVal = "추가"
            Case "3"
                rtnVal = "분리"
            Case Else
                rtnVal = "원청구"
        End Select

        ChungguSeek = rtnVal
    End Function
    ''' <summary>
    ''' Only 4, 5 and 7 have labels; every other code returns an empty string.
    ''' </summary>
    Public Function YuhyungSeek(ByVal Yuhyung As String) As String
        Dim rtnVal As String = ""

        Select Case Trim(Yuhyung)
            Case "4"
                rtnVal = "건강보험"
            Case "5"
                rtnVal = "의료급여"
            Case "7"
                rtnVal = "보훈"
        End Select

        YuhyungSeek = rtnVal
    End Function
    ''' <summary>
    ''' UCase lets lower-case a and h match. Codes 6 and 7 have no entry here and return "", while
    ''' hyungNameSeek gives them pharmacy labels.
    ''' </summary>
    Public Function ChungguHyungte(ByVal hyungtae As String) As String
        Dim rtnVal As String = ""

        Select Case UCase(Trim(hyungtae))
            Case "1"  'In
                rtnVal = "입원"
            Case "2"  'Out
                rtnVal = "외래"
            Case "3"  'MhIn
                rtnVal = "정신과입원"
            Case "4"  'MhOut
                rtnVal = "정신과외래"
            Case "5"  'MhNait
                rtnVal = "정신과낮병동"
            Case "8"  'HanIn
                rtnVal = "한방입원"
            Case "9"  'HanOut
                rtnVal = "한방외래"
            Case "A"  '장기요양
                rtnVal = "장기요양"
            Case "H"  '혈액투석정액
                rtnVal = "혈액투석정액"
        End Select
        ChungguHyungte = rtnVal
    End Function
    ''' <summary>
    ''' nJabo changes the label only for codes 2, 4 and 7. The code is upper-cased but not trimmed,
    ''' so " 1" matches nothing and returns "".
    ''' </summary>
    Public Function JupsuGubunSeek(ByVal jupsuGubun As String, Optional ByVal nJabo As Boolean = False) As String
        Dim rtnVal As String = ""
        Select Case UCase(jupsuGubun)
            Case "1"
                rtnVal = "DRG 청구서"
            Case "2"
                If nJabo = True Then
                    rtnVal = "진료수가청구서"
                Else
                    rtnVal = "요양급여비용심사청구서"
                End If
            Case "3"
                rtnVal = "검체검사공급내역통보서"
            Case "4"
                If nJabo = True Then
                    rtnVal = "치료재료(비급여약제)구입내역통보서"
                Else
                    rtnVal = "치료재료(약제)구입내역통보서"
                End If
            Case "5"
                rtnVal = "PACS"
            Case "6"
                rtnVal = "정신과정액"
            Case "7"
                If nJabo = True Then
                    rtnVal = "자체조제(제제)약 내역통보서"
                Else
                    rtnVal = "노숙자및외국인근로자"
                End If
            Case "8"    '요양병원 장기요양
                rtnVal = "요양병원 장기요양"
            Case "9"    '요양병원 환자평가표
                rtnVal = "요양병원 환자평가표"
            Case "A"    '비용산정 통보서
                rtnVal = "비용산정 통보서"
        End Select

        JupsuGubunSeek = rtnVal
    End Function
    ''' <summary>
    ''' Only a trimmed 0 maps to the conversion-error label; every other input, blank included, maps
    ''' to the claim label.
    ''' </summary>
    Public Function SinGubunSeek(ByVal sinGubun As String) As String
        Dim rtnVal As String
        If Trim(sinGubun) = "0" Then
            rtnVal = "0 EDI접수시 변환오류반송"
        Else
            rtnVal = "1 요양급여비용 청구"
        End If

        SinGubunSeek = rtnVal
    End Function
    ''' <summary>
    ''' Only a trimmed Weibgu of 1 means inpatient, and anything else is treated as outpatient.
    ''' Hanbang Y in either case adds the (한방) suffix; Hanbang is not trimmed, so "Y " does not
    ''' count.
    ''' </summary>
    Public Function WeibguSeek(ByVal Weibgu As String, ByVal Hanbang As String) As String
        Dim rtnVal As String

        If Trim(Weibgu) = "1" Then
            If UCase(Hanbang) = "Y" Then
                rtnVal = "입원(한방)"
            Else
                rtnVal = "입원"
            End If
        Else
            If UCase(Hanbang) = "Y" Then
                rtnVal = "외래(한방)"
            Else
                rtnVal = "외래"
            End If
        End If

        WeibguSeek = rtnVal
    End Function
    ''' <summary>
    ''' Covers the same codes as ChungguHyungte plus pharmacy codes 6 and 7, with a different label
    ''' for H. The input is upper-cased but not trimmed.
    ''' </summary>
    Public Function hyungNameSeek(ByVal Hyung As String) As String
        Dim rtnVal As String = ""

        Select Case UCase(Hyung)
            Case "1"  'In
                rtnVal = "의과입원"
            Case "2"  'Out
                rtnVal = "의과외래"
            Case "3"  'MhIn
                rtnVal = "정신과입원"
            Case "4"  'MhOut
                rtnVal = "정신과외래"
            Case "5"  'MhNait
                rtnVal = "정신과낮병동"
            Case "6"  'YakIn
                rtnVal = "약국처방조제"
            Case "7"  'YakOut
                rtnVal = "약국직접조제"
            Case "8"  'HanIn
                rtnVal = "한방입원"
            Case "9"  'HanOut
                rtnVal = "한방외래"
            Case "A"  '장기요양
                rtnVal = "장기요양"
            Case "H"  '혈액투석정액
                rtnVal = "의급투석정액"
        End Select
        hyungNameSeek = rtnVal
    End Function
    ''' <summary>
    ''' Only the two-digit codes 00 to 07 are recognised; a single-digit 1 does not equal 01 and
    ''' returns "".
    ''' </summary>
    Public Function JiwonMyungSeek(ByVal jiwonCode As String) As String
        Dim rtnVal As String = ""
        Select Case Trim(jiwonCode)
            Case "00"
                rtnVal = "본원"
            Case "01"
                rtnVal = "서울지원"
            Case "02"
                rtnVal = "부산지원"
            Case "03"
                rtnVal = "대구지원"
            Case "04"
                rtnVal = "광주지원"
            Case "05"
                rtnVal = "대전지원"
            Case "06"
                rtnVal = "수원지원"
            Case "07"
                rtnVal = "창원지원"
        End Select

        JiwonMyungSeek = rtnVal
    End Function
    ''' <summary>
    ''' Code 3 combines the refund and recovery labels; codes outside 1 to 3 return "".
    ''' </summary>
    Public Function ChungResultMyungSeekt(ByVal Gubun As String) As String
        Dim rtnVal As String = ""
        Select Case Trim(Gubun)
            Case "1"
                rtnVal = "환급"
            Case "2"
                rtnVal = "환수"
            Case "3"
                rtnVal = "환수+환급"
        End Select
        ChungResultMyungSeekt = rtnVal
    End Function
    ''' <summary>
    ''' Only 1 (material) and 2 (procedure) map to labels; all other values return "".
    ''' </summary>
    Public Function gasanNameSeek(ByVal Gasan As String) As String
        Dim rtnVal As String = ""
        Select Case Trim(Gasan)
            Case "1"
                rtnVal = "재료"
            Case "2"
                rtnVal = "행위"
        End Select

        gasanNameSeek = rtnVal
    End Function
    ''' <summary>
    ''' Reads the reason and detail-reason codes of one record from f0203, matched on five keys
    ''' including Chilyun, or from f0603, matched on four keys without Chilyun. It then asks
    ''' SayuNameSeek with site 0 for the name. Code receives the raw reason code, Myung the name,
    ''' and Gubun the translated category.
    ''' </summary>
    Public Sub sayuGubun(ByVal TbName As String, ByVal sChasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByRef Gubun As String, Optional ByRef Myung As String = "", Optional ByRef Code As String = "", Optional ByVal isList As Boolean = False)
        Dim LdtCode As DataTable
        Dim SayuSebu As String
        Dim strQuery As String

        strQuery = ""
        If TbName = "f0203" Then
            strQuery = " SELECT f0203_sayu AS sayu, f0203_sebusayu AS sebusayu FROM f0203 "
            strQuery = strQuery & vbCrLf & " WHERE f0203_schasu = '" & SqlLiteral(sChasu) & "' "
            strQuery = strQuery & vbCrLf & " AND f0203_jupnum = '" & SqlLiteral(jupNum) & "' "
            strQuery = strQuery & vbCrLf & " AND f0203_mcnum = '" & SqlLiteral(mcNum) & "' "
            strQuery = strQuery & vbCrLf & " AND f0203_chilyun = '" & SqlLiteral(Chilyun) & "' "
            strQuery = strQuery & vbCrLf & " AND f0203_milyun = '" & SqlLiteral(mIlyun) & "' "
        ElseIf TbName = "f0603" Then
            strQuery = " SELECT f0603_sayu AS sayu, f0603_sebusayu AS sebusayu FROM f0603 "
            strQuery = strQuery & vbCrLf & " WHERE f0603_schasu = '" & SqlLiteral(sChasu) & "' "
            strQuery = strQuery & vbCrLf & " AND f0603_jupnum = '" & SqlLiteral(jupNum) & "' "
            strQuery = strQuery & vbCrLf & " AND f0603_mcnum = '" & SqlLiteral(mcNum) & "'  "
            strQuery = strQuery & vbCrLf & " AND f0603_milyun = '" & SqlLiteral(mIlyun) & "'  "
        End If

        LdtCode = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        ' No matching row clears Myung and Gubun but leaves Code as the caller passed it.
        If LdtCode.Rows.Count = 0 Then
            Myung = ""
            Gubun = ""
        Else
            ' The aliases sayu and sebusayu are read as Sayu and SebuSayu; the DataTable column
            ' lookup falls back to a case-insensitive match, so the differing case still resolves.
            Code = Trim(LdtCode.Rows(0).Item("Sayu") & "")
            SayuSebu = Trim(LdtCode.Rows(0).Item("SebuSayu") & "")
            ' Gubun is passed ByRef, so the category SayuNameSeek translates comes straight back
            ' to this method's caller.
            Myung = SayuNameSeek("0", Code, SayuSebu, Gubun, isList)
        End If

        LdtCode = Nothing
    End Sub
    ''' <summary>
    ''' Looks up the ed name and category for a reason code, ignoring rows whose ed_gubun is A. The
    ''' first search uses the exact detail code. If that finds nothing, the second search drops the
    ''' detail filter and takes the first row for the code with any detail.
    ''' </summary>
    Public Function SayuNameSeek(ByVal edSite As String, ByVal Sayu As String, Optional ByVal SebuSayu As String = "", Optional ByRef Gubun As String = "", Optional ByVal isList As Boolean = False) As String
        Dim rtnVal As String
        Dim ldt As DataTable
        Dim strQuery As String

        strQuery = " SELECT ed_gubun, ed_myung FROM ed "
        strQuery = strQuery & vbLf & " WHERE ed_site = '" & SqlLiteral(edSite) & "' "
        strQuery = strQuery & vbLf & " AND ed_gubun <> 'A' "
        strQuery = strQuery & vbLf & " AND ed_index = '0' "
        strQuery = strQuery & vbLf & " AND ed_code = '" & SqlLiteral(Sayu) & "' "
        strQuery = strQuery & vbLf & " AND ed_sebucode = '" & SqlLiteral(SebuSayu) & "' "
        ' With isList the highest ed_gubun is read first; without it the first row is whatever
        ' order the database returns.
        If isList = True Then
            strQuery = strQuery & vbLf & " ORDER BY ed_gubun DESC "
        End If

        ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If ldt.Rows.Count = 0 Then
            ldt = Nothing
            strQuery = " SELECT ed_gubun, ed_myung FROM ed "
            strQuery = strQuery & vbLf & " WHERE ed_site = '" & SqlLiteral(edSite) & "' "
            strQuery = strQuery & vbLf & " AND ed_gubun <> 'A' "
            strQuery = strQuery & vbLf & " AND ed_index = '0' "
            strQuery = strQuery & vbLf & " AND ed_code = '" & SqlLiteral(Sayu) & "' "
            ' The fallback does not require an empty detail code as SayuSeek does. With isList its
            ' tie-breaker is the lowest ed_sebucode, so ties go to the smallest detail code.
            If isList = True Then
                strQuery = strQuery & vbLf & " ORDER BY ed_gubun DESC, ed_sebucode ASC "
            End If

            ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
            ' Both searches empty sets Gubun to "" and returns "", so callers see no category and
            ' no name.
            If ldt.Rows.Count = 0 Then
                ldt = Nothing
                Gubun = ""
                SayuNameSeek = ""
                Exit Function
            End If
        End If

        rtnVal = Trim(ldt.Rows(0).Item("ed_myung") & "")
        Gubun = Trim(ldt.Rows(0).Item("ed_gubun") & "")
        ldt = Nothing

        ' Category letters become labels: A or B becomes 불능, C 보류, D 조정 and E 자격. Any other value
        ' is returned as read. Because the queries exclude A, only B reaches the first label from
        ' the database.
        Select Case Trim(Gubun)
            Case "A", "B"
                Gubun = "불능"
            Case "C"
                Gubun = "보류"
            Case "D"
                Gubun = "조정"
            Case "E"
                Gubun = "자격"
        End Select

        SayuNameSeek = rtnVal
    End Function
    Public Sub resultJogunSet(ByRef odeR As DBEntri, ByVal dbSde As String, ByVal dbGubun As String,
                              ByVal dbChasu As String, ByVal dbYm As String, ByVal dbWeek As String,
                              ByVal dbSaup As String, ByVal dbWeibgu As String, ByVal dbYuhyung As String, ByVal dbHanbang As String)
        '*** 환수위치 구분에서 준비구뮨의 설정 ***
        odeR.dbSde = dbSde
        ' Copies the claim-selection values onto the DBEntri passed ByRef and takes dbGDir from
        ' WSREC.EdiDir, so later calls that read WSREC see the same directory.
        odeR.dbGubun = dbGubun
        odeR.dbChasu = dbChasu
        odeR.dbYm = dbYm
        odeR.dbWeek = dbWeek

        odeR.dbSaup = dbSaup
        odeR.dbWeibgu = dbWeibgu
        odeR.dbYuhyung = dbYuhyung
        odeR.dbGDir = WSREC.EdiDir
        ' Hanbang Y in either case sets dbYh to H; any other value, blank included, sets it to Y.
        odeR.dbYh = If(UCase(dbHanbang) = "Y", "H", "Y")  '지원코드 설정에 한방외래 입원 입력후 !!!

    End Sub
    Public Function ChasuChk(ByVal Chilyun As String, ByRef TbName As String, ByRef Saup As String, Optional ByRef Weibgu As String = "", Optional ByRef dbGubun As String = "",
                             Optional ByRef dbWeek As String = "", Optional ByRef Hanbang As String = "", Optional ByRef Ym As String = "", Optional ByRef Sde As String = "", Optional ByRef Chasu As String = "") As Boolean
        ' Parses the claim number differently from ChasuSeek. When everything from the seventh
        ' character is numeric it becomes the sequence; otherwise everything from the eighth is
        ' used, and the text goes into the query without Val. Example: six characters then D012
        ' gives 012.
        Dim ldt As DataTable
        Dim strQuery As String
        Dim cNo As String

        If IsNumeric(Mid(Chilyun, 7)) = True Then
            cNo = Mid(Chilyun, 7)
        Else
            cNo = Mid(Chilyun, 8)
        End If

        ' If neither reading is numeric the result is False and every ByRef output is left
        ' untouched.
        If IsNumeric(cNo) = False Then
            ChasuChk = False
            Exit Function
        End If

        strQuery = " SELECT * FROM chasu  "
        strQuery = strQuery & vbCrLf & " WHERE chasu_ym = '" & SqlLiteral(Left(Chilyun, 6)) & "'   "
        strQuery = strQuery & vbCrLf & " AND chasu_chungno = " & cNo & " "

        ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If ldt.Rows.Count = 0 Then
            ChasuChk = False
        Else
            Ym = Trim(ldt.Rows(0).Item("chasu_ym") & "")
            Chasu = Trim(ldt.Rows(0).Item("chasu_chasu") & "")
            Saup = Trim(ldt.Rows(0).Item("chasu_saup") & "")
            Weibgu = Trim(ldt.Rows(0).Item("chasu_weibgu") & "")
            Sde = Trim(ldt.Rows(0).Item("chasu_sde") & "")
            dbGubun = Trim(ldt.Rows(0).Item("chasu_gubun") & "")
            dbWeek = Trim(ldt.Rows(0).Item("chasu_week") & "")
            Hanbang = Trim(ldt.Rows(0).Item("chasu_han") & "")
            ' The table name is plain concatenation: gi, then chasu_sde, chasu_gubun, chasu_chasu
            ' and chasu_ym, so a blank column simply drops out. Example: sde A, gubun 1, chasu 2
            ' and ym YYYYMM give giA12YYYYMM.
            TbName = "gi" & Sde & dbGubun & Chasu & Ym

            ChasuChk = True
        End If
        ldt = Nothing
    End Function
    ''' <summary>
    ''' Finds the claim number stored in f0102_chnum for a transmission number. With no row it
    ''' returns False and leaves Chilyun unchanged; otherwise Chilyun receives the first row's
    ''' value.
    ''' </summary>
    Public Function ChNumQuery(ByVal jupNum As String, ByRef Chilyun As String) As Boolean
        Dim ldt As DataTable
        Dim strQuery As String

        strQuery = " SELECT f0102_chnum FROM f0102 "
        strQuery = strQuery & vbCrLf & " WHERE f0102_jupnum = '" & SqlLiteral(jupNum) & "'  "
        ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If ldt.Rows.Count = 0 Then
            ldt = Nothing
            ChNumQuery = False
            Exit Function
        End If

        Chilyun = Trim(ldt.Rows(0).Item("f0102_chnum") & "")
        ldt = Nothing
        ChNumQuery = True
    End Function
    ''' <summary>
    ''' Returns the drug name from the yakga row with the latest ya_ymd for the code, or the fixed
    ''' text 미등록 when the code has no row.
    ''' </summary>
    Public Function ysMyungSeek(ByVal yCode As String) As String
        Dim rtnVal As String
        Dim ldt As DataTable
        Dim strQuery As String

        strQuery = " SELECT ya_myung FROM yakga "
        strQuery = strQuery & vbCrLf & " WHERE ya_code = '" & SqlLiteral(yCode) & "' "
        strQuery = strQuery & vbCrLf & " ORDER BY ya_ymd DESC "
        ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If ldt.Rows.Count = 0 Then
            rtnVal = "미등록"
        Else
            rtnVal = Trim(ldt.Rows(0).Item("ya_myung") & "")
        End If
        ldt = Nothing
        Return rtnVal
    End Function
    ''' <summary>
    ''' Same f0102 lookup as ChNumQuery but returns the claim number directly, "" when absent. A
    ''' non-blank Ym also restricts the match to that f0102_ym.
    ''' </summary>
    Public Function ChungguNOSeek(ByVal acNumber As String, Optional ByVal Ym As String = "") As String
        Dim rtnVal As String
        Dim ldt As DataTable
        Dim strQuery As String

        strQuery = " SELECT f0102_chnum FROM f0102 "
        strQuery = strQuery & vbCrLf & " WHERE f0102_jupnum = '" & SqlLiteral(acNumber) & "' "
        If Trim(Ym) <> "" Then
            strQuery = strQuery & vbCrLf & " AND f0102_ym = '" & SqlLiteral(Ym) & "' "
        End If
        ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If ldt.Rows.Count = 0 Then
            rtnVal = ""
        Else
            rtnVal = Trim(ldt.Rows(0).Item("f0102_chnum") & "")
        End If
        ldt = Nothing
        Return rtnVal
    End Function
    ''' <summary>
    ''' Parses the claim number exactly as ChasuSeek does. It returns True only when the matching
    ''' chasu row has chasu_han Y in either case; a non-numeric sequence or a missing row gives
    ''' False.
    ''' </summary>
    Public Function chasuHanbangSeek(ByVal ChungguNO As String) As Boolean
        Dim rtnVal As Boolean
        Dim ldt As DataTable
        Dim strQuery As String
        Dim dbYm As String
        Dim cNo As String

        dbYm = Left(ChungguNO, 6)
        If UCase(Mid(ChungguNO, 7, 1)) = "D" Then
            cNo = Mid(ChungguNO, 8, 3)
        Else
            cNo = Mid(ChungguNO, 7, 4)
        End If
        If IsNumeric(cNo) = False Then
            rtnVal = False
        Else
            strQuery = " SELECT * FROM chasu "
            strQuery = strQuery & vbCrLf & " WHERE chasu_ym = '" & SqlLiteral(dbYm) & "' "
            strQuery = strQuery & vbCrLf & " AND chasu_chungno = " & Val(cNo) & " "
            ldt = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
            If ldt.Rows.Count = 0 Then
                rtnVal = False
            Else
                rtnVal = False
                If UCase(Trim(ldt.Rows(0).Item("chasu_han") & "")) = "Y" Then
                    rtnVal = True
                End If
            End If
            ldt = Nothing
        End If
        Return rtnVal
    End Function
    ''' <summary>
    ''' The next number is the largest op_num in the whole resimsa table plus one, zero-padded to
    ''' eight digits. IFNULL makes an empty table yield 0 and so 00000001.
    ''' </summary>
    Public Sub ReSimsaMaxNum(ByVal jupNum As String, ByVal mcNum As String, ByVal sChasu As String, ByVal Tymd As String, ByRef Num As String)
        Dim LdtMAX As DataTable
        Dim strQuery As String
        strQuery = " SELECT IFNULL(MAX(op_num), 0) AS maxnum FROM resimsa "
        LdtMAX = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If LdtMAX.Rows.Count = 0 Then
            Num = "00000001"
        Else
            ' Example: a stored maximum of 41 gives 00000042.
            Num = Format(Val(Trim(LdtMAX.Rows(0).Item("maxnum") & "")) + 1, "00000000")
        End If

        LdtMAX = Nothing
    End Sub
    ''' <summary>
    ''' Same numbering as ReSimsaMaxNum but over the op table: its maximum op_num plus one, padded
    ''' to eight digits.
    ''' </summary>
    Public Sub OpMaxNum(ByVal jupNum As String, ByVal mcNum As String, ByVal sChasu As String, ByVal Tymd As String, ByRef Num As String)
        Dim LdtMAX As DataTable
        Dim strQuery As String
        strQuery = " SELECT IFNULL( MAX(op_num), 0) AS maxopnum FROM op "
        LdtMAX = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If LdtMAX.Rows.Count = 0 Then
            Num = "00000001"
        Else
            Num = Format(Val(Trim(LdtMAX.Rows(0).Item("maxopnum") & "")) + 1, "00000000")
        End If

        LdtMAX = Nothing
    End Sub
    ''' <summary>
    ''' Returns True with the first op_num when an op row matches jupNum, mcNum, sChasu and Tymd.
    ''' OpChk runs the same search narrowed to one statement and line.
    ''' </summary>
    Public Function OpAddChk(ByVal jupNum As String, ByVal mcNum As String, ByVal sChasu As String, ByVal Tymd As String, ByVal mIlyun As String, ByVal julNum As String, Optional ByRef opNum As String = "") As Boolean
        Dim LopDT As DataTable
        Dim strQuery As String

        '* 청구번호 확인
        strQuery = "  SELECT op_num  FROM   op  "
        strQuery = strQuery & vbCrLf & " WHERE op_jupnum = '" & SqlLiteral(jupNum) & "'   "
        strQuery = strQuery & vbCrLf & "  AND  op_mcnum = '" & SqlLiteral(mcNum) & "'  "
        strQuery = strQuery & vbCrLf & "  AND  op_schasu = '" & SqlLiteral(sChasu) & "'  "
        strQuery = strQuery & vbCrLf & "  AND  op_tymd = '" & SqlLiteral(Tymd) & "'  "

        LopDT = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If LopDT.Rows.Count > 0 Then
            opNum = LopDT.Rows(0).Item("op_num")
            OpAddChk = True
        Else
            OpAddChk = False
        End If

    End Function
    Public Function OpChk(ByVal jupNum As String, ByVal mcNum As String, ByVal sChasu As String, ByVal Tymd As String, ByVal mIlyun As String, ByVal julNum As String, Optional ByRef opNum As String = "") As Boolean
        Dim LopDT As DataTable
        Dim Lno As String
        Dim strQuery As String

        ' The line number is tried both as given and padded to three digits, so 7 also finds a
        ' stored 007. A non-numeric julNum pads to 000 through Val.
        Lno = Format(Val(julNum), "000")
        '* 청구번호 확인
        strQuery = "  SELECT op_num  FROM   op  "
        strQuery = strQuery & vbCrLf & " WHERE op_jupnum = '" & SqlLiteral(jupNum) & "'   "
        strQuery = strQuery & vbCrLf & "  AND  op_mcnum = '" & SqlLiteral(mcNum) & "'  "
        strQuery = strQuery & vbCrLf & "  AND op_schasu = '" & SqlLiteral(sChasu) & "'  "
        strQuery = strQuery & vbCrLf & "  AND  op_tymd = '" & SqlLiteral(Tymd) & "'  "
        strQuery = strQuery & vbCrLf & "  AND  op_milyun = '" & SqlLiteral(mIlyun) & "'  "
        strQuery = strQuery & vbCrLf & "  AND  ( op_julnum = '" & SqlLiteral(julNum) & "'  " & " OR  op_julnum = '" & SqlLiteral(Lno) & "'  )   "

        LopDT = modCommon.My_SELECT(modCommon.myCon, strQuery, "")
        If LopDT.Rows.Count > 0 Then
            opNum = LopDT.Rows(0).Item("op_num")
            OpChk = True
        Else
            OpChk = False
        End If
        LopDT = Nothing
    End Function
    ''' <summary>
    ''' Reuses the op_num of an existing resimsa row with the same jupNum, mcNum, sChasu and Tymd.
    ''' When no such row exists it takes the next resimsa number from ReSimsaMaxNum.
    ''' </summary>
    Public Sub ReSimsaNumSeek(ByVal jupNum As String, ByVal mcNum As String, ByVal sChasu As String, ByVal Tymd As String, ByRef Num As String)
        Dim LdtExist As DataTable
        Dim strSql As String
        strSql = " SELECT op_num FROM resimsa "
        strSql = strSql & vbCrLf & " WHERE op_jupnum = '" & SqlLiteral(jupNum) & "'   "
        strSql = strSql & vbCrLf & " AND op_mcnum = '" & SqlLiteral(mcNum) & "'  "
        strSql = strSql & vbCrLf & " AND op_schasu = '" & SqlLiteral(sChasu) & "'  "
        strSql = strSql & vbCrLf & " AND op_tymd = '" & SqlLiteral(Tymd) & "'  "

        LdtExist = modCommon.My_SELECT(modCommon.myCon, strSql, "")

        If LdtExist.Rows.Count = 0 Then
            ReSimsaMaxNum(jupNum, mcNum, sChasu, Tymd, Num)
        Else
            ' A matching row whose op_num is null draws its number from the op table through
            ' OpMaxNum rather than from resimsa.
            If IsDBNull(LdtExist.Rows(0).Item("op_num")) Then
                OpMaxNum(jupNum, mcNum, sChasu, Tymd, Num)
            Else
                Num = LdtExist.Rows(0).Item("op_num")
            End If
        End If
        LdtExist = Nothing
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string; any other value is escaped by MySqlHelper.EscapeString so
    ''' it can sit inside the single-quoted literals the queries build.
    ''' </summary>
    Private Function SqlLiteral(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(value)
    End Function

#Region "디렉토리 설정"
    ''' <summary>
    ''' Picks a directory setting from WSREC by Hanbang and Weib, lower-cases it and appends Saup.
    ''' Example: Hanbang n, Weib 1, DiskDir D:\EDI\ and Saup 3 give d:\edi\3.
    ''' </summary>
    Public Function EDIResultDBNmsetting(ByVal Weib As String, ByVal Saup As String, ByVal Hanbang As String) As String
        Dim rtnVal As String

        ' Hanbang is upper-cased but not trimmed, and only a trimmed Weib of 1 selects the
        ' inpatient setting: Setup39 for Hanbang, DiskDir otherwise. Any other Weib selects
        ' Setup38 or GdiskDir.
        If UCase(Hanbang) = "Y" Then
            If Trim(Weib) = "1" Then
                rtnVal = LCase(Trim(WSREC.Setup39)) & Saup
            Else
                rtnVal = LCase(Trim(WSREC.Setup38)) & Saup
            End If
        Else
            If Trim(Weib) = "1" Then
                rtnVal = LCase(Trim(WSREC.DiskDir)) & Saup
            Else
                rtnVal = LCase(Trim(WSREC.GdiskDir)) & Saup
            End If
        End If
        Return rtnVal
    End Function

#End Region
End Module
