' Loads one claim month's patient rows into the active sheet of sprList, adds review results and
' reduction amounts to each row, and prints the sheet. cmdSearch_Click calls jogunSetting to fill
' the shared deR record from the form controls, then calls dataLoad. dataLoad reads the gi table
' named by deR.dbGFile and passes each row through rsRead and skRead. On some sheets it also calls
' simsaResultSeek, which calls jokumakSeek and gasanyulSeek. Each finished BohunListRecord goes to
' the spreadSheetNAdd method for that sheet. deR, myCon, WKSREC and WSREC are shared by these
' methods, so jogunSetting must run before dataLoad.
Imports braneTec.modChunggu
Imports cspModCommon.modCommon
Imports cspModComSpread
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohun
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Prints only the active sheet, after checking that it has data and asking the user to
    ''' confirm. The title is chosen from the sheet index, and the second header line holds the
    ''' saup, print date, month and chasu.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim psHead, psHead2, Saup, pYmd, pMonth, pChasu, cKeyname As String
        Dim nS As Integer
        nS = sprList.ActiveSheetIndex

        ' GetLastNonEmptyRow returns -1 when no cell holds data, so an empty sheet stops here
        ' before the confirm box appears.
        If sprList.Sheets(nS).GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
            Call Msg("출력할 데이터가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' Sheets 2, 3 and 4 each get their own title. Sheets 0 and 1 share the last, default
        ' title.
        cKeyname = $"{ If(nS = 2, "보훈감면 심사결과", If(nS = 3, "보훈국비대상자 청구관리", If(nS = 4, "보훈감면대상자 청구관리", "보훈감면 환자리스트"))) }"
        If Msg($"{cKeyname}를 출력하시겠습니까?", MessageBoxButtons.YesNo, 0, "") = DialogResult.No Then Exit Sub
        Saup = Trim(cmbSaup.Text)
        pYmd = dtpYmd.Value
        pMonth = Format(dtpMonth.Value, "yyyyMM")
        ' pChasu is a String, so the number from Val is converted to text and then suffixed. Input
        ' "3" gives "3 차수", and non-numeric text gives "0 차수".
        pChasu = Val(txtChasu.Text)
        pChasu = pChasu & " 차수"

        Dim pTitleFont As String = clsSpreadPrint.TitleFont
        Dim pHeaderFont As String = clsSpreadPrint.HeaderFont

        ' These are FarPoint print header codes. /l, /c and /r align a segment left, centre or
        ' right, /n breaks the line, and /p and /pc print the page number and page count. /f1 and
        ' /f2 select the fonts named inline by TitleFont and HeaderFont.
        psHead = $"/f1/c{pTitleFont}{cKeyname} /n /n"
        psHead2 = $"/f2/l{pHeaderFont}사업자 : " & Saup & "    출력일자 : " & pYmd & $"/c{pHeaderFont}해당년월 : " & pMonth & "   일련번호 : " & pChasu &
        $"/r{pHeaderFont}Page: /p///pc /n"
        clsSpreadPrint.SpreadPrint(sprList, sprList.ActiveSheetIndex, psHead, psHead2, True, 0, 0, False, False, True)
    End Sub

    ''' <summary>
    ''' The chosen printer is set on every sheet, not only the active one, so a later print from any
    ''' sheet uses it. Cancelling the dialog leaves all sheets as they were.
    ''' </summary>
    Private Sub cmdPrinter_Click(sender As Object, e As EventArgs) Handles cmdPrinter.Click
        Dim PRIT As New PrintDialog
        If PRIT.ShowDialog() = DialogResult.OK Then
            For Each sh As SheetView In sprList.Sheets
                sh.PrintInfo.Printer = PRIT.PrinterSettings.PrinterName
            Next
        End If
    End Sub

    ''' <summary>
    ''' The first character of Yoyangkiho decides which of sheets 0 and 1 is shown and active. For
    ''' example, "31..." shows sheet 0 and any other start shows sheet 1. Sheets 3 and 4 are hidden
    ''' in every case, and sheet 2 is not touched.
    ''' </summary>
    Private Sub spreadSet(Yoyangkiho As String)
        With sprList

            Select Case Strings.Left(Yoyangkiho, 1)
                Case "3"
                    .Sheets(0).Visible = True
                    .Sheets(1).Visible = False
                    .ActiveSheetIndex = 0
                Case Else
                    .Sheets(0).Visible = False
                    .Sheets(1).Visible = True
                    .ActiveSheetIndex = 1
            End Select
            .Sheets(3).Visible = False
            .Sheets(4).Visible = False
        End With
    End Sub

    Private Sub frmEDIBohun_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Ignored until formLoaded is set. cmbSaup's value must be numeric before it is used to index
    ''' WKSREC. For either value of kSetup12, cmbWeek is reset to its first item and disabled. The
    ''' DRG options and sheets 3 and 4 are then made visible.
    ''' </summary>
    Private Sub optIb_CheckValueChanged(sender As Object, e As EventArgs) Handles optIb.CheckValueChanged
        If formLoaded = False Then Exit Sub
        Dim nSaup As String = cmbSaup.SelectedValue
        If IsNumeric(nSaup) = False Then
            Call Msg("사업자구분을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If

        If WKSREC(nSaup).kSetup12.ToUpper = "Y" Then
            cmbWeek.SelectedIndex = 0
            cmbWeek.Enabled = False
        Else
            cmbWeek.SelectedIndex = 0
            cmbWeek.Enabled = False
        End If
        optionEnabled(True)
        sprList.Sheets(3).Visible = True
        sprList.Sheets(4).Visible = True
    End Sub

    ''' <summary>
    ''' Sets Visible, not Enabled, on the five DRG option buttons.
    ''' </summary>
    Private Sub optionEnabled(nEnabled As Boolean)
        optLDRGBohum.Visible = nEnabled
        optLDRGBoho.Visible = nEnabled
        optWDRGBohum.Visible = nEnabled
        optWDRGBoho.Visible = nEnabled
        optDRG.Visible = nEnabled
    End Sub

    ''' <summary>
    ''' cmbWeek is enabled only when kSetup12 is "Y", compared case-insensitively. The DRG options
    ''' and sheets 3 and 4 are hidden.
    ''' </summary>
    Private Sub optWe_CheckValueChanged(sender As Object, e As EventArgs) Handles optWe.CheckValueChanged
        If formLoaded = False Then Exit Sub
        Dim nSaup As String = cmbSaup.SelectedValue
        If IsNumeric(nSaup) = False Then
            Call Msg("사업자구분을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
            cmbSaup.Focus()
            Exit Sub
        End If

        If WKSREC(nSaup).kSetup12.ToUpper = "Y" Then
            cmbWeek.SelectedIndex = 0
            cmbWeek.Enabled = True
        Else
            cmbWeek.SelectedIndex = 0
            cmbWeek.Enabled = False
        End If

        optionEnabled(False)
        sprList.Sheets(3).Visible = False
        sprList.Sheets(4).Visible = False
    End Sub

    ''' <summary>
    ''' Selects the first character so that typing replaces it.
    ''' </summary>
    Private Sub txtChasu_Enter(sender As Object, e As EventArgs) Handles txtChasu.Enter
        txtChasu.SelectionStart = 0
        txtChasu.SelectionLength = 1
    End Sub

    ''' <summary>
    ''' Enter or Down moves to cmbWeek only when it is enabled. Otherwise focus stays in txtChasu.
    ''' </summary>
    Private Sub txtChasu_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChasu.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Down
                If cmbWeek.Enabled Then
                    cmbWeek.Focus()
                    Exit Sub
                End If
            Case Keys.Up
                dtpYmd.Focus()
        End Select
    End Sub

    Private Sub dtpMonth_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpMonth.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Down
                optWe.Focus()
                Exit Sub
            Case Keys.Up
                If cmbSaup.Enabled Then cmbSaup.Focus()
        End Select
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the caller's DBEntri from the form. It returns False only when Val of the saup value
    ''' is below 1, which covers empty input and "0". If no option button is checked, dbGubun and
    ''' the Yuhyung fields keep whatever the record held before, because the record is passed ByRef
    ''' and is not cleared.
    ''' </summary>
    Private Function jogunSetting(ByRef odeR As DBEntri) As Boolean
        With odeR
            .dbSde = "e"
            .dbSaup = cmbSaup.SelectedValue
            If Val(.dbSaup) < 1 Then
                MsgBox("사업자를 확인하세요.!!", MsgBoxStyle.Information, "가 온 정 보 (주)")
                Return False
            End If

            ' dbYh is "H" when kSetup11 is "Y", compared case-insensitively, and "Y" otherwise. It
            ' then selects which directory settings name the databases below.
            .dbYh = If(UCase(WKSREC(.dbSaup).kSetup11) = "Y", "H", "Y")
            .dbYm = Format(dtpMonth.Value, "yyyyMM")
            .dbWeibgu = If(optIb.Checked, "1", "2")
            .dbWeek = cmbWeek.SelectedValue
            .dbChasu = Val(txtChasu.Text)
            If optBohum.Checked Then
                .dbYuh = ""
                .dbYuhyung = "04"
                .dbSYuhyung = "04"
                .dbEYuhyung = "04"
                .dbGubun = "b"
            ElseIf optBoho.Checked Then
                .dbYuh = ""
                .dbYuhyung = "05"
                .dbSYuhyung = "05"
                .dbEYuhyung = "05"
                .dbGubun = "b"
            ElseIf optLDRGBohum.Checked Then
                .dbYuh = ""
                .dbGubun = "l"
                .dbYuhyung = "04"
                .dbSYuhyung = "04"
                .dbEYuhyung = "04"
            ElseIf optLDRGBoho.Checked Then
                .dbYuh = ""
                .dbGubun = "l"
                .dbYuhyung = "05"
                .dbSYuhyung = "05"
                .dbEYuhyung = "05"
            ElseIf optWDRGBohum.Checked Then
                .dbYuh = ""
                .dbGubun = "w"
                .dbYuhyung = "04"
                .dbSYuhyung = "04"
                .dbEYuhyung = "04"
            ElseIf optWDRGBoho.Checked Then
                .dbYuh = ""
                .dbGubun = "w"
                .dbYuhyung = "05"
                .dbSYuhyung = "05"
                .dbEYuhyung = "05"
            ElseIf optDRG.Checked Then
                .dbYuh = ""
                .dbGubun = "d"
                .dbYuhyung = "04"
                .dbSYuhyung = "04"
                .dbEYuhyung = "04"
            End If
            ' Names the claim table suffix. For example, sde "e", gubun "b", chasu 3 and month
            ' 202403 give "eb3202403", so dataLoad queries table "gieb3202403".
            .dbGFile = .dbSde & .dbGubun & .dbChasu & .dbYm
            ' Each database name is a setting from WSREC followed by the saup number. In "H" mode
            ' these are MisDir and Setup38 or Setup39; otherwise they are JinryoDir and GdiskDir
            ' or DiskDir. The second setting in each pair is used when weibgu is "2".
            If .dbYh.ToUpper = "H" Then
                .dbJDbName = WSREC.MisDir & .dbSaup
                If Trim(.dbWeibgu) = "2" Then
                    .dbGDbName = WSREC.Setup38 & .dbSaup
                Else
                    .dbGDbName = WSREC.Setup39 & .dbSaup
                End If
            Else
                .dbJDbName = WSREC.JinryoDir & .dbSaup
                If Trim(.dbWeibgu) = "2" Then
                    .dbGDbName = WSREC.GdiskDir & .dbSaup
                Else
                    .dbGDbName = WSREC.DiskDir & .dbSaup
                End If
            End If
            Return True
        End With
    End Function

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        If jogunSetting(deR) = False Then Exit Sub
        If deR.dbChasu = "" Then Exit Sub

        ' gTableCheck is given the table suffix before the query that reads gi plus that suffix.
        Call gTableCheck(deR, deR.dbGFile)

        ' The button stays disabled while dataLoad runs, because dataLoad calls DoEvents and a
        ' second click could otherwise start a nested load.
        cmdSearch.Enabled = False
        With sprList
            Dim nS As Integer = .ActiveSheetIndex
            Call dataLoad(myCon, nS, deR.dbGDbName)
        End With

        cmdSearch.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads the first review-result row matching the record's acNumber and zero-padded mIlyun.
    ''' Yuhyung "04" reads f0202 and "05" reads f0602, and both use the same column aliases. It
    ''' returns False and leaves blR unchanged when no row matches. Only sheet 0 goes on to fill the
    ''' reduction fields through jokumakSeek.
    ''' </summary>
    Private Function simsaResultSeek(ByRef blR As BohunListRecord, nSheet As Integer, Optional Ymd As String = "") As Boolean
        Dim dt As DataTable

        Dim Sql As String = ""
        Select Case Trim(blR.Yuhyung)
            Case "04"
                Sql = $" SELECT f0202_schasu AS schasu, f0202_mcnum AS mcnumber, f0202_cnum AS chungguno, f0202_ssimsakumak AS ssimsakumak, f0202_schongkumak AS schongkumak, f0202_sbokumak AS schungkumak, "
                Sql += vbCrLf & $" f0202_sboninkumak AS sbonkumak "
                Sql += vbCrLf & $" FROM f0202 "
                Sql += vbCrLf & $" WHERE f0202_jupnum = '{EscapeSql(blR.acNumber)}' "
                ' Val then Format pads the number to five digits, so "12" matches the stored value
                ' "00012".
                Sql += vbCrLf & $" AND f0202_milyun = '{Format(Val(blR.mIlyun), "00000")}' "
            Case "05"
                Sql = $" SELECT f0602_schasu AS schasu, f0602_mcnum AS mcnumber, f0602_cnum AS chungguno, f0602_ssimsakumak AS ssimsakumak, f0602_schongkumak AS schongkumak, f0602_sbohokumak AS schungkumak, "
                Sql += vbCrLf & $" f0602_sbonkumak AS sbonkumak "
                Sql += vbCrLf & $" FROM f0602 "
                Sql += vbCrLf & $" WHERE f0602_jupnum = '{EscapeSql(blR.acNumber)}' "
                Sql += vbCrLf & $" AND f0602_milyun = '{Format(Val(blR.mIlyun), "00000")}' "

        End Select
        dt = My_SELECT(myCon, Sql, "")
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        End If
        ' DataRow lookup by column name falls back to a case-insensitive match, so "sChasu" finds
        ' the alias "schasu".
        blR.sChasu = Trim(dt.Rows(0)("sChasu") & "")
        blR.mcNumber = Trim(dt.Rows(0)("mcNumber") & "")
        blR.ChugguNO = Trim(dt.Rows(0)("ChungguNO") & "")
        blR.sSimsaKumak = dt.Rows(0)("sSimsaKumak")
        blR.sChongKumak = dt.Rows(0)("sChongKumak")
        blR.sChungKumak = dt.Rows(0)("sChungKumak")
        blR.sBonKumak = dt.Rows(0)("sBonKumak")
        blR.sbohunKumak = RoundD(blR.sBonKumak * blR.bonPer, 1, True, "-")
        ' The reduction fields are reset here, so they stay at zero and blank unless jokumakSeek
        ' finds rows.
        blR.jKumak = 0
        blR.jSayu = ""

        Select Case nSheet
            Case 0
                Call jokumakSeek(blR, Ymd)
        End Select

        dt = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Adds up the reduction rows for this review chasu, claim, acNumber and mIlyun, using only
    ''' rows whose bsayu is empty. Rows whose gasan is "2" go to bKumak and all other rows go to
    ''' jKumak. When bKumak is positive, the surcharge rate from gasanyulSeek is added on top of
    ''' bKumak.
    ''' </summary>
    Private Sub jokumakSeek(ByRef blR As BohunListRecord, Ymd As String)
        Dim dt As DataTable
        Dim Sql As String = ""
        Select Case Trim(blR.Yuhyung)
            Case "04"
                Sql = $" SELECT f0203_gubun AS gasan, f0203_jokumak AS jokumak, f0203_sayu AS sayu, f0203_sebusayu AS sebusayu "
                Sql += vbCrLf & $" FROM f0203 "
                Sql += vbCrLf & $" WHERE f0203_schasu = '{EscapeSql(blR.sChasu)}' "
                Sql += vbCrLf & $" AND f0203_mcnum = '{EscapeSql(blR.mcNumber)}' "
                Sql += vbCrLf & $" AND f0203_jupnum = '{EscapeSql(blR.acNumber)}' "
                Sql += vbCrLf & $" AND f0203_milyun = '{Format(Val(blR.mIlyun), "00000")}' "
                Sql += vbCrLf & $" AND f0203_bsayu = '' "
                Sql += vbCrLf & $" ORDER BY f0203_julnum ASC, f0203_dup ASC "
            Case "05"
                Sql = $" SELECT f0603_gubun AS gasan, f0603_jokumak AS jokumak, f0603_sayu AS sayu, f0603_sebusayu AS sebusayu "
                Sql += vbCrLf & $" FROM f0603 "
                Sql += vbCrLf & $" WHERE f0603_schasu = '{EscapeSql(blR.sChasu)}' "
                Sql += vbCrLf & $" AND f0603_mcnum = '{EscapeSql(blR.mcNumber)}' "
                Sql += vbCrLf & $" AND f0603_jupnum = '{EscapeSql(blR.acNumber)}' "
                Sql += vbCrLf & $" AND f0603_milyun = '{Format(Val(blR.mIlyun), "00000")}' "
                Sql += vbCrLf & $" AND f0603_bsayu = '' "
                Sql += vbCrLf & $" ORDER BY f0603_julnum ASC, f0603_dup ASC "

        End Select
        dt = My_SELECT(myCon, Sql, "")
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Dim jKumak, bKumak As Double
        Dim gasan, jSayu, jSebuSayu As String
        Dim dr As DataRow
        Dim acKumak, nKumak, ex_yul As Double
        jKumak = 0
        bKumak = 0
        jSayu = ""
        jSebuSayu = ""
        For Each dr In dt.Rows
            gasan = Trim(Trim(dr("Gasan") & ""))
            If gasan = "2" Then
                bKumak += dr("joKumak")
            Else
                jKumak += dr("joKumak")
            End If
            ' jSayu stays blank until a row with a non-blank sayu is found. That row's sayu and
            ' sebusayu are then kept, so the ORDER BY on julnum and dup decides which reason is
            ' shown.
            If Trim(jSayu) = "" Then
                jSayu = Trim(dr("Sayu") & "")
                jSebuSayu = Trim(dr("sebuSayu") & "")
            End If
        Next
        dt = Nothing

        acKumak = jKumak
        If bKumak > 0 Then
            ex_yul = gasanyulSeek(blR.Saup, blR.Yuhyung, Ymd)
            nKumak = acKumak + bKumak
            ' Example: jKumak 1000, bKumak 500 and a rate of 20 give 1000 + 500 + 100 = 1600.
            acKumak = nKumak + RoundD(bKumak * (ex_yul / 100), 0, True, "")
        End If

        blR.jKumak = acKumak
        blR.jSayu = Trim(jSayu & jSebuSayu)
        blR.jSayuName = ""
        If Trim(blR.jSayu) <> "" Then
            ' The name is looked up from the separate sayu and sebusayu values, while jSayu stores
            ' them joined together.
            blR.jSayuName = SayuNameSeek("0", jSayu, jSebuSayu, "")
        End If
    End Sub

    ''' <summary>
    ''' Returns the rate stored in jk_bodanga for the latest jk row dated on or before Ymd. The code
    ''' suffix is "001" for Yuhyung "04" and "007" for any other value. The prefix depends on
    ''' kSetup10 and, when kSetup10 is "M", on CityYn. It returns 0 when no row matches or the value
    ''' is not numeric.
    ''' </summary>
    Private Function gasanyulSeek(Saup As String, Yuhyung As String, Ymd As String) As Double
        Dim dt As DataTable
        Dim Sql, jkCode, LowCode As String

        If Trim(Yuhyung) = "04" Then
            LowCode = "001"
        Else
            LowCode = "007"
        End If

        If UCase(WKSREC(Saup).kSetup10) <> "M" Then
            '일좌진료사업장-가산누율만
            jkCode = "ZZZ91" & LowCode
        Else
            If WSREC.CityYn Then
                jkCode = "ZZZ92" & LowCode
            Else
                jkCode = "ZZZ93" & LowCode
            End If
        End If

        Sql = " SELECT jk_bodanga FROM jk "
        Sql += vbCrLf & $" WHERE jk_code = '{jkCode}' "
        ' jk_ymd is compared as text, so Ymd must use the same yyyyMMdd form for the comparison to
        ' follow date order.
        Sql += vbCrLf & $" AND jk_ymd <= '{EscapeSql(Ymd)}' "
        Sql += vbCrLf & $" ORDER BY jk_ymd DESC "
        dt = My_SELECT(myCon, Sql, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return 0
        End If

        With dt
            Dim dRow As DataRow() = .Select
            If IsNumeric(Trim(dRow(0)("jk_bodanga") & "")) = True Then
                gasanyulSeek = Trim(dRow(0)("jk_bodanga") & "")
            Else
                gasanyulSeek = 0
            End If
        End With
        dt = Nothing
    End Function

    ''' <summary>
    ''' Clears the sheet and then queries the gi table for the week, saup, weibgu and Yuhyung in
    ''' deR. Each row is turned into a BohunListRecord, completed, and appended through the add
    ''' method for nSheet.
    ''' </summary>
    Private Sub dataLoad(gbCon As MySqlConnection, nSheet As Integer, gdbName As String)
        Dim RecCount As Integer = -1
        Dim subc As Integer
        Dim Sql, mIlssang As String

        Dim blR As New BohunListRecord

        With sprList.Sheets(nSheet)
            ' All rows are removed first, so rows from an earlier search never mix with this one,
            ' even when the new search finds nothing.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        ' Decryptsql's expression is added after SELECT * under the alias gijumin.
        Sql = " SELECT *, " & Decryptsql("gi_jumin", "gijumin") & $" FROM gi{deR.dbGFile} "
        Sql += vbCrLf & $" WHERE gi_week = '{EscapeSql(deR.dbWeek)}' "
        Sql += vbCrLf & $" AND gi_saup = '{EscapeSql(deR.dbSaup)}' "
        Sql += vbCrLf & $" AND gi_weibgu = '{EscapeSql(deR.dbWeibgu)}' "
        Sql += vbCrLf & $" AND gi_yuhyung = '{EscapeSql(deR.dbSYuhyung)}' "

        ' Sheet 3 keeps rows whose gongsangchk is "4". Every other sheet keeps rows whose etc6 is
        ' "1" or higher, and all sheets except 4 also drop rows whose etc21 is "1".
        Select Case nSheet
            Case 3
                Sql += vbCrLf & $" AND gi_gongsangchk = '4' "
            Case Else
                Sql += vbCrLf & $" AND gi_etc6 >= '1' "
                If nSheet <> 4 Then
                    '국비대상자에는 무조건 포함되므로 생략
                    Sql += vbCrLf & $" AND gi_etc21 <> '1' "
                End If
        End Select

        Select Case nSheet
            Case 3, 4
                Sql += vbCrLf & $" ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_ibymd ASC, gi_chymd DESC "
            Case Else
                ' This is a text comparison. An empty week sorts below "0" and uses the shorter
                ' ordering without inymd.
                If Trim(deR.dbWeek) >= "0" Then
                    Sql += vbCrLf & $" ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC, gi_dup ASC "
                Else
                    Sql += vbCrLf & $" ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_ackgubun ASC, gi_dup ASC "
                End If
        End Select

        Dim dt As DataTable = My_SELECT(myCon, Sql, gdbName)
        If dt.Rows.Count = 0 Then
            Msg("자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            dt = Nothing
            Exit Sub
        End If
        Dim drX As DataRow
        Dim RCount As Integer
        Dim cimsilcode As String = ""

        mIlssang = ""
        RCount = dt.Rows.Count
        For Each drX In dt.Rows
            ' DoEvents lets the form close during a long load, so the disposed check must follow
            ' it before any control is touched.
            System.Windows.Forms.Application.DoEvents()
            If Me.IsDisposed OrElse sprList.IsDisposed Then Exit Sub

            subc = subc + 1
            Call blRecordClear(blR)
            Call rsRead(drX, blR, nSheet)

            Select Case nSheet
                Case 3, 4
                    '국비대상자청구관리
                    'LDRG선정 시에는 Dup순이 아니라 환자 및 입원일순으로 소팅 필요
                    cimsilcode = Trim(blR.Chart) & Trim(blR.Ibymd)
                    ' Only consecutive rows with the same chart and ibymd are skipped. Because
                    ' chymd sorts descending, the row kept for each stay is the one with the
                    ' latest chymd.
                    If Trim(cimsilcode) = Trim(mIlssang) Then Continue For

                    mIlssang = Trim(cimsilcode)
            End Select


            Call skRead(blR)

            blR.Ym = Trim(deR.dbYm)
            blR.Yoyangkiho = WKSREC(deR.dbSaup).Yoyangno
            Dim casesYmd As String
            ' The date used for age, review lookups and doctor lookups is chymd when weibgu is "1"
            ' and inymd otherwise. Today's date in yyyyMMdd form is used when that field is blank.
            If Trim(blR.Weibgu) = "1" Then
                casesYmd = blR.Chymd
            Else
                casesYmd = blR.Inymd
            End If

            If Trim(casesYmd) = "" Then
                casesYmd = Format(Date.Today, "yyyyMMdd")
            End If

            ' Val reads leading digits from the first three characters of the age result and stops
            ' at the first non-digit.
            blR.Age = Val(Strings.Left(NaiGaesan(casesYmd, blR.Jumin), 3))
            blR.Kwangye = "본인"

            ' Review data is looked up only when both mIlyun and acNumber are positive numbers.
            ' Otherwise the record keeps the values set by rsRead and skRead.
            If Val(blR.mIlyun) > 0 And Val(blR.acNumber) > 0 Then
                '심사결과
                Select Case nSheet
                    Case 0
                        Call simsaResultSeek(blR, nSheet, casesYmd)
                    Case 2
                        blR.Jinchal = jinchalSeek(blR)
                        blR.doctorName = ""
                        If Trim(blR.Jinchal) <> "" Then
                            blR.doctorName = doctorNameSeek(blR.Jinchal, casesYmd)
                        End If
                        ' When sheet 2 finds no review row, the claimed amounts are copied into
                        ' the review fields and the chasu is looked up separately.
                        If simsaResultSeek(blR, nSheet, casesYmd) = False Then
                            blR.sChongKumak = blR.Chong
                            blR.sChungKumak = blR.Chung
                            blR.sBonKumak = blR.Bon
                            blR.sbohunKumak = blR.BohunKumak
                            Call simsaChasuSeek(blR, nSheet, casesYmd)
                        End If
                End Select

            End If

            ' RecCount starts at -1, so the first record added gets index 0.
            RecCount = RecCount + 1
            Select Case nSheet
                Case 0
                    Call spreadSheet1Add(RecCount, blR)
                Case 1
                    Call spreadSheet2Add(RecCount, blR)
                Case 2
                    Call spreadSheet3Add(RecCount, blR)
                Case 3, 4
                    ' The second argument is the Boolean nSheet = 3, so it is True only for sheet
                    ' 3.
                    Call getAccumulateKumak(blR, nSheet = 3)
                    Call spreadSheet4Add(nSheet, RecCount, blR)

            End Select
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Nothing is treated as an empty string. MySqlHelper.EscapeString then escapes the value for
    ''' use inside the single-quoted literals of these queries.
    ''' </summary>
    Private Function EscapeSql(value As String) As String
        Return MySqlHelper.EscapeString(If(value, ""))
    End Function

End Class
