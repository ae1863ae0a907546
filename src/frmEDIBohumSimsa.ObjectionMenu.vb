' Shows the detail of a claim row picked in sprF1 and lets the user file or withdraw objection and
' re-review entries for it. A double-click clears the form, reads five key cells from the row,
' runs four detail loaders in a fixed order and fills sprList with item lines coloured by result
' type. The add and cancel buttons take their keys from the header labels and from the active row
' of sprF, then write rows into or delete them from the op and resimsa tables using SQL text built
' from those values. Keys pass between the parts only through the labels, so every button acts on
' the detail shown last.
Option Strict Off
Option Explicit On

Imports cspModCommon


Partial Public Class frmEDIBohumSimsa
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' True while the detail loaders run. F0202ListLoad calls DoEvents for each row, so another
    ''' double-click can be handled in the middle of a load; this flag makes that nested click
    ''' return at once instead of clearing and reloading over a half-filled form.
    ''' </summary>
    Private DetailLoading As Boolean = False

	'본인부담 대상자 수진 상세 조회
	Private Sub sprF1_CellDoubleClick(sender As System.Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprF1.CellDoubleClick
		' A double-click on the column header, or while a row is still loading, is ignored.
		If e.ColumnHeader = True OrElse DetailLoading Then
			Exit Sub
		End If

        ' Clear runs before the key check below, so a row with empty keys still leaves the form
        ' blank rather than showing the previous detail.
        Call Clear()

        Dim Sub_Chasu As String
        Dim Sub_jupNum As String
        Dim Sub_mcNum As String
        Dim Sub_chilyun As String
        Dim Sub_chungguNO As String
        With sprF1.Sheets(0)

			Sub_jupNum = Trim(.Cells(e.Row, .Columns("접수번호").Index).Text)
            ' Dashes are stripped from the claim number, so a cell showing "1234-56" is passed to
            ' every loader as "123456".
            Sub_chungguNO = Replace(Trim(.Cells(e.Row, .Columns("청구번호").Index).Text), "-", "")
            Sub_mcNum = Trim(.Cells(e.Row, .Columns("묶음번호").Index).Text)
			Sub_chilyun = Trim(.Cells(e.Row, .Columns("청일련").Index).Text)
			Sub_Chasu = Trim(.Cells(e.Row, .Columns("심사차수").Index).Text)
		End With

        ' Both the review round and the receipt number are required, and a row missing either is
        ' treated as blank and nothing is loaded. The bundle number, serial and claim number may
        ' be empty and are passed on as they are.
        If Trim(Sub_Chasu) = "" Or Trim(Sub_jupNum) = "" Then
            Exit Sub
        End If

        ' The flag is set only after the key check, so an early exit never leaves it stuck.
        ' Finally resets it even if a loader throws; without that, every later double-click would
        ' be ignored.
        DetailLoading = True
        Try
            ' The four loaders get the same five keys in this order, and F0202ListLoad comes last
            ' and fills sprList.
            Call F0201Load(Sub_Chasu, Sub_jupNum, Sub_mcNum, Sub_chilyun, Sub_chungguNO)
            Call F0204Load(Sub_Chasu, Sub_jupNum, Sub_mcNum, Sub_chilyun, Sub_chungguNO)
            Call F0207Load(Sub_Chasu, Sub_jupNum, Sub_mcNum, Sub_chilyun, Sub_chungguNO)
            Call F0202ListLoad(Sub_Chasu, Sub_jupNum, Sub_mcNum, Sub_chilyun, Sub_chungguNO)
        Finally
            DetailLoading = False
        End Try


    End Sub

    '금액 호출
    Private Sub F0202ListLoad(ByVal sChasu As String, ByVal acNumber As String, ByVal mcNumber As String, ByVal Chilyun As String, ByVal ChungguNO As String)

        ' Lists the f0202 item lines for one claim row, matched on all five keys and sorted by
        ' milyun, into sprList with one grid row per record.
        Dim tdr As DataTable
        Dim mSql As String = "" '문자열 변수

        ' The CASE turns the f0202_jinyuhyung code into a label: 1, 3, 5, 8 and A give 입원; 2, 4
        ' and 9 give 외래; any other code gives a single space. For example, a record with code '4'
        ' shows 외래 in column 1.
        mSql = " SELECT case when f0202_jinyuhyung= '1' then '입원' "
        mSql = mSql & vbCrLf & "		when f0202_jinyuhyung= '3' then '입원' "
        mSql = mSql & vbCrLf & "		when f0202_jinyuhyung= '5' then '입원' "
        mSql = mSql & vbCrLf & "		when f0202_jinyuhyung= '8' then '입원' "
        mSql = mSql & vbCrLf & "		when f0202_jinyuhyung= 'A' then '입원' "
        mSql = mSql & vbCrLf & "		when f0202_jinyuhyung= '2' then '외래' "
        mSql = mSql & vbCrLf & "		when f0202_jinyuhyung= '4' then '외래' "
        mSql = mSql & vbCrLf & "		when f0202_jinyuhyung= '9' then '외래' "
        mSql = mSql & vbCrLf & "		else ' ' end jinyuhyung,"


        mSql = mSql & vbCrLf & "  f0202_milyun, f0202_suname "


        mSql = mSql & vbCrLf & " FROM f0202  "
        ' Each key goes through SqlText and is wrapped in quotes, so all five are compared as
        ' text; an empty key matches only rows whose column holds an empty string.
        mSql = mSql & vbCrLf & " WHERE f0202_schasu = '" & SqlText(sChasu) & "' "
        mSql = mSql & vbCrLf & " AND f0202_jupnum = '" & SqlText(acNumber) & "' "
        mSql = mSql & vbCrLf & " AND f0202_mcnum = '" & SqlText(mcNumber) & "'"
        mSql = mSql & vbCrLf & " AND f0202_chilyun = '" & SqlText(Chilyun) & "' "
        mSql = mSql & vbCrLf & " AND f0202_cnum = '" & SqlText(ChungguNO) & "' "

        mSql = mSql & vbCrLf & " ORDER BY f0202_milyun ASC "

        tdr = modCommon.My_SELECT(modCommon.myCon, mSql, "")
        ' When nothing matches, sprList is left untouched; after a double-click that is the empty
        ' grid Clear produced.
        If tdr.Rows.Count = 0 Then
            tdr = Nothing
            Exit Sub
        End If

        Dim iSrow As Long = 0
        Dim mryun As String

        With sprList.Sheets(0)
            ' RowCount is set to the full result size first so each record can be written by index
            ' iSrow, which advances once per record.
            .RowCount = tdr.Rows.Count
            For Each tdro As DataRow In tdr.Rows
                ' DoEvents keeps the form painting during long lists, but it also lets other
                ' events, including a new double-click, run here; DetailLoading guards against
                ' that.
                System.Windows.Forms.Application.DoEvents()
                mryun = Trim(tdro("f0202_milyun") & "")

                ' Columns 1 to 8 hold the visit label, the caller's receipt and bundle numbers,
                ' this record's milyun and name, then the caller's serial, round and claim number.
                ' Column 0 is reserved for the result type below.
                .Cells(iSrow, 1).Text = tdro("jinyuhyung")
                .Cells(iSrow, 2).Text = acNumber
                .Cells(iSrow, 3).Text = mcNumber
                .Cells(iSrow, 4).Text = mryun
                .Cells(iSrow, 5).Text = Trim(tdro("f0202_suname"))
                .Cells(iSrow, 6).Text = Chilyun
                .Cells(iSrow, 7).Text = sChasu

                .Cells(iSrow, 8).Text = ChungguNO

                Dim opType As String = ""
                ' sayuGubun is asked about f0203 with the same keys plus this record's milyun, and
                ' its opType, when not blank, goes into column 0.
                Call modEDIResult.sayuGubun("f0203", sChasu, acNumber, mcNumber, Chilyun, mryun, opType, "", "", True)

                If Trim(opType) <> "" Then
                    .Cells(iSrow, 0).Text = opType


                    '건수 색
                    If Trim(opType) = "불능" Then
                        .Cells(iSrow, 0, iSrow, .ColumnCount - 1).ForeColor = Color.Red
                    ElseIf Trim(opType) = "보류" Then
                        .Cells(iSrow, 0, iSrow, .ColumnCount - 1).ForeColor = Color.Magenta
                    ElseIf Trim(opType) = "조정" Then
                        .Cells(iSrow, 0, iSrow, .ColumnCount - 1).ForeColor = Color.Blue
                    End If
                End If

                iSrow = iSrow + 1
            Next
        End With

        tdr = Nothing

    End Sub

    ''' <summary>
    ''' Files an outpatient-prescription objection for the active row of sprF sheet 2, writing one
    ''' row into op with both amounts set to zero.
    ''' </summary>
    Private Sub btnOutAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutAdd.Click

        Dim jaynum, sql As String
        jaynum = ""
        Dim ok As Boolean
        Dim op_jupnum, op_mcnum, op_chasu, op_tymd, op_milyun, op_gyobu, op_yoyangno As String
        op_gyobu = ""
        Dim op_suname, op_bunryu As String
        Dim op_kumak1, op_kumak2 As Single
        Dim yryun As String

        Dim saup As String = Trim(lblSaup.Text)
        ' A blank business code falls back to "01", which is stored in op_saup; btnAdd and
        ' btnJaeAdd use the same rule.
        If Trim(saup) = "" Then
            saup = "01"
        End If

        op_jupnum = lblJupNum.Text
        op_mcnum = lblMcNum.Text
        op_chasu = lblSChasu.Text
        op_tymd = Replace(lblTYmd.Text, "-", "")
        op_milyun = lblMiLyun.Text
        op_yoyangno = lblYoyangNum.Text

        Dim typeGubun = WKSREC(saup)

        yryun = lblJinYuhyung.Text
        ' The visit type collapses to two codes. "1", "입원" or "8" become "1", and anything else,
        ' such as "외래" or "3", becomes "2". The result is stored in op_weibgu.
        If yryun = "1" Or yryun = "입원" Or yryun = "8" Then
            yryun = "1"
        Else
            yryun = "2"
        End If


        op_suname = Trim(lblSuname.Text)
        ' OpAddChk and OpMaxNum are given the header keys and jaynum, and whatever jaynum holds
        ' afterwards is written as op_num.
        ok = modEDIResult.OpAddChk(op_jupnum, op_mcnum, op_chasu, op_tymd, op_milyun, op_gyobu, jaynum)

        If ok = False Then
            modEDIResult.OpMaxNum(op_jupnum, op_mcnum, op_chasu, op_tymd, jaynum)
        Else
            If IsDBNull(jaynum) Then
                modEDIResult.OpMaxNum(op_jupnum, op_mcnum, op_chasu, op_tymd, jaynum)
            End If
        End If

        op_kumak1 = 0
        op_kumak2 = 0

        With sprF.Sheets(2)
            ' Sheet 2 columns: 0 is the issue number stored as op_gyobu, 1 becomes op_julnum
            ' padded to three digits, 2 goes to op_chumbu, and 3 is the category text folded into
            ' op_bunryu.
            Dim gyobu = Trim(.Cells(.ActiveRowIndex, 0).Text)
            op_gyobu = Trim(.Cells(.ActiveRowIndex, 1).Text)
            Dim jinchalno = Trim(.Cells(.ActiveRowIndex, 2).Text)
            Dim bunryu = Trim(.Cells(.ActiveRowIndex, 3).Text)
            ' Val and Format lay the issue number out as 8 digits, a dash and 5 digits.
            ' "1234567890123" becomes "12345678-90123" and "42" becomes "00000000-00042", giving
            ' "교부번호(00000000-00042) - " followed by the category.
            op_bunryu = "교부번호(" & Format(Val(gyobu), "00000000-00000") & ") - " & bunryu

            ' This padding matches what the cancel handlers search for: milyun "12" is stored as
            ' "00012" and line "3" as "003". Non-numeric text gives Val 0, so it becomes "00000"
            ' or "000".
            op_milyun = Format(Val(op_milyun), "00000")
            op_gyobu = Format(Val(op_gyobu), "000")

            ' REPLACE INTO deletes any existing row with the same primary or unique key before
            ' inserting, so adding the same entry twice overwrites it instead of failing.
            sql = " REPLACE INTO op "
            sql = sql & " ( op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, op_gyobu, op_julnum, op_yoyangno, op_jinpart, op_suname, op_weibgu, op_kumak1, "
            sql = sql & " op_kumak2, op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, op_etc2, op_etc3 ) "
            sql = sql & " VALUES ( "
            sql = sql & " '" & SqlText(jaynum) & "', '" & SqlText(op_jupnum) & "', '" & SqlText(op_mcnum) & "', '" & SqlText(op_chasu) & "', '" & SqlText(op_tymd) & "', "
            sql = sql & " '" & SqlText(op_milyun) & "', '" & SqlText(gyobu) & "', '" & SqlText(op_gyobu) & "', '" & SqlText(op_yoyangno) & "', ' ', '" & SqlText(op_suname) & "', "
            ' The amounts are Single values joined into the SQL without quotes; here both are
            ' zero.
            sql = sql & " '" & SqlText(yryun) & "' , " & op_kumak1 & ", " & op_kumak2 & ", '" & SqlText(op_bunryu) & "', '" & SqlText(jinchalno) & "', '', '', '', "
            sql = sql & " '" & SqlText(saup) & "', '', '', '' ) "

            Call modCommon.My_EXECUTE(myCon, sql, "")


        End With

    End Sub


    '원외처방 이의신청 취소
    Private Sub btnOutCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnOutCancel.Click

        ' Withdraws the outpatient objection for the active row of sprF sheet 2 once the user
        ' confirms.
        Dim ret As String = Msg("원외처방이의신청을 취소하시겠습니까?", MessageBoxButtons.OKCancel, 1, "")
        If ret = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim jupNum As String = lblJupNum.Text
        Dim jaeNum As String = lblMcNum.Text
        Dim chasu As String = lblSChasu.Text
        Dim tYmd As String = Replace(lblTYmd.Text, "-", "")
        Dim milyun As String = lblMiLyun.Text

        Dim gbun, julnum As String

        ' The keys are rebuilt the way btnOutAdd stored them: column 0 unchanged as op_gyobu,
        ' column 1 padded to three digits, and milyun padded to five below. If any key differs,
        ' the DELETE removes nothing.
        With sprF.Sheets(2)
            gbun = Trim(.Cells(.ActiveRowIndex, 0).Text)
            julnum = Format(Val(.Cells(.ActiveRowIndex, 1).Text), "000")
        End With

        Dim sql As String
        sql = " DELETE FROM op "
        sql = sql & " WHERE op_jupnum = '" & SqlText(jupNum) & "' "
        sql = sql & " AND op_mcnum = '" & SqlText(jaeNum) & "' "
        sql = sql & " AND op_schasu = '" & SqlText(chasu) & "' "
        sql = sql & " AND op_tymd = '" & SqlText(tYmd) & "' "
        sql = sql & " AND op_milyun  = '" & SqlText(Format(Val(milyun), "00000")) & "' "
        sql = sql & " AND op_gyobu = '" & SqlText(gbun) & "' "
        sql = sql & " AND op_julnum = '" & SqlText(julnum) & "' "

        Call modCommon.My_EXECUTE(myCon, sql, "")


    End Sub

    '이의신청 취소
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        ' Withdraws a general objection for the active row of sprF sheet 0 once the user confirms.
        Dim ret As String = Msg("이의신청을 취소하시겠습니까?", MessageBoxButtons.OKCancel, 1, "")
        If ret = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim jupNum As String = lblJupNum.Text
        Dim jaeNum As String = lblMcNum.Text
        Dim chasu As String = lblSChasu.Text
        Dim tYmd As String = Replace(lblTYmd.Text, "-", "")
        Dim milyun As String = lblMiLyun.Text

        ' The line number is matched both as typed and padded, for example "7" and "007", so rows
        ' stored in either form are removed. op_gyobu is matched as empty, the value btnAdd starts
        ' from.
        Dim strJulNum As String = sprF.Sheets(0).Cells(sprF.Sheets(0).ActiveRowIndex, 0).Text
        Dim julnum As String = Format(Val(strJulNum), "000")
        Dim gbun As String = ""

        Dim sql As String
        sql = " DELETE FROM op "
        sql = sql & " WHERE op_jupnum = '" & SqlText(jupNum) & "' "
        sql = sql & " AND op_mcnum = '" & SqlText(jaeNum) & "' "
        sql = sql & " AND op_schasu = '" & SqlText(chasu) & "' "
        sql = sql & " AND op_tymd = '" & SqlText(tYmd) & "' "
        sql = sql & " AND op_milyun  = '" & SqlText(Format(Val(milyun), "00000")) & "' "
        sql = sql & " AND op_gyobu = '" & SqlText(gbun) & "' "
        sql = sql & " AND ( op_julnum = '" & SqlText(strJulNum) & "' "
        sql = sql & " OR op_julnum = '" & SqlText(julnum) & "' ) "

        Call modCommon.My_EXECUTE(myCon, sql, "")
        ' Column 21 is the checkbox that btnAdd ticks. It is cleared after the DELETE whatever
        ' number of rows was removed.
        sprF.Sheets(0).Cells(sprF.Sheets(0).ActiveRowIndex, 21).Value = False

    End Sub

    '이의신청 추가
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Files a general objection for the active row of sprF sheet 0 into op, taking its amount
        ' from column 7.
        Dim jaynums, sql As String
        jaynums = ""
        Dim ok As Boolean
        Dim op_jupnums, op_mcnums, op_chasu, op_tymd, op_milyun, op_julnums, op_yoyangno As String
        Dim op_suname, op_jinpart As String
        Dim op_kumak1, op_kumak2 As Single
        Dim op_gyobu, sayu, gwonbun, jinchalno, saup As String
        op_gyobu = ""

        saup = Trim(lblSaup.Text)
        If saup = "" Then
            saup = "01"
        End If
        op_jupnums = lblJupNum.Text
        op_mcnums = lblMcNum.Text
        op_chasu = lblSChasu.Text
        op_tymd = Replace(lblTYmd.Text, "-", "")
        op_milyun = lblMiLyun.Text
        op_yoyangno = lblYoyangNum.Text

        Dim typeGubun = WKSREC(saup)

        op_jinpart = lblJinYuhyung.Text
        If op_jinpart = "1" Or op_jinpart = "입원" Or op_jinpart = "8" Then
            op_jinpart = "1"
        Else
            op_jinpart = "2"
        End If


        op_suname = Trim(lblSuname.Text)
        ok = modEDIResult.OpAddChk(op_jupnums, op_mcnums, op_chasu, op_tymd, op_milyun, op_gyobu, jaynums)

        If ok = False Then
            modEDIResult.OpMaxNum(op_jupnums, op_mcnums, op_chasu, op_tymd, jaynums)
        Else
            If IsDBNull(jaynums) Then
                modEDIResult.OpMaxNum(op_jupnums, op_mcnums, op_chasu, op_tymd, jaynums)
            End If
        End If

        With sprF.Sheets(0)

            op_julnums = .Cells(.ActiveRowIndex, 0).Text
            gwonbun = .Cells(.ActiveRowIndex, 1).Text
            sayu = Trim(.Cells(.ActiveRowIndex, 2).Text)
            ' The classification in column 1 decides which amount gets column 7: "1" fills
            ' op_kumak1, "2" fills op_kumak2, and any other value leaves both at their default of
            ' zero. With Option Strict Off the cell text is converted to Single implicitly, so
            ' text that is not a number raises a cast exception.
            If gwonbun = "1" Then
                If Trim(.Cells(.ActiveRowIndex, 7).Text) <> "" Then
                    op_kumak1 = .Cells(.ActiveRowIndex, 7).Text
                End If

            ElseIf gwonbun = "2" Then
                If Trim(.Cells(.ActiveRowIndex, 7).Text) <> "" Then
                    op_kumak2 = .Cells(.ActiveRowIndex, 7).Text
                End If
            End If
            ' Column 6 is stored as op_sayu, while the reason text from column 2 is stored as
            ' op_etc1.
            jinchalno = .Cells(.ActiveRowIndex, 6).Text


            op_milyun = Format(Val(op_milyun), "00000")
            op_julnums = Format(Val(op_julnums), "000")

            sql = " REPLACE INTO op "
            sql = sql & " ( op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, op_gyobu, op_julnum, op_yoyangno, op_jinpart, op_suname, op_weibgu, op_kumak1, "
            sql = sql & " op_kumak2, op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, op_etc2, op_etc3 ) "
            sql = sql & " VALUES ( "
            sql = sql & " '" & SqlText(jaynums) & "', '" & SqlText(op_jupnums) & "', '" & SqlText(op_mcnums) & "', '" & SqlText(op_chasu) & "', '" & SqlText(op_tymd) & "', '" & SqlText(op_milyun) & "', "
            sql = sql & " '" & SqlText(op_gyobu) & "', '" & SqlText(op_julnums) & "', '" & SqlText(op_yoyangno) & "', ' ', '" & SqlText(op_suname) & "', '" & SqlText(op_jinpart) & "', "
            sql = sql & " " & op_kumak1 & ", " & op_kumak2 & ", '" & SqlText(jinchalno) & "', ' ', ' ', ' ', ' ', '" & SqlText(saup) & "', '" & SqlText(sayu) & "', ' ', ' ' ) "

            Call modCommon.My_EXECUTE(myCon, sql, "")


            ' After the insert, column 21 becomes a checkbox and is ticked to mark the row as
            ' filed; btnCancel unticks it.
            Dim chk As New FarPoint.Win.Spread.CellType.CheckBoxCellType()
            .Cells(.ActiveRowIndex, 21).CellType = chk
            .Cells(.ActiveRowIndex, 21).Value = True

        End With

    End Sub

    '재심사 조정 추가
    Private Sub btnJaeAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJaeAdd.Click

        ' Files a re-review adjustment into resimsa for the active row of sprF sheet 0. It uses
        ' the same cells and amount rule as btnAdd, but resimsa has no op_gyobu column and op_num
        ' comes from ReSimsaNumSeek.
        Dim jaynums, sql As String
        jaynums = ""
        Dim op_jupnums, op_mcnums, op_chasu, op_tymd, op_milyun, op_julnums, op_yoyangno As String
        Dim op_suname, op_jinpart As String
        Dim op_kumak1, op_kumak2 As Single
        Dim sayu, gwonbun, jinchalno, saup As String

        saup = Trim(lblSaup.Text)
        If saup = "" Then
            saup = "01"
        End If

        op_jupnums = lblJupNum.Text
        op_mcnums = lblMcNum.Text
        op_chasu = lblSChasu.Text
        op_tymd = Replace(lblTYmd.Text, "-", "")
        op_milyun = lblMiLyun.Text
        op_yoyangno = lblYoyangNum.Text


        Dim typeGubun = WKSREC(saup)

        op_jinpart = lblJinYuhyung.Text
        If op_jinpart = "입원" Or op_jinpart = "1" Or op_jinpart = "8" Then
            op_jinpart = "1"
        Else
            op_jinpart = "2"
        End If


        op_suname = Trim(lblSuname.Text)

        ' Here only ReSimsaNumSeek is given jaynums; there is no OpAddChk step as in the op
        ' handlers.
        Call modEDIResult.ReSimsaNumSeek(op_jupnums, op_mcnums, op_chasu, op_tymd, jaynums)


        With sprF.Sheets(0)
            op_julnums = .Cells(.ActiveRowIndex, 0).Text
            gwonbun = .Cells(.ActiveRowIndex, 1).Text
            sayu = Trim(.Cells(.ActiveRowIndex, 2).Text)
            If gwonbun = "1" Then
                If Trim(.Cells(.ActiveRowIndex, 7).Text) <> "" Then
                    op_kumak1 = .Cells(.ActiveRowIndex, 7).Text
                End If

            ElseIf gwonbun = "2" Then
                If Trim(.Cells(.ActiveRowIndex, 7).Text) <> "" Then
                    op_kumak2 = .Cells(.ActiveRowIndex, 7).Text
                End If
            End If
            jinchalno = .Cells(.ActiveRowIndex, 6).Text
            op_milyun = Format(Val(op_milyun), "00000")
            op_julnums = Format(Val(op_julnums), "000")

            sql = " REPLACE INTO resimsa "
            sql = sql & " ( op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, op_julnum, op_yoyangno, op_jinpart, op_suname, op_weibgu, op_kumak1, op_kumak2, "
            sql = sql & " op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, op_etc2, op_etc3 )"
            sql = sql & " VALUES (  "
            ' op_jinpart is written as an empty string and the collapsed visit type goes into
            ' op_weibgu, as in the op inserts.
            sql = sql & " '" & SqlText(jaynums) & "', '" & SqlText(op_jupnums) & "', '" & SqlText(op_mcnums) & "', '" & SqlText(op_chasu) & "', '" & SqlText(op_tymd) & "', '" & SqlText(op_milyun) & "', '" & SqlText(op_julnums) & "', '" & SqlText(op_yoyangno) & "', '', "
            sql = sql & " '" & SqlText(op_suname) & "', '" & SqlText(op_jinpart) & "', " & op_kumak1 & ", " & op_kumak2 & ", '" & SqlText(jinchalno) & "', '', '', '', '', '" & SqlText(saup) & "', '" & SqlText(sayu) & "', '', '' ) "

            Call modCommon.My_EXECUTE(myCon, sql, "")

        End With

    End Sub

    '재심사조정청구 취소
    Private Sub btnJaeCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnJaeCancel.Click

        ' Removes the re-review request for the active row once the user confirms.
        Dim ret As String = Msg("재심사조정청구를 취소하시겠습니까?", MessageBoxButtons.OKCancel, 1, "")
        If ret = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim jupNum As String = lblJupNum.Text
        Dim jaeNum As String = lblMcNum.Text
        Dim chasu As String = lblSChasu.Text
        Dim tYmd As String = Replace(lblTYmd.Text, "-", "")
        Dim milyun As String = lblMiLyun.Text

        Dim strJulNum As String = sprF.Sheets(0).Cells(sprF.Sheets(0).ActiveRowIndex, 0).Text
        Dim julnum As String = Format(Val(strJulNum), "000")

        Dim sql As String
        sql = " DELETE FROM resimsa "
        sql = sql & " WHERE op_jupnum = '" & SqlText(jupNum) & "' "
        sql = sql & " AND op_mcnum = '" & SqlText(jaeNum) & "' "
        sql = sql & " AND op_schasu = '" & SqlText(chasu) & "' "
        sql = sql & " AND op_tymd = '" & SqlText(tYmd) & "' "
        sql = sql & " AND op_milyun  = '" & SqlText(Format(Val(milyun), "00000")) & "' "
        ' As in btnCancel, both the raw and the padded line number match. The column 21 checkbox
        ' is left as it is.
        sql = sql & " AND ( op_julnum = '" & SqlText(strJulNum) & "' "
        sql = sql & "   OR  op_julnum = '" & SqlText(julnum) & "'  ) "

        Call modCommon.My_EXECUTE(myCon, sql, "")

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Empties every header label, the note box, the four sub labels and sprList, then calls
    ''' F2Clear. The buttons read their keys from these labels, so after a Clear with no reload they
    ''' work with empty keys.
    ''' </summary>
    Private Sub Clear()
        lblSNum.Text = ""
        lblVersion.Text = ""
        lblYoyangNum.Text = ""
        lblSaup.Text = ""
        lblChungNo.Text = ""
        lblChungNo.Tag = ""
        lblChasu.Text = ""
        lblSChasu.Text = ""
        lblBoJong.Text = ""
        lblTYmd.Text = ""
        lblMcNum.Text = ""
        lblChIlyun.Text = ""
        lblJupNum.Text = ""

        lblJiwoncode.Text = ""
        lblJinGigan1.Text = ""
        lblJinGigan2.Text = ""
        lblDamdangJo.Text = ""
        lblDamdangKwa.Text = ""
        lblDamdangName.Text = ""
        lblTel.Text = ""

        txtChamgo.Text = ""

        sprF4SubClear()

        lblChadlg.Text = ""
        lblWorkilsu.Text = ""
        lblChongJinHaesu.Text = ""
        lblChongJinchalKumak.Text = ""
        lblJinChaGamKumak.Text = ""
        lblDocSu.Text = ""

        With sprList.Sheets(0)
            ' ClearRange with dataOnly True drops cell values but keeps formatting, and RowCount 0
            ' then removes the rows, so the next F0202ListLoad starts from an empty sheet.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        F2Clear()

    End Sub



    ''' <summary>
    ''' Blanks the four F4 sub labels as part of Clear.
    ''' </summary>
    Private Sub sprF4SubClear()
        lblF4Sub1.Text = ""
        lblF4Sub2.Text = ""
        lblF4Sub3.Text = ""
        lblF4Sub4.Text = ""
    End Sub


End Class
