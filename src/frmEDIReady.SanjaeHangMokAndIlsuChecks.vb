' Converts code values and runs checks before frmEDIReady goes on: two ByRef mappers rewrite codes
' in place, and a set of database lookups decide whether processing may continue. Each lookup
' builds its SQL text by concatenation, passes every embedded value through SqlValue, and reads
' rows with My_SELECT over the shared myCon connection. chunaDoctorIlsuCheck calls chunaListExist,
' doctorCheck and docIlsuCheck in that order, and docWorkingIlsuCheck wraps ghIlsuCheck. Both may
' prompt the user, open an entry form and then query again. A True result means go on and False
' means stop; chunaDoctorIlsuCheck also records its outcome in deR.dbChunaExist.
Option Explicit On
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.EnhancedColumnHeaderRenderer
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model

Imports DevExpress.Utils.Animation
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.WinForms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.XtraEditors.Filtering.Templates

Imports System.Data
Imports System.Windows.Forms
Imports GrapeCity.Spreadsheet
Imports cspModCommon


Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rewrites both codes in place. Trim is applied only when comparing, so " 01" matches "01".
    ''' For groups 01, 02, 03, 08 and 10, an mCode not listed leaves mCode unchanged while hCode is
    ''' still replaced: for example "10","03" becomes "70J","03", and "02","04" becomes "70B","7B4".
    ''' For groups 04–07, 09 and 11–19, mCode is overwritten whatever its input. An hCode outside
    ''' 01–19 leaves both arguments untouched.
    ''' </summary>
    Private Sub SanjaeHangMok(ByRef hCode As String, ByRef mCode As String)

        Select Case Trim(hCode)

            Case "01"

                hCode = "70A"

                If Trim(mCode) = "01" Then

                    mCode = "7A1"

                ElseIf Trim(mCode) = "02" Then

                    mCode = "7A2"

                ElseIf Trim(mCode) = "03" Then

                    mCode = "7A3"

                End If

            Case "02"

                hCode = "70B"

                If Trim(mCode) = "01" Then

                    mCode = "7B1"

                ElseIf Trim(mCode) = "02" Then

                    mCode = "7B2"

                ElseIf Trim(mCode) = "03" Then

                    mCode = "7B3"

                ElseIf Trim(mCode) = "04" Then

                    mCode = "7B4"

                ElseIf Trim(mCode) = "05" Then

                    mCode = "7B5"

                End If

            Case "03"

                hCode = "70C"

                If Trim(mCode) = "01" Then

                    mCode = "7C1"

                ElseIf Trim(mCode) = "02" Then

                    mCode = "7C2"

                ElseIf Trim(mCode) = "03" Then

                    mCode = "7C3"

                End If

            Case "04"

                hCode = "70D"
                mCode = "7D1"

            Case "05"

                hCode = "70E"
                mCode = "7E1"

            Case "06"

                hCode = "70F"
                mCode = "7F1"

            Case "07"

                hCode = "70G"
                mCode = "7G1"

            Case "08"

                hCode = "70H"

                If Trim(mCode) = "01" Then

                    mCode = "7H1"

                ElseIf Trim(mCode) = "02" Then

                    mCode = "7H2"

                ElseIf Trim(mCode) = "03" Then

                    mCode = "7H3"

                ElseIf Trim(mCode) = "04" Then

                    mCode = "7H4"
                End If

            Case "09"

                hCode = "70I"
                mCode = "7I1"

            Case "10"

                hCode = "70J"

                If Trim(mCode) = "01" Then

                    mCode = "7J1"

                ElseIf Trim(mCode) = "02" Then

                    mCode = "7J2"

                End If

            Case "11"

                hCode = "71A"
                mCode = "7JA"

            Case "12"

                hCode = "71B"
                mCode = "7JB"

            Case "13"

                hCode = "71C"
                mCode = "7JC"

            Case "14"

                hCode = "71D"
                mCode = "7JD"

            Case "15"

                hCode = "71E"
                mCode = "7JE"

            Case "16"

                hCode = "71F"
                mCode = "7JF"

            Case "17"

                hCode = "71G"
                mCode = "7JG"

            Case "18"

                hCode = "71H"
                mCode = "7JH"

            Case "19"

                hCode = "71I"
                mCode = "7JI"
        End Select

    End Sub

    ''' <summary>
    ''' Maps the digits 1, 2, 3, 4, 7 and 8 in place, and the mapping is not in order: "4" becomes
    ''' "7I6", "7" becomes "7I4" and "8" becomes "7I5". Any other value, such as "5" or "6", is left
    ''' as it was.
    ''' </summary>
    Private Sub SanjaeYakgu(ByRef Yakgu As String)

        Select Case Trim(Yakgu)

            Case "1" : Yakgu = "7I1"
            Case "2" : Yakgu = "7I2"
            Case "3" : Yakgu = "7I3"
            Case "4" : Yakgu = "7I6"
            Case "7" : Yakgu = "7I4"
            Case "8" : Yakgu = "7I5"

        End Select
    End Sub


    ''' <summary>
    ''' Returns True when the gn table for dbGFile has at least one matching row. This query reads
    ''' from odeR.dbGDbName, while the other lookups here use WSREC.DBDir.
    ''' </summary>
    Private Function chunaListExist(ByVal odeR As DBEntri) As Boolean


        Dim SQL As String
        Dim DtChk As DataTable

        chunaListExist = True

        '해당 기간의 청구리스트가 존재하는지 확인
        SQL = " SELECT * FROM gn" & odeR.dbGFile & " "

        SQL = SQL & " WHERE gn_saup = '" & SqlValue(odeR.dbSaup) & "' "
        SQL = SQL & " AND gn_weibgu = '" & SqlValue(odeR.dbWeibgu) & "' "

        ' The type filter is added only when the start and end types are equal, so a range of
        ' types matches every type.
        If Trim(odeR.dbSYuhyung) = Trim(odeR.dbEYuhyung) Then
            SQL = SQL & " AND gn_yuhyung = '" & SqlValue(odeR.dbYuhyung) & "' "
        End If

        If Trim(odeR.dbWeibgu) = "2" Then
            SQL = SQL & " AND gn_week = '" & SqlValue(odeR.dbWeek) & "' "
        End If

        ' This is a string comparison, so it keeps any value that sorts after "0" as text.
        SQL = SQL & " AND gn_yakgu > '0' "

        SQL = SQL & " AND gn_etc1 = '04' "
        SQL = SQL & " AND gn_etc2 IN ( '53', '54' ) "

        DtChk = My_SELECT(myCon, SQL, odeR.dbGDbName)

        If DtChk.Rows.Count < 1 Then

            chunaListExist = False
            Exit Function
        End If


    End Function

    ''' <summary>
    ''' Finds doctors for Saup whose start month is not later than Ym and who either have no stop
    ''' date or stopped in Ym or later. For example, with Ym "202403", a stop date of "20240310"
    ''' gives "202403", which still passes. The kwamok and etc9 tests also compare strings.
    ''' </summary>
    Private Function doctorCheck(ByVal Ym As String, ByVal Saup As String) As Boolean


        Dim SQL As String
        Dim dtChk As DataTable

        SQL = " SELECT * FROM doctor "
        SQL = SQL & " WHERE doctor_saup = '" & SqlValue(Saup) & "' "
        SQL = SQL & " AND doctor_kwamok >= '80' "
        SQL = SQL & " AND doctor_etc9 = '1' "
        SQL = SQL & " AND LEFT(doctor_ymd, 6) <= '" & SqlValue(Ym) & "' "
        SQL = SQL & " AND ( doctor_jungji = '' OR ( doctor_jungji <> '' AND LEFT(doctor_jungji, 6) >= '" & SqlValue(Ym) & "' )) "

        dtChk = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dtChk.Rows.Count < 1 Then

            doctorCheck = False

        Else

            doctorCheck = True

        End If

    End Function

    ''' <summary>
    ''' Looks for a di_index 1 row for the month. When Weibgu is "1", it matches the exact start and
    ''' end dates. Otherwise it matches the week number, and di_weibgu may be blank or "2".
    ''' </summary>
    Private Function docIlsuCheck(ByVal Ym As String, ByVal Saup As String, ByVal Week As String, ByVal Weibgu As String, ByVal Symd As String, ByVal Eymd As String) As Boolean

        Dim SQL As String
        Dim dtChk As DataTable

        ' A week outside 1–6, or one that is not numeric (Val gives 0), is treated as "0". For
        ' example, "7" becomes "0".
        If Val(Week) < 1 Or Val(Week) > 6 Then Week = "0"

        SQL = " SELECT * FROM docilsu "
        SQL = SQL & " WHERE di_index = '1' "
        SQL = SQL & " AND di_saup = '" & SqlValue(Saup) & "' "
        SQL = SQL & " AND di_ym = '" & SqlValue(Ym) & "' "

        If Trim(Weibgu) = "1" Then

            SQL = SQL & " AND di_weibgu = '1' "

            SQL = SQL & " AND di_symd = '" & SqlValue(Symd) & "' "
            SQL = SQL & " AND di_eymd = '" & SqlValue(Eymd) & "' "
        Else

            SQL = SQL & " AND di_weibgu IN ( '', '2' ) "
            SQL = SQL & " AND di_week = '" & SqlValue(Week) & "' "

        End If

        dtChk = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dtChk.Rows.Count < 1 Then

            docIlsuCheck = False

        Else

            docIlsuCheck = True

        End If

    End Function

    ''' <summary>
    ''' Returns True to let the caller proceed. deR.dbChunaExist is True only when both a doctor and
    ''' day-count rows were found. It stays False when there are no matching claim rows, when the
    ''' user chooses to continue with no doctor, or when the user presses Cancel on the day-count
    ''' prompt.
    ''' </summary>
    Private Function chunaDoctorIlsuCheck(ByRef deR As DBEntri) As Boolean

        Dim Resp As Integer

        chunaDoctorIlsuCheck = False

        '해당 자료가 추나요법류의 청구분만으로 작성할 때
        '사전조건 1. 추나요법류의 청구자료가 있어야 하며,
        '          2. 의사 중에 추나요법을 실시할 수 있는 한의사가 등록되어 있어야 하며,
        '          3. 입력된 근무일수가 있어야 한다.

        deR.dbChunaExist = False

        '추나요법의 보험금 청구자료가 있는지 확인  

        If chunaListExist(deR) = False Then

            ' With no matching rows there is nothing to check, so processing continues and the
            ' flag stays False.
            chunaDoctorIlsuCheck = True
            Exit Function

        End If

        If doctorCheck(deR.dbYm, deR.dbSaup) = False Then
            Resp = MsgBox("추나요법실시가능한 한의사가 없습니다.!!" & vbCrLf &
                                 "메인화면->기초자료->의사등록에서 추나요법실시가능여부 체크하세요.!!" & vbCrLf &
                                 "그래도, 계속하시겠습니까?", MsgBoxStyle.YesNo, "예 시 정 보 (주)")

            If Resp = MsgBoxResult.No Then
                chunaDoctorIlsuCheck = False
            Else
                chunaDoctorIlsuCheck = True
            End If
        Else

            ' A doctor exists, so the month's day counts are checked next, with the same week and
            ' date rules that docIlsuCheck applies.
            If docIlsuCheck(deR.dbYm, deR.dbSaup, deR.dbWeek, deR.dbWeibgu, deR.dbSymd, deR.dbEymd) = False Then

                Resp = MsgBox(Format(Val(deR.dbYm), "0000년 00월") & "에 등록된 한의사근무일수가 없습니다.!!" &
                                     vbCrLf & "한의사 근무일수를 등록하시겠습니까?" &
                                     vbCrLf & vbCrLf & "   Yes => 등록" &
                                     vbCrLf & "   No => 등록안함(진행안됨)" &
                                     vbCrLf & "   Cancel => 등록안함(계속진행)",
                                     MsgBoxStyle.YesNoCancel,
                                     "예 시 정 보 (주)")

                ' No stops the run. Cancel continues without registering and leaves dbChunaExist
                ' False. Yes falls through to open the entry form.
                If Resp = MsgBoxResult.No Then

                    chunaDoctorIlsuCheck = False

                    Exit Function

                ElseIf Resp = MsgBoxResult.Cancel Then

                    chunaDoctorIlsuCheck = True

                    Exit Function

                End If

                '한의사 근무일수등록창 불러주기
                docIlsuShow("1")


                ' The query runs again, so only rows saved by the time docIlsuShow returns count.
                If docIlsuCheck(deR.dbYm, deR.dbSaup, deR.dbWeek, deR.dbWeibgu, deR.dbSymd, deR.dbEymd) = False Then
                    MsgBox(Format(Val(deR.dbYm), "0000년 00월") & "에 등록된 한의사근무일수가 없습니다.!!",
                           MsgBoxStyle.Information, "예 시 정 보 (주)")
                    chunaDoctorIlsuCheck = False

                    Exit Function

                End If

            End If

            deR.dbChunaExist = True
            chunaDoctorIlsuCheck = True

        End If

    End Function

    ''' <summary>
    ''' Checks gh rows for one index value. When both Symd and Eymd are non-blank, it uses that
    ''' inclusive date range. Otherwise it matches the month by prefix, so Ym "202403" becomes
    ''' "202403%".
    ''' </summary>
    Private Function ghIlsuCheck(ByVal ghIndex As String, ByVal Ym As String, ByVal Saup As String, Optional ByVal Symd As String = "", Optional ByVal Eymd As String = "") As Boolean

        Dim SQL As String
        Dim dtGh As DataTable

        SQL = " SELECT * FROM gh "

        SQL = SQL & " WHERE gh_saup = '" & SqlValue(Saup) & "' "

        If Trim(Symd) <> "" And Trim(Eymd) <> "" Then

            SQL = SQL & " AND gh_ymd >= '" & SqlValue(Symd) & "' "
            SQL = SQL & " AND gh_ymd <= '" & SqlValue(Eymd) & "' "

        Else

            SQL = SQL & " AND gh_ymd LIKE '" & SqlValue(Ym) & "%' "

        End If

        SQL = SQL & " AND gh_movesu = '" & SqlValue(ghIndex) & "' "
        dtGh = My_SELECT(myCon, SQL, WSREC.DBDir)

        If dtGh.Rows.Count < 1 Then

            ghIlsuCheck = False
            Exit Function

        End If

        ghIlsuCheck = True

    End Function

    '한의사 공휴일 근무현황 확인하기
    Private Function docWorkingIlsuCheck(ByRef oder As DBEntri) As Boolean

        ' Follows the same Yes/No/Cancel flow as the day-count check, using index "8". If the
        ' entry dates are blank, ghIlsuCheck matches the whole month instead.
        Dim Resp As Integer

        '한의사 공휴일 근무현황을 등록했는지 확인한다.
        If ghIlsuCheck("8", oder.dbYm, oder.dbSaup, oder.dbSymd, oder.dbEymd) = False Then

            Resp = MsgBox(Format(Val(oder.dbYm), "0000년 00월") & "에 등록된 한의사 공휴일 근무현황이 없습니다.!!" &
                          vbCrLf & "한의사 공휴일 근무현황을 등록하시겠습니까?" &
                          vbCrLf & vbCrLf & "   Yes => 등록" &
                          vbCrLf & "   No => 등록안함(진행안됨)" &
                          vbCrLf & "   Cancel => 등록안함(계속진행)",
                          MsgBoxStyle.YesNoCancel,
                          "예 시 정 보 (주)")

            ' No blocks processing and Cancel lets it go on. Yes opens ghFormShow("8") and then
            ' checks again.
            If Resp = MsgBoxResult.No Then

                docWorkingIlsuCheck = False
                Exit Function

            ElseIf Resp = MsgBoxResult.Cancel Then

                docWorkingIlsuCheck = True
                Exit Function

            End If

            '한의사 공휴일 근무현황등록창 불러주기
            ghFormShow("8")

            '다시 확인하기
            If ghIlsuCheck("8", oder.dbYm, oder.dbSaup, oder.dbSymd, oder.dbEymd) = False Then
                MsgBox(Format(Val(oder.dbYm), "0000년 00월") & "에 등록된 한의사 공휴일 근무현황이 없습니다.!!",
                       MsgBoxStyle.Information, "예 시 정 보 (주)")
                docWorkingIlsuCheck = False

                Exit Function
            End If

        End If

        ' Reached when the rows existed at first or appeared after the form was shown.
        docWorkingIlsuCheck = True

    End Function

    'SQL 문자열 값의 따옴표와 역슬래시 처리
    Private Function SqlValue(ByVal Value As String) As String

        ' Doubles each backslash, then each single quote, so a value can sit inside quoted SQL
        ' text. For example, O'Brien becomes O''Brien and a\b becomes a\\b.
        SqlValue = Replace(Replace(Value, "\", "\\"), "'", "''")

    End Function

End Class
