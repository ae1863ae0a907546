' Loads one claim record into the review screen and its detail forms. GaumseakDetailDisplay_2
' builds a single SELECT against the gi table for the current file, keyed by the selected patient
' and claim, and copies the first returned row into gData. It then hands gData to frmDetail2 and
' to either frmDetail_Y or frmDetail_H. After that it runs the section readers and the
' type-specific DetailList routine. Last, it runs the optional pre-check, result and viewer
' loaders. Window redraw is locked for the whole load and released in a Finally block.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports DevComponents.DotNetBar
Imports cspModCommon.modCommon
Imports cspModCommon.Record
Imports cspModels.commonModels
Imports cspVarSetup.varSetup
Imports MySql.Data.MySqlClient
Imports Newtonsoft.Json
Imports cspControls.ucInputBox
Imports cspDrawPrint

Imports Newtonsoft.Json.Linq
Imports FarPoint.Win

Partial Public Class frmSimsa
    Inherits Form

    ''' <summary>
    ''' aRow is the grid row chosen by the user. Myungdan is passed on to GDataSet, and NewMoni
    ''' decides which grid supplies the acknowledgement label.
    ''' </summary>
    Public Sub GaumseakDetailDisplay_2(ByVal aRow As Integer, Optional ByVal Myungdan As Boolean = False)
        Dim strSql As String
        Dim Dt1 As DataTable
        Dim clickTime As String
        Dim Kiho As String = ""
        Dim Table1 As String = ""
        Dim gDatas As GumData

        ' A negative row means nothing is selected, so the method does no work and changes no
        ' state.
        If aRow < 0 Then Return
        clickTime = Format(Now, "HHmm")
        Kiho = Format(Now.Date, "yyyyMMdd")

        ' GDataSet runs before any gData field is read. The query key below depends on
        ' gData.Chart, Yuhyung, ackGubun and giDup.
        GDataSet(Myungdan, False, gDatas)
        ' Val drops any non-numeric text and the mask pads to five digits, so an Ilyun of "12"
        ' shows as "00012".
        txtNum.Text = Format(Val(gData.Ilyun), "00000")
        If NewMoni = True Then
            ' When NewMoni is set, the label comes from column 2 of sprMdsub and NewonColor gets
            ' that row's 진료일자 value. Otherwise the label comes from column 4 of sprMyungdan.
            lblAckGubun.Text = sprMdsub.Sheets(0).Cells(aRow, 2).Value
            NewonColor(sprMdsub.Sheets(0).Cells(aRow, sprMdsub.Sheets(0).Columns("진료일자").Index).Value)
        Else
            lblAckGubun.Text = sprMyungdan.ActiveSheet.Cells(aRow, 4).Value
        End If

        ' Table1 is cleared so that only HanbangGubun's output decides the table name passed to
        ' TableExist. If that check fails, the whole display, including the lock and every loader,
        ' is skipped.
        Table1 = ""
        HanbangGubun(deR.dbSaup, "", Table1)

        If TableExist(myCon, Table1, deR.dbGDbName, "gi" & deR.dbGFile, False) Then
            ' Drawing stays frozen until the IntPtr.Zero call in the Finally at the end of this
            ' block.
            LockWindowUpdate(Me.Handle)
            Try
            StopDetail = False

            strSql = " SELECT gi_week, gi_inymd, gi_section, gi_sutak, gi_naewonil, gi_ilsu, gi_jupsuno, gi_gongsangchk, gi_kigan,  gi_balhanghaesu, "
            ' Decryptsql supplies the expression for the gi_jumin column. gi_enctype is selected
            ' next to it because DecryptValue needs both values to produce the shown resident
            ' number.
            strSql += Decryptsql("gi_jumin", "gi_jumin") & ", gi_enctype, "
            strSql += vbCrLf & " gi_chohaesu, gi_chosimhaesu, gi_jaehaesu, gi_jaesimhaesu, gi_ctchong, gi_mrichong, gi_1hap, gi_2hap, gi_gasanyul,gi_gasankum, gi_drugmargin, "
            strSql += vbCrLf & " gi_schong,gi_chong, gi_bon, gi_jangkikum, gi_jiwon, gi_daebulkum, gi_chung, gi_chongkumak, gi_achongkumak, gi_bhbonkumak, gi_bchung, gi_etc5, "
            strSql += vbCrLf & " gi_pchongkumak, gi_pbonkumak, gi_pchungkumak, gi_pbchungkumak, gi_ilyun, gi_acceptno, gi_vouchno, gi_suname, "
            ' The CASE turns the gi_jongbl code into a display label, for example '7' becomes
            ' '2종장애'. Any code not listed gives NULL, which the read of jongbl in the type 5
            ' branch turns into an empty label.
            strSql += vbCrLf & " CASE WHEN gi_jongbl = '1' then '1종' "
            strSql += vbCrLf & vbTab & vbTab & "  WHEN gi_jongbl = '2' then '2종' "
            strSql += vbCrLf & vbTab & vbTab & "  WHEN gi_jongbl = '4' then '행려' "
            strSql += vbCrLf & vbTab & vbTab & "  WHEN gi_jongbl = '7' then '2종장애' "
            strSql += vbCrLf & vbTab & vbTab & "  WHEN gi_jongbl = '9' then '외국인/노숙자' "
            strSql += vbCrLf & " END jongbl, "

            ' The source of the SaupMyung subquery depends on the claim type. The period check is
            ' a string comparison, which works because dbYm is fixed-width YYYYMM: "201306" is
            ' less than "201307", so a type 07 claim from that month uses the jh lookup.
            If Trim(gData.Yuhyung) = "07" And Trim(deR.dbYm) >= "201307" Then
                strSql = strSql & vbCrLf & " IFNULL( (SELECT br_myung FROM " & WSREC.DBDir & ".br WHERE br_code = CONCAT('09', gi_saupkiho)) , '') "
            ElseIf Trim(gData.Yuhyung) = "08" Then
                ' For type 08, the first bh row for this chart whose bh_chymd is on or after the
                ' claim's gi_chymd is used.
                strSql = strSql & vbCrLf & " IFNULL( (SELECT bh_upchemyung FROM " & WSREC.DBDir & ".bh WHERE bh_chart = '" & SqlText(gData.Chart) & "' AND bh_yuhyung = '08' AND bh_chymd >= gi_chymd ORDER BY bh_chymd LIMIT 1) , '') "
            Else
                strSql = strSql & vbCrLf & " IFNULL( (SELECT jh_saupmyung FROM " & WSREC.DBDir & ".jh WHERE jh_saupkiho =  gi_saupkiho) , '' ) "
            End If
            ' Every branch wraps its subquery in IFNULL, so saupmyung is never NULL and the Trim
            ' on it later cannot get DBNull.
            strSql = strSql & vbCrLf & " as SaupMyung,"
            strSql = strSql & vbCrLf & " gi_ibymd, gi_etc4, gi_chymd, gi_teymd, gi_saupkiho, gi_style, gi_achong, gi_bchong, gi_etc1  "
            ' gi_etc9 and drgMyung exist in the result only for gubun D or O. The read of those
            ' columns further down uses the same test, and the two must stay in step, because
            ' reading a missing column from a DataRow throws.
            If UCase(deR.dbGubun) = "D" Or UCase(deR.dbGubun) = "O" Then
                ' The subquery takes the sdr name with the latest sdr_ymd not after gi_chymd, that
                ' is, the name that was valid on the claim start date.
                strSql = strSql & vbCrLf & ", gi_etc9, " _
                                & "IFNULL( (SELECT sdr_myung FROM " & WSREC.DBDir & ".sdr WHERE sdr_ycode = gi_etc9  AND sdr_ymd <= gi_chymd  ORDER BY sdr_ymd DESC LIMIT 1), '')  as drgMyung"
            End If
            strSql = strSql & vbLf & ",gi_gongjeno, gi_simsachasu, gi_nextilyun, gi_drgkumak, gi_dchongkumak, gi_etc15, gi_itsanghae "
            strSql = strSql & "  FROM  gi" & deR.dbGFile & " "
            strSql = strSql & vbCrLf & " WHERE gi_saup = '" & SqlText(deR.dbSaup) & "' "
            strSql = strSql & vbCrLf & " AND gi_weibgu = '" & SqlText(deR.dbWeibgu) & "' "
            strSql = strSql & vbCrLf & " AND gi_chart = '" & SqlText(gData.Chart) & "' "
            strSql = strSql & vbCrLf & " AND gi_yuhyung = '" & SqlText(gData.Yuhyung) & "'  "
            strSql = strSql & vbCrLf & " AND gi_ackgubun = '" & SqlText(gData.ackGubun) & "' "
            strSql = strSql & vbCrLf & " AND gi_dup =  " & gData.giDup & " "
            ' Only when dbWeibgu is "2" is the week part of the row key.
            If deR.dbWeibgu = "2" Then
                strSql = strSql & vbCrLf & " AND gi_week = '" & SqlText(deR.dbWeek) & "' "
            End If

            Dt1 = My_SELECT(myCon, strSql, deR.dbGDbName)
            ' If no row matches, gData keeps its earlier values and every label below is left as
            ' it was. The pre-check, result and viewer steps after this block still run.
            If Dt1.Rows.Count > 0 Then
                ' Only the first matching row is read.
                Dim gArow() As DataRow = Dt1.Select()
                gData.jupsuNO = Trim(gArow(0)("gi_jupsuno") & "")   '접수번호
                gData.Ilyun = Trim(gArow(0)("gi_ilyun") & "")   '일련번호
                gData.Gongsang = Trim(gArow(0)("gi_gongsangchk") & "")            '공상여부
                lblJupNo.Text = gData.jupsuNO
                lblGongsang.Text = gData.Gongsang
                gData.Week = Trim(gArow(0)("gi_week") & "")          '주차
                gData.Inymd = Trim(gArow(0)("gi_inymd") & "")           '내원일자
                gData.Section = Trim(gArow(0)("gi_section") & "")         '구간
                gData.Suname = Trim(gArow(0)("gi_suname") & "")          '성명
                gData.Jumin = DecryptValue(Trim(gArow(0)("gi_jumin") & ""), Trim(gArow(0)("gi_enctype") & ""))
                lblJumin.Text = gData.Jumin
                gData.SutakGu = Trim(gArow(0)("gi_sutak") & "")          '외래수탁구분
                gData.Naewonil = Trim(gArow(0)("gi_naewonil") & "")
                ' These dates are cleared first so that claim types which do not set them show
                ' blanks rather than another claim's dates in the date boxes at the end.
                gData.FIbymd = ""
                gData.Ibymd = ""
                gData.Chungymd = ""
                gData.Teymd = ""

                gData.saupKiho = Trim(gArow(0)("gi_saupkiho") & "")
                gData.jaboYN = Trim(gArow(0)("gi_etc1") & "") '[계약제동의 30],[임의비급여 50]
                gData.itVcode = Trim(gArow(0)("gi_etc15") & "")
                gData.itSanghae = Trim(gArow(0)("gi_itsanghae") & "")
                gData.checkIlyun = ""
                ' checkIlyun is filled only for types 04 and 05 while pre-checking is in use. It
                ' is later passed to the pre-check and ROI routines.
                If WSREC.preCheckUsing Then
                    Select Case Trim(gData.Yuhyung)
                        Case "04", "05"
                            gData.checkIlyun = Trim(gArow(0)("gi_nextilyun") & "") '연계 일련번호
                    End Select
                End If
                ' The branch uses Val, so a dbYuhyung of "04" matches Case 4.
                Select Case Val(deR.dbYuhyung)
                    Case 4, 5, 7
                        ' When dbWeibgu is "1", the first and last dates come from the
                        ' gi_chymd/gi_teymd range. Otherwise they come from gi_inymd.
                        If Trim(deR.dbWeibgu) = "1" Then
                            gData.FIbymd = Trim(gArow(0)("gi_etc4") & "")
                            gData.Ibymd = Trim(gArow(0)("gi_ibymd") & "")        '입원일자
                            gData.Chungymd = Trim(gArow(0)("gi_chymd") & "")       '청구시작일
                            gData.Teymd = Trim(gArow(0)("gi_teymd") & "")         '청구완료일
                            gData.Firstymd = gData.Chungymd
                            gData.Lastymd = gData.Teymd
                            If UCase(deR.dbGubun) = "D" Or UCase(deR.dbGubun) = "O" Then

                                lblDRGCode.Text = Trim(gArow(0)("gi_etc9") & "")
                                lblDRGName.Text = Trim(gArow(0)("drgMyung") & "")
                            End If
                        Else
                            gData.Firstymd = Trim(gArow(0)("gi_inymd") & "")
                            ' If gi_inymd is empty, FirstDateSeek derives both ends from Naewonil
                            ' within dbYm; the flag is False for the first date and True for the
                            ' last. If gi_inymd is present, the claim covers that single day.
                            If Trim(gData.Firstymd) = "" Then
                                gData.Firstymd = FirstDateSeek(gData.Naewonil, deR.dbYm, False)
                                gData.Lastymd = FirstDateSeek(gData.Naewonil, deR.dbYm, True)
                            Else
                                gData.Lastymd = Trim(gData.Firstymd)
                            End If

                        End If
                        If Val(deR.dbYuhyung) = 7 Then
                            lblacceptNo.Text = Trim(gArow(0)("gi_acceptno") & "")
                            lblVouchNo.Text = Trim(gArow(0)("gi_vouchno") & "")
                        End If

                    ' For type 08, Firstymd/Lastymd and Chungymd/Teymd hold the same
                    ' gi_chymd/gi_teymd pair.
                    Case 8
                        gData.Ibymd = Trim(gArow(0)("gi_ibymd") & "")        '입원일자
                        gData.Firstymd = Trim(gArow(0)("gi_chymd") & "")       '청구시작일
                        gData.Lastymd = Trim(gArow(0)("gi_teymd") & "")         '청구완료
                        gData.Chungymd = gData.Firstymd
                        gData.Teymd = gData.Lastymd
                        lblSanJeaMyung.Text = Trim(gArow(0)("gi_simsachasu") & "")
                        lblsanjaeYmd.Text = Dtrim(gArow(0)("gi_gongjeno") & "")
                End Select
                If Trim(deR.dbWeibgu) = "1" Then
                    txtItVCode.Text = Trim(gData.itVcode)

                    ' jaboYN is compared as text. An empty value or "05" is below "1" and passes,
                    ' while "30" or "50" does not.
                    If UCase(deR.dbGubun) = "L" And Trim(gData.jaboYN) < "1" And Trim(gData.Yulaek) = "9" Then
                        txtSpGubun.Text = ichSpGubunSeek(gData.Chart, gData.Yuhyung, gData.Ibymd, gData.Chungymd, gData.jaboYN)
                    End If
                End If

                '일부 변수를 다른 폼에서 사용 하기 위해서 Public형으로 선언한  gdataSet(id.. 변수에 담아 놓고..
                '로드시 다시 넘겨준다.
                frmDetail2.gData = gData       '공통 변수 
                ' Both gData assignments happen before the section readers and the DetailList
                ' calls, which also run on these forms. Only the form that matches dbYh receives
                ' gData.
                If deR.dbYh = "Y" Then  '양한방 구분에 따라서.
                    frmDetail_Y.gData = gData   '양방
                Else
                    frmDetail_H.gData = gData  '한방
                End If

                gsRead()

                ' geRead runs only for dbYh "Y" or gubun "Q". The gnRead and gcRead calls below
                ' always run.
                If deR.dbYh.ToUpper = "Y" Or UCase(deR.dbGubun) = "Q" Then geRead()  '양방+분만계 

                ' gnTotalRead runs first. Each gnRead call then handles one section code from "01"
                ' to "19". Code "13" is read as four sub-codes, "01" to "04", instead of once with
                ' an empty sub-code.
                gnTotalRead()
                gnRead("01", "", "")    '검체, 혈액 및 체액검사료
                gnRead("02", "", "")    '미생물및면역혈청검사료
                gnRead("03", "", "")    '세포병리및조직병리검사료
                gnRead("04", "", "")    '방사선과진단료
                gnRead("05", "", "")    '핵의학과진단료
                gnRead("06", "", "")    '마취료
                gnRead("07", "", "")    '물리치료료
                gnRead("08", "", "")    '정신요법료
                gnRead("09", "", "")    '수혈료
                gnRead("10", "", "")    '전혈
                gnRead("11", "", "")    '혈액제제
                gnRead("12", "", "")    '분획제제
                gnRead("13", "01", "")    '수혈관리료
                gnRead("13", "02", "")    '수혈관리료
                gnRead("13", "03", "")    '수혈관리료
                gnRead("13", "04", "")    '수혈관리료
                gnRead("14", "", "")    '처치
                gnRead("15", "", "")    '수술비
                gnRead("16", "", "")    '영양급식관리료
                gnRead("17", "", "")    '재활치료료
                gnRead("18", "", "")    '정신사회재활치료료(지지적정신요법료)
                gnRead("19", "", "")    '향정신성의약품
                gcRead()

                ' An empty business code leaves whatever lblKiho already showed.
                If gData.saupKiho <> "" Then lblKiho.Text = gData.saupKiho

                '자격+구분코드(2자리)+종별 = 계약기관명칭
                If Val(deR.dbYuhyung) <> 8 Then lblMyung.Text = Trim(gArow(0)("saupmyung"))


                ' Types 4 and 5 fill the sprSk sheet only when it already has a row. Types 4, 5
                ' and 7 show the day count in Txtilsu for weibgu "2" and in Txtilsu1 otherwise. In
                ' the Txtilsu1 case, gi_style "1" selects optIb and any other value selects optTe.
                Select Case Val(deR.dbYuhyung)
                    Case 4
                        With sprSk.Sheets(0)
                            If .RowCount > 0 Then
                                .Cells(0, .Columns("기간").Index).Text = gArow(0)("gi_kigan")

                                If deR.dbWeibgu = "2" Then
                                    Txtilsu.Text = Format(Val(gArow(0)("gi_ilsu")), "#,0")
                                Else
                                    Txtilsu1.Text = Format(Val(gArow(0)("gi_ilsu")), "#,0")
                                    If Trim(gArow(0)("gi_style") & "") = "1" Then
                                        optIb.Checked = True
                                    Else
                                        optTe.Checked = True
                                    End If
                                End If

                            End If
                        End With
                        ' The full row is handed on, so the DetailList routine reads its own
                        ' columns straight from gArow(0).
                        If deR.dbYh.ToUpper = "Y" Then
                            frmDetail_Y.DetailList4_Yang(deR.dbWeibgu, gArow(0))
                        Else
                            frmDetail_H.DetailList4_Han(deR.dbWeibgu, gArow(0))
                        End If
                    Case 5
                        With sprSk.Sheets(0)
                            If .RowCount > 0 Then
                                .Cells(0, .Columns("기간").Index).Text = gArow(0)("gi_kigan")
                                lblJong.Text = Trim(gArow(0)("jongbl") & "")
                                If deR.dbWeibgu = "2" Then
                                    Txtilsu.Text = Format(Val(gArow(0)("gi_ilsu")), "#,0")
                                Else
                                    Txtilsu1.Text = Format(Val(gArow(0)("gi_ilsu")), "#,0")
                                    If Trim(gArow(0)("gi_style") & "") = "1" Then
                                        optIb.Checked = True
                                    Else
                                        optTe.Checked = True
                                    End If
                                End If
                            End If
                        End With
                        If deR.dbYh.ToUpper = "Y" Then
                            frmDetail_Y.DetailList5_Yang(deR.dbWeibgu, gArow(0))
                        Else
                            frmDetail_H.DetailList5_Han(deR.dbWeibgu, gArow(0))
                        End If

                    Case 7
                        If deR.dbWeibgu = "2" Then
                            Txtilsu.Text = Format(Val(gArow(0)("gi_ilsu")), "#,0")
                        Else
                            Txtilsu1.Text = Format(Val(gArow(0)("gi_ilsu")), "#,0")
                            If Trim(gArow(0)("gi_style") & "") = "1" Then
                                optIb.Checked = True
                            Else
                                optTe.Checked = True
                            End If
                        End If

                        If deR.dbYh.ToUpper = "Y" Then
                            frmDetail_Y.DetailList7_Yang(deR.dbWeibgu, gArow(0))
                        Else
                            frmDetail_H.DetailList7_Han(deR.dbWeibgu, gArow(0))
                        End If

                    ' Type 08 shows only the date range and day count on this form. The remaining
                    ' fields go through DetailList8.
                    Case 8
                        mtxtJinYmd1.Text = Dtrim(gData.Firstymd)   '진료기간 - 일자만
                        mtxtJinYmd2.Text = Dtrim(gData.Lastymd)
                        LblSilIlsu.Text = Format(Val(gArow(0)("gi_ilsu")), "#,0")
                        If deR.dbYh.ToUpper = "Y" Then
                            frmDetail_Y.DetailList8_Yang(deR.dbWeibgu, gArow(0))
                        Else
                            frmDetail_H.DetailList8_Han(deR.dbWeibgu, gArow(0))
                        End If

                End Select

                '일수 검토는 전역변수로 처리했음..다른 폼에서 처리.

                If deR.dbWeibgu <> "2" Then
                    ' For any weibgu except "2", the four date boxes show the values set above, or
                    ' blanks where the claim type did not set them.
                    mTxtFIbymd.Text = Dtrim(gData.FIbymd)
                    mTxtIbymd.Text = Dtrim(gData.Ibymd) '입원일자
                    mTxtSYmd.Text = Dtrim(gData.Chungymd)
                    mTxtEymd.Text = Dtrim(gData.Teymd)
                End If

                Dt1 = Nothing
            End If

            '선인증 체크 [ 양방, 외래, 연계구분 ]
            If deR.dbYh.ToUpper = "Y" And WSREC.preCheckUsing Then
                Select Case Trim(WSREC.preCheckSite)
                    Case "1"    'AOK 선인증 체크 / FTP
                        smartCheckResultList()
                    Case "2"    '외부 API 통신 체크
                        Select Case Trim(gData.Yuhyung)
                            Case "05"
                                ' The key is dbYm plus a four-character suffix: "0001" for type 05
                                ' and "0000" otherwise. For example, 201307 becomes "2013070001"
                                ' for a type 05 claim.
                                preCheckResultList(Me.deR.dbYm + "0001", gData.checkIlyun, gData.Firstymd)
                            Case Else
                                preCheckResultList(Me.deR.dbYm + "0000", gData.checkIlyun, gData.Firstymd)
                        End Select
                    Case "3"    'ROI 체크 / FTP
                        Select Case Trim(gData.Yuhyung)
                            Case "05"
                                ROICheckResultList(Me.deR.dbYm + "0001", gData.checkIlyun, gData.Firstymd)
                            Case Else
                                ROICheckResultList(Me.deR.dbYm + "0000", gData.checkIlyun, gData.Firstymd)
                        End Select
                End Select
            End If

            ' Gubun "S" never loads results. For the other gubun values, resultLoad needs a
            ' receipt number and a serial number above zero; Val("00000") is 0, so an all-zero
            ' serial is skipped.
            Select Case UCase(deR.dbGubun)
                Case "S"
                Case Else
                    If Trim(gData.jupsuNO) <> "" Then
                        If Val(gData.Ilyun) > 0 Then
                            resultLoad()
                        End If
                    End If
            End Select

            '뷰어로드
            If btnViewer_.Visible Then emrViewerLoad(gData.Chart, True)

            '포커스
            sprSk.Sheets(0).SetActiveCell(0, 0)

            ' This comparison uses the raw string, so sheet 1 is activated only when dbYuhyung is
            ' exactly "08", and sheet 0 otherwise.
            frmDetail2.sprYs.Sheets(If(deR.dbYuhyung = "08", 1, 0)).SetActiveCell(0, 0)
            Finally
            ' Because this is in Finally, the window is unlocked even if a query or loader throws
            ' partway through.
            LockWindowUpdate(IntPtr.Zero)
            End Try

        End If
    End Sub

End Class
