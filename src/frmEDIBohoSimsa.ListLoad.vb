' Event handlers for an EDI medical-aid review screen: picking a month in dtpYm fills grid sprF1
' with that month's receipt and claim headers, and double-clicking one of its rows loads that
' claim's detail and patient list. The buttons open related screens using the header labels that
' the detail load fills. btnJaeAdd writes the active sprF row as a re-review record. DetailLoading
' is the only shared guard, and it stops a second detail load from starting while one is running.
Imports cspModCommon
Imports cspVarSetup.clsVarSetup

Partial Public Class frmEDIBohoSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Keeps the parent claim form so that simsaShow can call SimsaFormLoad on it later.
    ''' </summary>
    Public Sub New(frmChungGu As braneTec.frmChungGu)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        _frmChungGu = frmChungGu
    End Sub
    Private FormLoad As Boolean = False
    ''' <summary>
    ''' Set only while the three detail loads run. F0602ListLoad calls Application.DoEvents, so
    ''' without this flag a double-click during the load could start another load on top of it.
    ''' </summary>
    Private DetailLoading As Boolean = False
    Private Sub listLoad()
        ' Removes the dashes from the picker text, so a value shaped like yyyy-MM becomes the
        ' six-character yyyyMM key that the queries compare with.
        Dim Ym As String = Replace(dtpYm.Text, "-", "")
        F0601ListLoad(Ym)
    End Sub
    ''' <summary>
    ''' Returns the same labels as the SQL CASE in F0601ListLoad for the same codes. Codes not
    ''' listed, and blank codes, return an empty string.
    ''' </summary>
    Private Function hyungtaeNameSeek(jinYuhyung As String, ChungguNO As String) As String
        Dim i As Integer
        Dim str As String = ""
        Select Case Trim(jinYuhyung)
            Case "1" : str = "의료급여입원"
            Case "2" : str = "의료급여외래"
            Case "3" : str = "정신과정액 입원"
            Case "4" : str = "정신과정액 외래"
            Case "5" : str = "정신과정액 낮병동"
            Case "8" : str = "한방의료급여입원"
            Case "9" : str = "한방의료급여외래"
            Case "A" : str = "장기요양"
        End Select


        Return str
    End Function
    Private Sub F0601ListLoad(Ym As String)
        Dim i As Long
        Dim wK_Dups As String
        Dim cnt As Long
        Dim strSql As String
        Dim Dt As DataTable
        With sprF1.Sheets(0)
            ' The old rows are cleared first, so a month with no data leaves an empty grid when
            ' the method exits early below.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With
        Dim pact As String
        Dim TotCount As Long
        ' DISTINCT collapses the f0601/f0602 join to one row per receipt, date, claim number and
        ' type combination, even when f0602 holds many patient lines for it.
        strSql = " SELECT DISTINCT f0602_jupnum, date_format(f0601_tymd, '%Y-%m-%d'), f0602_cnum, "
        ' The claim kind comes from the chasu row for the same month whose chasu_chungno equals
        ' characters 8 to 10 of the claim number read as an integer. For example "012" there
        ' matches 12. A '1' gives 보완청구, a '2' gives 추가청구, and any other value gives 원청구. LIMIT 1
        ' keeps the subquery to a single value.
        strSql = strSql + vbCrLf + " ( SELECT CASE WHEN chasu_chunggu = '1' THEN '보완청구' "
        strSql = strSql + vbCrLf + " 	      	    WHEN chasu_chunggu = '2' THEN '추가청구' "
        strSql = strSql + vbCrLf + " 	       ELSE '원청구' "
        strSql = strSql + vbCrLf + " 	       END "
        strSql = strSql + vbCrLf + "   FROM chasu WHERE chasu_ym = '" & SqlText(Ym) & "' "
        strSql = strSql + " AND chasu_chungno = CAST(MID(f0602_cnum, 8, 3) AS INTEGER) LIMIT 1) chunggu,"
        strSql = strSql + vbCrLf + " CASE WHEN f0602_jinyuhyung ='1' THEN '의료급여입원'"
        strSql = strSql + vbCrLf + "      WHEN f0602_jinyuhyung ='2' THEN '의료급여외래'"
        strSql = strSql + vbCrLf + "      WHEN f0602_jinyuhyung ='3' THEN '정신과정액 입원'"
        strSql = strSql + vbCrLf + "      WHEN f0602_jinyuhyung ='4' THEN '정신과정액 외래'"
        strSql = strSql + vbCrLf + "	   WHEN f0602_jinyuhyung ='5' THEN '정신과정액 낮병동'"
        strSql = strSql + vbCrLf + "	   WHEN f0602_jinyuhyung ='8' THEN '한방의료급여입원'"
        strSql = strSql + vbCrLf + "	   WHEN f0602_jinyuhyung ='9' THEN '한방의료급여외래'"
        strSql = strSql + vbCrLf + "	   WHEN f0602_jinyuhyung ='A' THEN '장기요양' "
        ' Any code not in the fixed list is built from the matching chasu row instead: a 한방 prefix
        ' when chasu_han is 'Y', then chasu_chamgo, then 입원 or 외래 from chasu_weibgu.
        strSql = strSql + vbCrLf + "      ELSE ( SELECT CONCAT(CASE WHEN chasu_han = 'Y' THEN '한방'"
        strSql = strSql + vbCrLf + "                           ELSE ''  end , "
        strSql = strSql + vbCrLf + "                                chasu_chamgo, "
        strSql = strSql + vbCrLf + "                           CASE WHEN chasu_weibgu = '1' THEN '입원'"
        strSql = strSql + vbCrLf + "                                WHEN chasu_weibgu ='2' THEN '외래' END ) as hyungtae "
        strSql = strSql + vbCrLf + "             FROM chasu WHERE chasu_ym = '" & SqlText(Ym) & "' "
        strSql = strSql + " AND chasu_chungno = CAST(MID(f0602_cnum, 8, 3) AS INTEGER) LIMIT 1) END hyungtae, "
        strSql = strSql + vbCrLf + " f0601_mcnum, f0601_chilyun,  f0601_schasu "
        strSql = strSql + vbCrLf + " FROM f0601, f0602 "
        strSql = strSql + vbCrLf + " WHERE f0601_schasu = f0602_schasu "
        strSql = strSql + vbCrLf + " AND f0601_jupnum = f0602_jupnum "
        ' The month filter uses the first six characters of f0601_cnum, so claim numbers must
        ' start with yyyyMM.
        strSql = strSql + vbCrLf + " AND Left(f0601_cnum, 6) = '" & SqlText(Ym) & "' "
        strSql = strSql + vbCrLf + " ORDER BY f0601_jupnum ASC, f0601_tymd ASC"
        Dt = My_SELECT(myCon, strSql, "")
        If Dt.Rows.Count = 0 Then
            Dt = Nothing
            Exit Sub
        End If
        ' Binds the table directly. The double-click handler then reads cells by column name, so
        ' the bound columns must carry those names.
        sprF1.Sheets(0).DataSource = Dt

        Dt = Nothing
    End Sub

    Private Sub dtpYm_CloseUp(sender As Object, e As EventArgs) Handles dtpYm.CloseUp
        listLoad()
    End Sub

    Private Sub dtpYm_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYm.KeyDown
        If e.KeyCode = Keys.Enter Then
            listLoad()
        End If
    End Sub

    Private Sub cmdButton_Click(sender As Object, e As EventArgs) Handles _
        cmdButton1.Click, cmdButton2.Click, cmdButton3.Click, cmdButton4.Click,
        cmdButton5.Click
        ' Tag is read late-bound and compared with 0 to 4. Each button's Tag therefore picks its
        ' action, not the button's name.
        Select Case sender.tag
            Case 0
                listShow()
            Case 1
                simsaShow()
            Case 2
                opShow()
            Case 3
                resimsaShow()
            Case 4
                printFormShow()
        End Select
    End Sub

    Private Sub listShow()
        Dim frm As New frmEDIReceiveList
        frm.StartPosition = FormStartPosition.CenterParent
        ' The title is set to 의료급여명단출력 just before the test below, so the f0602 branch is the one
        ' that runs.
        frm.Text = "의료급여명단출력"
        frm.txtSChasu.Text = lblSChasu.Text
        frm.txtSnum.Text = lblSNum.Text
        frm.TxtYoyangNum.Text = lblYoyangNum.Text
        frm.TxtTymd.Text = lblTYmd.Text
        frm.TxtJupsuNum.Text = lblJupNum.Text
        If frm.Text = "요양급여명단출력 " Then
            frm.DataOpen(frm.txtSChasu.Text, "f0202")
        ElseIf frm.Text = "의료급여명단출력" Then
            frm.DataOpen(frm.txtSChasu.Text, "f0602")
        End If

        ' Opened modally, so Dispose runs only after the user closes the list.
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub simsaShow()
        Dim ChasuInfo As String
        Dim TbName As String = ""
        Dim Weibgu As String = ""
        Dim Ym As String = ""
        Dim dbGubun As String = ""
        Dim Chilyun As String = ""
        Dim AcNum As String
        Dim Milyun As String
        Dim Saup As String
        Dim sCnum As String = ""
        Dim Hanbang As String = ""
        Dim dbWeek As String = ""
        Dim Sde As String = ""
        Dim Chasu As String = ""
        Dim sOpChasu As String = ""
        Dim sOpGubun As String = ""
        Dim sOpNo As String = ""
        Dim sOpAc As String = ""
        Dim sOpMc As String = ""
        AcNum = lblJupNum.Text
        ' Val drops leading zeros, so "007" is stored as "7".
        Milyun = Val(lblMiLyun.Text)
        If Trim(AcNum) = "" Or Trim(lblMiLyun.Text) = "" Then
            Exit Sub
        End If

        '접수번호로 심사결과 조회
        ChNumQuery(AcNum, Chilyun)

        ' Chilyun starts empty and only ChNumQuery can fill it. If it is still empty, a review
        ' result exists for the receipt but no receipt certificate was found.
        If Trim(Chilyun) = "" Then
            Msg("심사결과는 존재하나 접수증이 없습니다.!!" & vbCrLf & vbCrLf & "접수증을 수신하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        Saup = Trim(lblSaup.Text)

        If Trim(Saup) = "" Then
            Msg("사업자가 없습니다,!!!", MessageBoxButtons.OK, 1, "")
            lblSaup.Focus()
            Exit Sub
        End If

        '심사연도,심사여부,사업자,합계오류를 가져온다
        If ChasuChk(Chilyun, TbName, Saup, Weibgu,
                    dbGubun, dbWeek, Hanbang, Ym,
                    Sde, Chasu) = False Then Exit Sub

        If Trim(Weibgu) = "" Or Trim(Chasu) = "" Or Trim(Milyun) = "" Then
            Msg("자료를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The fixed "05" and the values from ChasuChk are passed on to the parent form, which
        ' opens the review screen.
        _frmChungGu.SimsaFormLoad("05", Weibgu, Chasu, Milyun, Ym, Sde, dbGubun, Saup, dbWeek)

    End Sub

    Private Sub opShow()
        Dim frm As New frmObjectionSinchung

        ' The same objection form serves both tables, and sTbl picks which one it uses. This
        ' screen opens without a modal wait.
        frm.sTbl = "op"
        frm.Show()
    End Sub

    Private Sub resimsaShow()
        Dim frm As New frmObjectionSinchung

        frm.sTbl = "resimsa"
        ' FirstSetting runs only for the resimsa table, and it has to run before Show.
        frm.FirstSetting()
        frm.Show()
    End Sub

    Private Sub printFormShow()
        Dim i As Integer
        Dim frm As New frmEDIBohoSimsaPrint
        frm.StartPosition = FormStartPosition.CenterParent
        ' Copies the trimmed header labels from the loaded detail, so printing before a row has
        ' been double-clicked passes blank values.
        frm.lblSChasu.Text = Trim(lblSChasu.Text)
        frm.lblSnum.Text = Trim(lblSNum.Text)
        frm.lblYoyangKiho.Text = Trim(lblYoyangNum.Text)
        frm.lblTYmd.Text = Trim(lblTYmd.Text)
        frm.lblJupsuNum.Text = Trim(lblJupNum.Text)
        frm.ShowDialog()
        frm.Dispose()
    End Sub
    Private Sub sprF1_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprF1.CellClick
        If e.ColumnHeader Then
            Select Case e.Column
                ' Only header clicks on columns 0 to 7 sort, always ascending. Clicks on other
                ' headers are ignored.
                Case 0 To 7
                    sprF1.Sheets(0).SortRows(e.Column, True, False)
            End Select
        End If

    End Sub
    Private Sub sprF1_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprF1.CellDoubleClick
        If e.ColumnHeader = False AndAlso Not DetailLoading Then
            Clear()
            Dim acNumber As String
            Dim mcNumber As String
            Dim Chilyun As String
            Dim ChungguNo As String
            Dim sChasu As String
            With sprF1.Sheets(0)
                acNumber = Trim(.Cells(e.Row, .Columns("접수번호").Index).Text)
                ChungguNo = Trim(.Cells(e.Row, .Columns("청구번호").Index).Text)
                ' Removes the dashes from the displayed claim number, because f0602_cnum is
                ' matched without them.
                ChungguNo = Replace(ChungguNo, "-", "")
                mcNumber = Trim(.Cells(e.Row, .Columns("묶음번호").Index).Text)
                Chilyun = Trim(.Cells(e.Row, .Columns("청일련").Index).Text)

                sChasu = Trim(.Cells(e.Row, .Columns("심사차수").Index).Text)
            End With
            ' A row without a review round or a receipt number cannot identify the claim, so
            ' nothing is loaded.
            If Trim(sChasu) = "" Or Trim(acNumber) = "" Then Exit Sub

            DetailLoading = True
            ' Finally resets DetailLoading even when a load throws; otherwise every later
            ' double-click would be ignored.
            Try
                F0601Load(sChasu, acNumber, mcNumber, Chilyun, ChungguNo)
                F0604Load(sChasu, acNumber, mcNumber, Chilyun, ChungguNo)
                F0602ListLoad(sChasu, acNumber, mcNumber, Chilyun, ChungguNo)
            Finally
                DetailLoading = False
            End Try
        End If
    End Sub

    Private Sub F0602ListLoad(sChasu As String, acNumber As String, mcNumber As String, Chilyun As String, ChungguNO As String)
        Dim strSql As String
        Dim Dt As DataTable
        ' Folds the visit-type codes into two groups: 1, 3, 5, 8 and A are 입원, and 2, 4 and 9 are
        ' 외래. Any other code shows a single space.
        strSql = " SELECT case when f0602_jinyuhyung= '1' then '입원' "
        strSql = strSql & vbCrLf & " when f0602_jinyuhyung= '3' then '입원' "
        strSql = strSql & vbCrLf & " when f0602_jinyuhyung= '5' then '입원' "
        strSql = strSql & vbCrLf & " when f0602_jinyuhyung= '8' then '입원' "
        strSql = strSql & vbCrLf & " when f0602_jinyuhyung= 'A' then '입원' "
        strSql = strSql & vbCrLf & " when f0602_jinyuhyung= '2' then '외래' "
        strSql = strSql & vbCrLf & " when f0602_jinyuhyung= '4' then '외래' "
        strSql = strSql & vbCrLf & " when f0602_jinyuhyung= '9' then '외래' "
        strSql = strSql & vbCrLf & " else ' ' end jinyuhyung,"
        strSql = strSql & vbCrLf & "  f0602_milyun, f0602_suname "
        strSql = strSql & vbCrLf & " FROM f0602  "
        ' All five keys from the double-clicked row must match, so only that one claim bundle's
        ' patients are listed.
        strSql = strSql & vbCrLf & " WHERE f0602_schasu = '" & SqlText(sChasu) & "' "
        strSql = strSql & vbCrLf & " AND f0602_jupnum = '" & SqlText(acNumber) & "' "
        strSql = strSql & vbCrLf & " AND f0602_mcnum = '" & SqlText(mcNumber) & "'"
        strSql = strSql & vbCrLf & " AND f0602_chilyun = '" & SqlText(Chilyun) & "' "
        strSql = strSql & vbCrLf & " AND f0602_cnum = '" & SqlText(ChungguNO) & "' "
        strSql = strSql & vbCrLf & " ORDER BY f0602_milyun ASC "
        Dt = My_SELECT(myCon, strSql, "")
        If Dt.Rows.Count = 0 Then
            Dt = Nothing
            Exit Sub
        End If
        Dim iRow As Long = 0
        With sprList.Sheets(0)
            ' The row count is set once from the result, and iRow fills the rows in order of
            ' f0602_milyun.
            .RowCount = Dt.Rows.Count
            For Each DR As DataRow In Dt.Rows
                Application.DoEvents()
                Dim milyun As String = Trim(DR("f0602_milyun") & "")

                .Cells(iRow, 1).Text = DR("jinyuhyung")
                .Cells(iRow, 2).Text = acNumber
                .Cells(iRow, 3).Text = mcNumber
                ' Pads the serial number to five digits, so "37" becomes "00037".
                .Cells(iRow, 4).Text = Format(Val(milyun), "00000")
                .Cells(iRow, 5).Text = Trim(DR("f0602_suname"))
                .Cells(iRow, 6).Text = Chilyun
                .Cells(iRow, 7).Text = sChasu
                .Cells(iRow, 8).Text = ChungguNO

                Dim errGubun As String = ""
                Dim SayuName As String = ""
                Dim sayuCode As String = ""

                '비고 체크
                sayuGubun("f0603", sChasu, acNumber, mcNumber, Chilyun, milyun, errGubun, SayuName, sayuCode, True)
                If Trim(errGubun) <> "" Then
                    .Cells(iRow, 0).Text = errGubun
                    ' Colours the whole row by category: 불능 in red, 보류 in magenta, 조정 in blue.
                    ' Other non-blank categories are shown in column 0 without a colour.
                    If Trim(errGubun) = "불능" Then
                        .Cells(iRow, 0, iRow, .ColumnCount - 1).ForeColor = Color.Red
                    ElseIf Trim(errGubun) = "보류" Then
                        .Cells(iRow, 0, iRow, .ColumnCount - 1).ForeColor = Color.Magenta
                    ElseIf Trim(errGubun) = "조정" Then
                        .Cells(iRow, 0, iRow, .ColumnCount - 1).ForeColor = Color.Blue
                    End If
                End If

                iRow += 1
            Next
        End With
        Dt = Nothing
    End Sub

    Private Sub btnJaeAdd_Click(sender As Object, e As EventArgs) Handles btnJaeAdd.Click
        Dim strSql As String
        Dim reTemp As String
        Dim saup As String
        Dim jupNum As String
        Dim acNum As String
        Dim sChasu As String
        Dim tymd As String
        Dim milyun As String
        Dim kumak1 As Single
        Dim kumak2 As Single
        Dim Julnum As String
        Dim YoyangNo As String
        Dim InvoiceNo = ""
        Dim Weibgu As String
        Dim SayuName As String
        Dim ErrGubun As String
        Dim sName As String
        reTemp = ""
        saup = Trim(lblSaup.Text)
        ' An empty business label falls back to "01", which CInt turns into index 1 for WKSREC.
        If saup = "" Then saup = "01"
        jupNum = lblJupNum.Text
        acNum = lblMcNum.Text
        sChasu = lblSChasu.Text
        tymd = Replace(lblTYmd.Text, "-", "")
        milyun = lblMiLyun.Text
        YoyangNo = lblYoyangNum.Text
        Dim s As KwaSuRec = WKSREC(CInt(saup))
        Weibgu = lblJinYuhyung.Text
        ' Labels 1, 8 and 입원 become inpatient "1". Everything else, blanks included, becomes "2".
        If Weibgu = "1" Or
           Weibgu = "8" Or
           Weibgu = "입원" Then
            Weibgu = "1"
        Else
            Weibgu = "2"
        End If
        sName = Trim(lblSuname.Text)
        '줄번호
        ReSimsaNumSeek(jupNum, acNum, sChasu, tymd, reTemp)
        '금액
        With sprF.Sheets(0)
            Julnum = .Cells(.ActiveRowIndex, 0).Text
            ErrGubun = .Cells(.ActiveRowIndex, 1).Text
            SayuName = Trim(.Cells(.ActiveRowIndex, 2).Text)
            ' Column 1 of the active sprF row decides where the column-7 amount goes: "1" fills
            ' kumak1 and "2" fills kumak2. The other amount stays 0.
            If ErrGubun = "1" Then
                If Trim(.Cells(.ActiveRowIndex, 7).Text) <> "" Then
                    kumak1 = .Cells(.ActiveRowIndex, 7).Text
                End If
            ElseIf ErrGubun = "2" Then
                If Trim(.Cells(.ActiveRowIndex, 7).Text) <> "" Then
                    kumak2 = .Cells(.ActiveRowIndex, 7).Text
                End If
            End If

            InvoiceNo = .Cells(.ActiveRowIndex, 6).Text
        End With
        milyun = Format(Val(milyun), "00000")
        ' Pads the line number to three digits, so "5" becomes "005".
        Julnum = Format(Val(Julnum), "000")
        ' REPLACE INTO overwrites any existing resimsa row with the same key instead of failing,
        ' so saving the same line again updates it.
        strSql = " REPLACE INTO resimsa "
        strSql = strSql & " ( op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, op_julnum, op_yoyangno, op_jinpart, op_suname, op_weibgu, op_kumak1, op_kumak2, "
        strSql = strSql & " op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, op_etc2, op_etc3 )"
        strSql = strSql & " VALUES (  "
        strSql = strSql & " '" & SqlText(reTemp) & "', '" & SqlText(jupNum) & "', '" & SqlText(acNum) & "', '" & SqlText(sChasu) & "', '" & SqlText(tymd) & "', '" & milyun & "', '" & Julnum & "', '" & SqlText(YoyangNo) & "', '', "
        ' The two amounts are inserted unquoted as numbers. Column 6 of the grid goes into op_sayu
        ' and the reason name goes into op_etc1.
        strSql = strSql & " '" & SqlText(sName) & "', '" & Weibgu & "', " & kumak1 & ", " & kumak2 & ", '" & SqlText(InvoiceNo) & "', '', '', '', '', '" & SqlText(saup) & "', '" & SqlText(SayuName) & "', '', '' ) "
        My_EXECUTE(myCon, strSql, "")
    End Sub

End Class
