' Turns fixed-width EDI result records into rows of f1302 and f1303, and starts the external EDI
' programs for three channels. F1302Save and F1303Save first cut a five-part key from positions 1
' to 30 of the record and pass it to F130VersionCheck. When the returned version is blank they
' stop. Otherwise the version picks the column layout for the rest of the record, and the row is
' written with REPLACE INTO through My_EXECUTE on myCon. The EDI launch methods branch on ediType:
' "H", "Y", or anything else. Each branch checks its install path first and shows a message and
' returns when the path is missing.
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports cspChungGu.modChunggu
Imports cspChungGu.modChungguCharge
Imports FarPoint.Win.Spread
Imports System.Web.UI
Imports cspDrawPrint.ShotConvInterface
Imports cspControls.cControl
Imports cspControls.Imaging
Imports cspControls.GbBox
Imports cspControls.cButton
Imports cspControls
Imports cspACall
Imports cspMemo
Imports cspCreateImage
Imports System.Drawing.Drawing2D
Imports FarPoint.Win
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.IO
Imports cspChungGu.GDEFINE
Imports cspModCommon.modCommon

Partial Public Class frmEDI
    Inherits Form

    ''' <summary>
    ''' Stores one result record in f1302. The key positions are 1-8 (jchasu), 9-16 (tymd), 17-20
    ''' (seosik), 21-27 (jupsuno) and 28-30 (chilyun), as passed to HLeft/HMid.
    ''' </summary>
    Private Sub F1302Save(ByVal LineRec As String)
        Dim strJc_1 As String = ""
        Dim strMr_2 As String = ""
        Dim strSk_3 As String = ""
        Dim strJn_4 As String = ""
        Dim strEq_5 As String = ""

        Dim strEv_A1 As String = ""
        Dim strYn_A2 As String = ""
        Dim strKa_A3 As String = ""
        Dim strCh_A4 As String = ""

        Dim strCh_Ver As String = ""

        Dim strD_1 As String = ""
        Dim strD_2 As String = ""
        Dim strD_3 As String = ""
        Dim strD_4 As String = ""
        Dim strD_5 As String = ""
        Dim strSql As String = ""


        '전문 내역 작업을 한다.
        strJc_1 = Trim(HLeft(LineRec, 8, False))
        strMr_2 = Trim(HMid(LineRec, 9, 8, False))
        strSk_3 = Trim(HMid(LineRec, 17, 4, False))
        strJn_4 = Trim(HMid(LineRec, 21, 7, False))
        strEq_5 = Trim(HMid(LineRec, 28, 3, False))

        '버전 데이터를 체크한다.
        strCh_Ver = F130VersionCheck(strJc_1, strMr_2, strSk_3, strJn_4, strEq_5)
        ' A blank version writes nothing to either f1301 or f1302.
        If Trim(strCh_Ver) = "" Then Exit Sub

        '버전이 틀리다.
        strD_1 = ""
        strD_2 = ""
        strD_3 = ""
        strD_4 = ""
        strD_5 = ""

        ' These are string comparisons, so Is >= "081" catches "081", "085" and any higher
        ' three-digit version, while "068" < "081" drops to the next case. A version such as "070"
        ' matches neither case, leaves every field after the key empty, and still reaches the
        ' REPLACE below.
        Select Case Trim(strCh_Ver)
            Case Is >= "081"
                strMr_2 = Trim(HMid(LineRec, 9, 8, False))
                strSk_3 = Trim(HMid(LineRec, 17, 4, False))
                strJn_4 = Trim(HMid(LineRec, 21, 7, False))
                strEq_5 = Trim(HMid(LineRec, 28, 3, False))

                ' Layout for 081 and later: 31-40 serial, 41-100 document number, 101-108 document
                ' end date, 109-143 department, 144-178 person, 179-198 phone, 199-210 amount,
                ' 211-560 reason (350), and 561-2310 note (1750).
                strEv_A1 = Trim(HMid(LineRec, 31, 10, False))
                strD_1 = Trim(HMid(LineRec, 41, 60, False))
                strD_2 = Trim(HMid(LineRec, 101, 8, False))
                strD_3 = Trim(HMid(LineRec, 109, 35, False))
                strD_4 = Trim(HMid(LineRec, 144, 35, False))
                strD_5 = Trim(HMid(LineRec, 179, 20, False))

                strYn_A2 = Trim(HMid(LineRec, 199, 12, False))
                strKa_A3 = GetStr(Trim(HMid(LineRec, 211, 350, False)), 0)
                strCh_A4 = GetStr(Trim(HMid(LineRec, 561, 1750, False)), 0)

                ' Only this layout carries the document fields, so only here is the matching f1301
                ' header row, found by the same five key columns, updated with them.
                strSql = " UPDATE f1301 SET "
                strSql = strSql & " f1301_docunumber = '" & EdiSqlText(strD_1) & "', "       '공문번호
                strSql = strSql & " f1301_eymd = '" & EdiSqlText(strD_2) & "', "                     '공문완료일자
                strSql = strSql & " f1301_damdangbuseo = '" & EdiSqlText(strD_3) & "', "       '담당자부서
                strSql = strSql & " f1301_damdangja = '" & EdiSqlText(strD_4) & "', "               '담당자명
                strSql = strSql & " f1301_damdangtel = '" & EdiSqlText(strD_5) & "' "           '담당자전화번호
                strSql = strSql & " WHERE f1301_jchasu = '" & EdiSqlText(strJc_1) & "' "           '청구차수
                strSql = strSql & " AND f1301_tymd = '" & EdiSqlText(strMr_2) & "' "                 '처방일자
                strSql = strSql & " AND f1301_seosik = '" & EdiSqlText(strSk_3) & "' "              '서식
                strSql = strSql & " AND f1301_jupsuno = '" & EdiSqlText(strJn_4) & "' "            '접수번호
                strSql = strSql & " AND f1301_chilyun = '" & EdiSqlText(strEq_5) & "' "            '칠율


                My_EXECUTE(myCon, strSql, WSREC.DBDir)
            ' The older layouts have no document fields, so the amount moves up to position 41 and
            ' strD_1..strD_5 stay empty strings in the f1302 row.
            Case "065", "066", "067", "068"
                strMr_2 = Trim(HMid(LineRec, 9, 8, False))
                strSk_3 = Trim(HMid(LineRec, 17, 4, False))
                strJn_4 = Trim(HMid(LineRec, 21, 7, False))
                strEq_5 = Trim(HMid(LineRec, 28, 3, False))

                strEv_A1 = Trim(HMid(LineRec, 31, 10, False))
                strYn_A2 = Trim(HMid(LineRec, 41, 12, False))
                strKa_A3 = GetStr(Trim(HMid(LineRec, 53, 350, False)), 0)
                strCh_A4 = GetStr(Trim(HMid(LineRec, 403, 1750, False)), 0)


        End Select
        ' The amount is spliced into the VALUES list without quotes, so a blank or non-numeric
        ' value is replaced by 0 (stored as "0") to keep the statement valid.
        If IsNumeric(strYn_A2) = False Then strYn_A2 = 0

        strKa_A3 = GetStr(strKa_A3, 0)
        strCh_A4 = GetStr(strCh_A4, 0)


        ' Column order matches the values: serial→yeonno, amount→kumak, reason→reason,
        ' note→chamgo, then strD_1..strD_5 → docno, docenddate, damdangbuseo, damdangja,
        ' damdangtel.
        strSql = " REPLACE INTO f1302 "
        strSql = strSql & " ( f1302_jchasu, f1302_tymd, f1302_seosik, f1302_jupsuno, f1302_chilyun, f1302_yeonno, f1302_kumak, f1302_reason, f1302_chamgo, f1302_docno, f1302_docenddate, "
        strSql = strSql & " f1302_damdangbuseo, f1302_damdangja, f1302_damdangtel ) "
        strSql = strSql & " VALUES ( "
        strSql = strSql & " '" & EdiSqlText(strJc_1) & "', '" & EdiSqlText(strMr_2) & "', '" & EdiSqlText(strSk_3) & "', '" & EdiSqlText(strJn_4) & "', '" & EdiSqlText(strEq_5) & "', '" & EdiSqlText(strEv_A1) & "', " & strYn_A2 & ", '" & EdiSqlText(strKa_A3) & "', '" & EdiSqlText(strCh_A4) & "', "
        strSql = strSql & " '" & EdiSqlText(strD_1) & "', '" & EdiSqlText(strD_2) & "', '" & EdiSqlText(strD_3) & "', '" & EdiSqlText(strD_4) & "', '" & EdiSqlText(strD_5) & "' ) "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Stores one result record in f1303. It uses the same key and version gate as F1302Save, but
    ''' the layouts carry several amount columns.
    ''' </summary>
    Private Sub F1303Save(ByVal LineRec As String)

        Dim strJc_1 As String = ""
        Dim strMr_2 As String = ""
        Dim strSk_3 As String = ""
        Dim strJn_4 As String = ""
        Dim strEq_5 As String = ""

        Dim strEv_A1 As String = ""
        Dim strYn_A2 As String = ""
        Dim strKa_A3 As String = ""
        Dim strCh_A4 As String = ""
        Dim strKm_A5 As String = ""

        Dim strCh_Ver As String = ""

        Dim strD_1 As String = ""
        Dim strD_2 As String = ""
        Dim strD_3 As String = ""
        Dim strD_4 As String = ""
        Dim strD_5 As String = ""
        Dim strD_6 As String = ""
        Dim strSql As String = ""


        '전문 내역 작업을 한다.
        strJc_1 = Trim(HLeft(LineRec, 8, False))
        strMr_2 = Trim(HMid(LineRec, 9, 8, False))
        strSk_3 = Trim(HMid(LineRec, 17, 4, False))
        strJn_4 = Trim(HMid(LineRec, 21, 7, False))
        strEq_5 = Trim(HMid(LineRec, 28, 3, False))

        '버전 데이터를 체크한다.
        strCh_Ver = F130VersionCheck(strJc_1, strMr_2, strSk_3, strJn_4, strEq_5)
        If Trim(strCh_Ver) = "" Then Exit Sub

        '버전이 틀리다.
        strD_3 = 0 : strD_4 = 0 : strKm_A5 = 0 : strD_1 = 0 : strD_2 = 0 : strD_5 = 0

        Select Case Trim(strCh_Ver)
            ' The >= "085" case is tested first, so "081" reaches its own case. Versions "082" to
            ' "084" match no case and keep the zero presets and blank text.
            Case Is >= "085"
                strMr_2 = Trim(HMid(LineRec, 9, 8, False))
                strSk_3 = Trim(HMid(LineRec, 17, 4, False))
                strJn_4 = Trim(HMid(LineRec, 21, 7, False))
                strEq_5 = Trim(HMid(LineRec, 28, 3, False))

                ' Layout for 085 and later: 31-40 yeonno, 41-45 milyun, 46-65 suname, 66-75 kumak,
                ' 76-85 jiwonchaek, 86-95 sangchaek, 96-105 jangchaek, 106-115 kumak1, 116-125
                ' kumak2, 126-135 jkumak, and the message from 136 for up to 1750.
                strEv_A1 = Trim(HMid(LineRec, 31, 10, False))
                strYn_A2 = Trim(HMid(LineRec, 41, 5, False))
                strKa_A3 = Trim(HMid(LineRec, 46, 20, False))
                strCh_A4 = Trim(HMid(LineRec, 66, 10, False))
                strKm_A5 = Trim(HMid(LineRec, 76, 10, False))


                strD_1 = Trim(HMid(LineRec, 86, 10, False))
                strD_2 = Trim(HMid(LineRec, 96, 10, False))
                strD_3 = Trim(HMid(LineRec, 106, 10, False))
                strD_4 = Trim(HMid(LineRec, 116, 10, False))
                strD_5 = Trim(HMid(LineRec, 126, 10, False))

                strD_6 = Trim(HMid(LineRec, 136, 1750, False))

            ' In 081 only the two existing balances follow kumak, at 76 and 86, so the message
            ' starts at 96.
            Case "081"
                strMr_2 = Trim(HMid(LineRec, 9, 8, False))
                strSk_3 = Trim(HMid(LineRec, 17, 4, False))
                strJn_4 = Trim(HMid(LineRec, 21, 7, False))
                strEq_5 = Trim(HMid(LineRec, 28, 3, False))

                strEv_A1 = Trim(HMid(LineRec, 31, 10, False))
                strYn_A2 = Trim(HMid(LineRec, 41, 5, False))
                strKa_A3 = Trim(HMid(LineRec, 46, 20, False))
                strCh_A4 = Trim(HMid(LineRec, 66, 10, False))
                strD_3 = Trim(HMid(LineRec, 76, 10, False)) '기존감액잔액
                strD_4 = Trim(HMid(LineRec, 86, 10, False)) '기존삭감잔액
                strD_6 = Trim(HMid(LineRec, 96, 1750, False))

            ' The oldest layouts stop after kumak and the message starts at 76. All the other
            ' amounts keep their zero presets.
            Case "065", "066", "067", "068"
                strMr_2 = Trim(HMid(LineRec, 9, 8, False))
                strSk_3 = Trim(HMid(LineRec, 17, 4, False))
                strJn_4 = Trim(HMid(LineRec, 21, 7, False))
                strEq_5 = Trim(HMid(LineRec, 28, 3, False))

                strEv_A1 = Trim(HMid(LineRec, 31, 10, False))
                strYn_A2 = Trim(HMid(LineRec, 41, 5, False))
                strKa_A3 = Trim(HMid(LineRec, 46, 20, False))
                strCh_A4 = Trim(HMid(LineRec, 66, 10, False))
                strD_6 = Trim(HMid(LineRec, 76, 1750, False)) 'EDI 메세지

        End Select

        ' Each of these goes into the SQL unquoted. A field that trims to "" fails IsNumeric and
        ' becomes "0", so the VALUES list never has an empty slot.
        If IsNumeric(strCh_A4) = False Then strCh_A4 = 0
        If IsNumeric(strD_3) = False Then strD_3 = 0
        If IsNumeric(strD_4) = False Then strD_4 = 0
        If IsNumeric(strKm_A5) = False Then strKm_A5 = 0
        If IsNumeric(strD_1) = False Then strD_1 = 0
        If IsNumeric(strD_2) = False Then strD_2 = 0
        If IsNumeric(strD_5) = False Then strD_5 = 0

        strD_6 = GetStr(strD_6, 0)

        strSql = " REPLACE INTO f1303 "
        strSql = strSql & " ( f1303_jchasu, f1303_tymd, f1303_seosik, f1303_jupsuno, f1303_chilyun, f1303_yeonno, f1303_milyun, f1303_suname, f1303_kumak, f1303_chamgo, f1303_kumak1, f1303_kumak2, "
        strSql = strSql & " f1303_jiwonchaek, f1303_sangchaek, f1303_jangchaek, f1303_jkumak ) "
        strSql = strSql & " VALUES ( "
        ' milyun and suname are quoted as text, while kumak and the six amounts on the next line
        ' are inserted as bare numbers.
        strSql = strSql & " '" & EdiSqlText(strJc_1) & "', '" & EdiSqlText(strMr_2) & "', '" & EdiSqlText(strSk_3) & "', '" & EdiSqlText(strJn_4) & "', '" & EdiSqlText(strEq_5) & "', '" & EdiSqlText(strEv_A1) & "', '" & EdiSqlText(strYn_A2) & "', '" & EdiSqlText(strKa_A3) & "', " & strCh_A4 & ", '" & EdiSqlText(strD_6) & "', "
        strSql = strSql & " " & strD_3 & ", " & strD_4 & ", " & strKm_A5 & ", " & strD_1 & ", " & strD_2 & ", " & strD_5 & "  ) "

        My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End Sub

    ''' <summary>
    ''' Prepares the claim for conversion. The files in BasePath\HIRAEDI\SEND\ are copied to
    ''' WSREC.EdiSendDir (only the "H" path passes True), and then that channel's conversion tool is
    ''' started.
    ''' </summary>
    Private Sub EDIConv(ByVal ediType As String)
        ' UCase lets "h" and "y" match. Any other value, including an empty one, takes the KT VAN
        ' branch.
        Select Case UCase(ediType)
            Case "H"
                ' Dir returns "" when the directory does not exist, so the user is told to install
                ' the program and nothing is copied.
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If


                SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir, True)
                ProcStart(edR.HIRADir & "exam.exe", "-update", ProcessWindowStyle.Normal)
            Case "Y"
                ' The web channel is detected by the presence of the file at KTDLLPath, not by a
                ' directory.
                If Dir(edR.KTDLLPath, vbNormal) = "" Then
                    Msg("WEB EDI를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir, False)

                ' ChDir changes the process's current directory and leaves it changed after this
                ' method returns.
                ChDir(edR.KTWEBDir)
                ' WebediOpen gets 0 on the conversion paths and 1 in EDISend.
                WebediOpen(0)

            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then
                    Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir, False)
                Call Shell(edR.KTDir & "ui\bin\sndmap.exe", vbNormalFocus, False, -1)

        End Select
    End Sub
    ''' <summary>
    ''' Matches EDIConv for "H" (starting examsnd.exe instead of exam.exe) and for "Y".
    ''' </summary>
    Private Sub EDIConvSend(ByVal ediType As String)
        Select Case UCase(ediType)
            Case "H"
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir, True)

                ProcStart(edR.HIRADir & "examsnd.exe", "-update", ProcessWindowStyle.Normal)

            Case "Y"
                If Dir(edR.KTDLLPath, vbNormal) = "" Then
                    Msg("WEB EDI를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                SAMFileCopy(BasePath & "\HIRAEDI\SEND\", WSREC.EdiSendDir, False)

                ChDir(edR.KTWEBDir)
                WebediOpen(0)

            ' For the KT VAN channel this method only checks the installation. It copies nothing
            ' and starts no program.
            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then
                    Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Starts the send step without copying files. "H" runs dmdsndui.exe, "Y" opens the web EDI in
    ''' mode 1, and KT VAN runs sendui.exe with the argument "1".
    ''' </summary>
    Private Sub EDISend(ByVal ediType As String)
        Select Case UCase(ediType)
            Case "H"
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                ProcStart(edR.HIRADir & "dmdsndui.exe", "-update", ProcessWindowStyle.Normal)

            Case "Y"
                If Dir(edR.KTDLLPath, vbNormal) = "" Then
                    Msg("WEB EDI를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                ChDir(edR.KTWEBDir)
                WebediOpen(1)

            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then
                    Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                ProcStart(edR.KTDir & "ui\bin\sendui.exe", "1", ProcessWindowStyle.Normal)

        End Select
    End Sub
    ''' <summary>
    ''' Opens the mapping-error screen. "H" runs preexam.exe. The "Y" branch checks KTDLLPath but
    ''' then runs senderr.exe under KTDir, the same program as the default branch.
    ''' </summary>
    Private Sub EDIMappingError(ByVal ediType As String)
        Select Case UCase(ediType)
            Case "H"
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                ProcStart(edR.HIRADir & "preexam.exe", "-update", ProcessWindowStyle.Normal)

            Case "Y"
                If Dir(edR.KTDLLPath, vbNormal) = "" Then
                    Msg("WEB EDI를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                Call Shell(edR.KTDir & "ui\bin\senderr.exe", vbNormalFocus, False, -1)

            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then
                    Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                Call Shell(edR.KTDir & "ui\bin\senderr.exe", vbNormalFocus, False, -1)

        End Select
    End Sub
    ''' <summary>
    ''' Opens the conversion-error screen. "H" runs examerr.exe. "Y" and the default both run
    ''' sendui.exe with argument 3, written inside the Shell command string.
    ''' </summary>
    Private Sub EDIConvError(ByVal ediType As String)
        Select Case UCase(ediType)
            Case "H"
                If Dir(edR.HIRADir, FileAttribute.Directory) = "" Then
                    Msg("심평원 청구프로그램을 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                ProcStart(edR.HIRADir & "examerr.exe", "-update", ProcessWindowStyle.Normal)

            Case "Y"
                If Dir(edR.KTDLLPath, vbNormal) = "" Then
                    Msg("WEB EDI를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                Call Shell(edR.KTDir & "ui\bin\sendui.exe 3", vbNormalFocus, False, -1)

            Case Else
                If Dir(edR.KTDir, FileAttribute.Directory) = "" Then
                    Msg("KT EDI(VAN)를 설치하시고 작업하세요.!!", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
                Call Shell(edR.KTDir & "ui\bin\sendui.exe 3", vbNormalFocus, False, -1)

        End Select
    End Sub

End Class
