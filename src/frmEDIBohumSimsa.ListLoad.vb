' Lists one month's EDI claim receipts in the sprF1 grid and opens related forms for the receipt
' shown in this form's labels. The year-month picker drives listLoad. listLoad strips the dashes
' and passes the value to F0201ListLoad, which joins f0201 with f0202, looks up the claim kind and
' form name in chasu, and binds the result to the sheet. Picker events reload only once FormLoad
' is true. The five buttons share one handler that dispatches on each button's Tag to the list,
' review-result, objection, re-review and print forms, which take their keys from the same labels.
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.Drawing.Color
Imports FarPoint.Win.Spread.DrawingSpace
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Windows.Forms

Partial Public Class frmEDIBohumSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Gates the picker handlers: while it is False, CloseUp and Enter run no query, so picker
    ''' changes made during setup leave the grid alone.
    ''' </summary>
    Dim FormLoad As Boolean = False

    ''' <summary>
    ''' Keeps the caller's frmChungGu so that simsaShow can hand the review-result printout to its
    ''' SimsaFormLoad.
    ''' </summary>
    Public Sub New(ByVal frmChungGu As frmChungGu)

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        _frmChungGu = frmChungGu
    End Sub

    Private Sub listLoad()
        ' Removing the dashes lets the picker text be compared with the six-character prefix
        ' LEFT(f0201_cnum, 6) in the query.
        Dim pYm As String = Replace(dtpYm.Text, "-", "")
        F0201ListLoad(pYm)
    End Sub

    ''' <summary>
    ''' A D as the seventh character of the claim number overrides the code and yields DRG
    ''' inpatient. UCase lets a lowercase a or h match, and any unlisted code returns an empty
    ''' string.
    ''' </summary>
    Private Function hyungtaeNameSeek(ByVal jinYuhyung As String, ChungguNO As String) As String
        hyungtaeNameSeek = ""
        If UCase(Mid(ChungguNO, 7, 1)) = "D" Then
            hyungtaeNameSeek = "DRG 입원"
        Else
            Select Case UCase(jinYuhyung)
                Case "1"
                    hyungtaeNameSeek = "보험입원"
                Case "2"
                    hyungtaeNameSeek = "보험외래"
                Case "3"
                    hyungtaeNameSeek = "정신과정액 입원"
                Case "4"
                    hyungtaeNameSeek = "정신과정액 외래"
                Case "5"
                    hyungtaeNameSeek = "정신과정액 낮병동"
                Case "8"
                    hyungtaeNameSeek = "한방보험입원"
                Case "9"
                    hyungtaeNameSeek = "한방보험외래"
                Case "A"
                    hyungtaeNameSeek = "장기요양"
                Case "H"
                    hyungtaeNameSeek = "혈액투석정액"
            End Select
        End If

    End Function

    Private Sub F0201ListLoad(Ym As String)
        Dim sqlStr As String
        Dim dt As DataTable

        With sprF1.Sheets(0)
            ' Clearing the sheet and setting RowCount to 0 first means a month with no rows shows
            ' an empty grid rather than the previous month's list.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' Doubling backslashes and single quotes keeps the value inside the quoted SQL literals it
        ' is spliced into three times below.
        Ym = Replace(Replace(Ym, "\", "\\"), "'", "''")

        ' DISTINCT collapses duplicate rows that the two-table join can produce.
        sqlStr = " SELECT DISTINCT f0202_jupnum, date_format(f0201_tymd, '%Y-%m-%d'), f0202_cnum, "
        ' A scalar subquery finds the month's chasu row whose round equals characters 8 to 10 of
        ' the claim number, cast to an integer; for example, 012 becomes 12. LIMIT 1 keeps it to
        ' one value. A value of 1 or 2 names a supplementary or additional claim, any other value
        ' gives 원청구, and no matching row gives NULL.
        sqlStr = sqlStr & vbCrLf & " ( SELECT CASE WHEN chasu_chunggu = '1' THEN '보완청구' "
        sqlStr = sqlStr & vbCrLf & " " & vbTab & "      " & vbTab & "    WHEN chasu_chunggu = '2' THEN '추가청구' "
        sqlStr = sqlStr & vbCrLf & " " & vbTab & "       ELSE '원청구' "
        sqlStr = sqlStr & vbCrLf & " " & vbTab & "       END "
        sqlStr = sqlStr & vbCrLf & "   FROM chasu WHERE chasu_ym = '" & Ym & "' " _
                                & " AND chasu_chungno = CAST(MID(f0202_cnum, 8, 3) AS INTEGER) LIMIT 1) chunggu,"
        ' Codes 1 to 5, 8, 9 and A get fixed names, as in hyungtaeNameSeek. Any other code, H
        ' included, builds its name from the chasu row: an optional 한방 prefix, then chasu_chamgo,
        ' then 입원 or 외래 from chasu_weibgu.
        sqlStr = sqlStr & vbCrLf & " CASE WHEN f0202_jinyuhyung ='1' THEN '보험입원' "
        sqlStr = sqlStr & vbCrLf & "      WHEN f0202_jinyuhyung ='2' THEN '보험외래'"
        sqlStr = sqlStr & vbCrLf & "      WHEN f0202_jinyuhyung ='3' THEN '정신과정액 입원'"
        sqlStr = sqlStr & vbCrLf & "      WHEN f0202_jinyuhyung ='4' THEN '정신과정액 외래'"
        sqlStr = sqlStr & vbCrLf & vbTab & "   WHEN f0202_jinyuhyung ='5' THEN '정신과정액 낮병동'"
        sqlStr = sqlStr & vbCrLf & vbTab & "   WHEN f0202_jinyuhyung ='8' THEN '한방보험입원'"
        sqlStr = sqlStr & vbCrLf & vbTab & "   WHEN f0202_jinyuhyung ='9' THEN '한방보험외래'"
        sqlStr = sqlStr & vbCrLf & vbTab & "   WHEN f0202_jinyuhyung ='A' THEN '장기요양' "
        sqlStr = sqlStr & vbCrLf & "      ELSE ( SELECT CONCAT(CASE WHEN chasu_han = 'Y' THEN '한방'"
        sqlStr = sqlStr & vbCrLf & "                           ELSE ''  end , "
        sqlStr = sqlStr & vbCrLf & "                                chasu_chamgo, "
        sqlStr = sqlStr & vbCrLf & "                           CASE WHEN chasu_weibgu = '1' THEN '입원'"
        sqlStr = sqlStr & vbCrLf & "                                WHEN chasu_weibgu ='2' THEN '외래' END ) as hyungtae "
        sqlStr = sqlStr & vbCrLf & "             FROM chasu WHERE chasu_ym = '" & Ym & "' " _
                                & " AND chasu_chungno = CAST(MID(f0202_cnum, 8, 3) AS INTEGER) LIMIT 1) END hyungtae, "
        sqlStr = sqlStr & vbCrLf & "  f0201_mcnum, f0201_chilyun, " & vbTab & "f0201_schasu " _
                                 & " FROM f0201, f0202 "
        ' Rows pair on both round and receipt number. Only claims whose number starts with the
        ' chosen year-month are kept, ordered by receipt number and then receipt date.
        sqlStr = sqlStr & vbCrLf & " WHERE f0201_schasu = f0202_schasu "
        sqlStr = sqlStr & vbCrLf & " AND f0201_jupnum = f0202_jupnum "
        sqlStr = sqlStr & vbCrLf & " AND LEFT(f0201_cnum, 6) = '" & Ym & "' "
        sqlStr = sqlStr & vbCrLf & " ORDER BY f0201_jupnum ASC, f0201_tymd ASC"
        dt = modCommon.My_SELECT(modCommon.myCon, sqlStr, "")
        ' With no rows, DataSource is left unset, so the grid stays as cleared above.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If
        sprF1.Sheets(0).DataSource = dt
        dt = Nothing

    End Sub

    Private Sub dtpYm_CloseUp(sender As Object, e As EventArgs) Handles dtpYm.CloseUp

        If FormLoad Then
            Call listLoad()
        End If
    End Sub

    Private Sub dtpYm_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYm.KeyDown

        If FormLoad Then
            ' Only Enter reloads, so typing in the picker does not query on every key.
            If e.KeyCode = Keys.Return Then
                Call listLoad()
            End If
        End If
    End Sub

    Private Sub cmdButton_Click(sender As Object, e As EventArgs) Handles cmdButton5.Click, cmdButton4.Click,
        cmdButton3.Click, cmdButton2.Click, cmdButton1.Click

        ' Tag is read late-bound and compared as a number; a button whose Tag is outside 0 to 4
        ' does nothing.
        Select Case sender.tag
            Case 0
                Call listShow()
            Case 1
                Call simsaShow()
            Case 2
                Call opShow()
            Case 3
                Call resimsaShow()
            Case 4
                Call printFormShow()
        End Select
    End Sub

    Private Sub listShow()
        ' Opens the receipt list keyed by the round, serial, provider number, date and receipt
        ' number copied from this form's labels. The title set here picks table f0202 for
        ' DataOpen.
        Dim myF As frmEDIReceiveList

        myF = New frmEDIReceiveList
        myF.StartPosition = FormStartPosition.CenterParent
        myF.txtSChasu.Text = lblSChasu.Text
        myF.Text = "요양급여명단출력"

        myF.txtSChasu.Text = lblSChasu.Text
        myF.txtSnum.Text = lblSNum.Text
        myF.TxtYoyangNum.Text = lblYoyangNum.Text
        myF.TxtTymd.Text = lblTYmd.Text
        myF.TxtJupsuNum.Text = lblJupNum.Text

        If myF.Text = "요양급여명단출력" Then
            myF.DataOpen(myF.txtSChasu.Text, "f0202")

        ElseIf myF.Text = "의료급여명단출력" Then
            myF.DataOpen(myF.txtSChasu.Text, "f0602")

        End If

        ' ShowDialog blocks until the user closes the list, so the form is disposed only
        ' afterwards.
        myF.ShowDialog()
        myF.Dispose()
        myF = Nothing
    End Sub

    Private Sub simsaShow()
        Dim Weibgu As String = ""
        Dim TbName As String = ""
        Dim mIlyun As String
        Dim Chasu As String = ""
        Dim mChNum As String = ""
        Dim jupNum As String, mSaup As String
        Dim Ym As String = ""
        Dim dbGubun As String = ""
        Dim dbWeek As String = ""
        Dim Hanbang As String = ""
        Dim Sde As String = ""

        ' The receipt must have a receipt number, a serial number, a claim number from ChNumQuery
        ' and a business operator, and ChasuChk must succeed. Only then is the result printed with
        ' form code 04.
        With Me
            jupNum = .lblJupNum.Text
            ' Val keeps only the leading number; a blank serial number stays blank.
            mIlyun = If(Trim(.lblMiLyun.Text) = "", "", CStr(Val(.lblMiLyun.Text)))
            If Trim(jupNum) = "" Or Trim(mIlyun) = "" Then Exit Sub
            ' mChNum is read right after this call. A blank value means no receipt certificate
            ' exists for this receipt number, and the user is told to receive it first.
            ChNumQuery(jupNum, mChNum)
            If Trim(mChNum) = "" Then

                modCommon.Msg("심사결과는 존재하나 접수증이 없습니다.!!" & vbCrLf & vbCrLf & _
                                "접수증을 수신하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            mSaup = Trim(.lblSaup.Text)
            If Trim(mSaup) = "" Then
                modCommon.Msg("사업자가 없습니다,!!!", MessageBoxButtons.OK, 1, "")
                .lblSaup.Focus()
                Exit Sub
            End If

            ' ChasuChk is given the blank table, kind, round and year-month variables that are
            ' checked and passed to SimsaFormLoad below; a False result stops silently.
            If ChasuChk(mChNum, TbName, mSaup, Weibgu, dbGubun, dbWeek, Hanbang, Ym, Sde, Chasu) = False Then
                Exit Sub
            End If

            ' SimsaFormLoad needs the inpatient/outpatient kind, round and serial number. Any blank one stops
            ' here.
            If Trim(Weibgu) = "" Or Trim(Chasu) = "" Or Trim(mIlyun) = "" Then
                modCommon.Msg("자료를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            '명세서 심사결과 출력
            _frmChungGu.SimsaFormLoad("04", Weibgu, Chasu, mIlyun, Ym, Sde, dbGubun, mSaup, dbWeek)
        End With
    End Sub

    Private Sub opShow()
        Dim myF As frmObjectionSinchung

        ' Opens the objection form modelessly for the op table; clearing the local variable leaves
        ' the open form running.
        myF = New frmObjectionSinchung
        myF.sTbl = "op"
        myF.Show()

        myF = Nothing
    End Sub

    Private Sub resimsaShow()
        Dim myF As frmObjectionSinchung

        myF = New frmObjectionSinchung
        myF.sTbl = "resimsa"
        ' FirstSetting runs before Show, so the form is prepared for the resimsa table before it
        ' appears.
        myF.FirstSetting()

        myF.Show()
        myF = Nothing
    End Sub

    Private Sub printFormShow()
        Dim myForm As frmEDIBohumSimsaPrint

        myForm = New frmEDIBohumSimsaPrint
        myForm.StartPosition = FormStartPosition.CenterParent

        ' The print form gets trimmed copies of the same five labels and is shown modally, then
        ' disposed.
        myForm.lblSChasu.Text = Trim(lblSChasu.Text)
        myForm.lblSnum.Text = Trim(lblSNum.Text)
        myForm.lblYoyangKiho.Text = Trim(lblYoyangNum.Text)
        myForm.lblTYmd.Text = Trim(lblTYmd.Text)
        myForm.lblJupsuNum.Text = Trim(lblJupNum.Text)

        myForm.ShowDialog()
        myForm.Dispose()
        myForm = Nothing
    End Sub

    Private Sub sprF1_Click(sender As Object, e As CellClickEventArgs) Handles sprF1.CellClick

        ' Only header clicks on the first seven columns sort, ascending; clicks on cells or other
        ' headers do nothing.
        If e.ColumnHeader = True Then
            Select Case e.Column
                Case 0, 1, 2, 3, 4, 5, 6
                    sprF1.Sheets(0).SortRows(e.Column, True, False)
            End Select
        End If
    End Sub


End Class
