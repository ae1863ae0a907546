' Adds, cancels and clears rows in the op and resimsa tables for the claim line shown on the form,
' and loads the detail tabs when a claim is picked from the list. Double-clicking sprList fills
' the header labels and the sprF sheets. Right-clicking a row on sprF sheet 0 or sheet 2 makes it
' the active row and opens a context menu. The button handlers then build their keys from those
' labels and from the active row, so each action depends on both steps having run first. Clear and
' F2Clear reset the labels, the grids and the tab colours between selections.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon
Imports cspModComSpread
Imports cspVarSetup

Partial Public Class frmEDIBohoSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Removes the resimsa row for the claim in the labels and the active sheet-0 row, after the
    ''' user confirms; the grid is not updated afterwards.
    ''' </summary>
    Private Sub btnJaeCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJaeCancel.Click

        Dim JupNum As String
        Dim McNum As String
        Dim SChasu As String
        Dim Tymd As String
        Dim Milyun As String
        Dim OSNum As String
        Dim SQL As String
        ' Any reply other than 2 (the numeric value of DialogResult.Cancel) goes ahead, so only an
        ' explicit cancel stops the delete.
        If CStr(Msg("심사조정청구를 취소하시겠습니까?", MessageBoxButtons.OKCancel, 1, "")) <> 2 Then

            JupNum = lblJupNum.Text
            McNum = lblMcNum.Text
            SChasu = lblSChasu.Text
            ' Dashes are stripped so a displayed "yyyy-MM-dd" style value matches the compact form
            ' stored in op_tymd.
            Tymd = Replace(lblTYmd.Text, "-", "")
            Milyun = lblMiLyun.Text
            ' Column 0 of the active row identifies the line; right-clicking a row sets the active
            ' cell first, so this reads the row the user clicked.
            OSNum = sprF.Sheets(0).Cells(sprF.Sheets(0).ActiveRowIndex, 0).Text

            ' The line number may be stored raw or zero-padded, so both forms are matched; for
            ' example "7" is tried as "7" and as "007".
            Dim OSNum2 As String = Format(Val(OSNum), "000")
            SQL = " DELETE FROM resimsa "
            SQL = SQL & " WHERE op_jupnum = '" & SqlText(JupNum) & "'  "
            SQL = SQL & " AND op_mcnum = '" & SqlText(McNum) & "'  "
            SQL = SQL & " AND op_schasu = '" & SqlText(SChasu) & "'  "
            SQL = SQL & " AND op_tymd = '" & SqlText(Tymd) & "'  "
            ' Milyun is padded to five digits to match how the add handlers store it, e.g. "12"
            ' becomes "00012".
            SQL = SQL & " AND op_milyun = '" & SqlText(Format(Val(Milyun), "00000")) & "'  "
            SQL = SQL & " AND ( op_julnum = '" & SqlText(OSNum) & "' OR op_julnum = '" & SqlText(OSNum2) & "'  ) "
            My_EXECUTE(myCon, SQL, "")

        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the op row that btnAdd created for the active sheet-0 row, then clears that row's
    ''' marker in column 21.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dim JupNum As String
        Dim McNum As String
        Dim SChasu As String
        Dim Tymd As String
        Dim Milyun As String
        Dim OSNum As String
        Dim SQL As String
        If CStr(Msg("이의신청을 취소하시겠습니까?", MessageBoxButtons.OKCancel, 1, "")) <> 2 Then
            JupNum = lblJupNum.Text
            McNum = lblMcNum.Text
            SChasu = lblSChasu.Text
            Tymd = Replace(lblTYmd.Text, "-", "")
            Milyun = lblMiLyun.Text
            OSNum = sprF.Sheets(0).Cells(sprF.Sheets(0).ActiveRowIndex, 0).Text
            Dim OSNum2 As String = Format(Val(OSNum), "000")
            Dim OGubun As String = ""
            SQL = " DELETE FROM op "
            SQL = SQL & " WHERE op_jupnum = '" & SqlText(JupNum) & "' "
            SQL = SQL & " AND op_mcnum = '" & SqlText(McNum) & "' "
            SQL = SQL & " AND op_schasu = '" & SqlText(SChasu) & "' "
            SQL = SQL & " AND op_tymd = '" & SqlText(Tymd) & "' "
            SQL = SQL & " AND op_milyun  = '" & SqlText(Format(Val(Milyun), "00000")) & "' "
            ' OGubun stays empty here, so only rows with a blank op_gyobu match; btnAdd writes an
            ' empty string into op_gyobu, while btnOutAdd writes the sheet-2 number there, so
            ' sheet-2 rows are not touched.
            SQL = SQL & " AND op_gyobu = '" & SqlText(OGubun) & "' "
            SQL = SQL & " AND ( op_julnum = '" & SqlText(OSNum) & "' "
            SQL = SQL & " OR op_julnum = '" & SqlText(OSNum2) & "' ) "
            My_EXECUTE(myCon, SQL, "")
            ' Column 21 is the flag btnAdd sets to True; resetting it keeps the grid in step with
            ' the deleted row.
            sprF.Sheets(0).Cells(sprF.Sheets(0).ActiveRowIndex, 21).Value = False

        End If

    End Sub

    ''' <summary>
    ''' Adds the op_bunryu column to op; any error from the ALTER, which occurs when the column
    ''' already exists, is swallowed, so repeated calls do no harm.
    ''' </summary>
    Private Sub OPChange()

        Try
            Dim SQL As String = " Alter Table op ADD COLUMN   op_bunryu  char(1) "
            My_EXECUTE(myCon, SQL, "")

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Inserts an op row for the active row on sprF sheet 2, using the claim keys from the header
    ''' labels; the amounts are always 0 and the sayu text is built from the sheet-2 number and
    ''' name.
    ''' </summary>
    Private Sub btnOutAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutAdd.Click
        Dim MaxNum As String = ""
        Dim JupNum As String
        Dim McNum As String
        Dim SChasu As String
        Dim Tymd As String
        Dim Milyun As String
        Dim YoyangNo As String
        Dim OGubun As String = ""
        Dim SQL As String
        Dim Knum As String
        Dim Kgubun As String
        Dim Sokc As Single
        Dim Boha As Single
        Dim YBuni As String
        Dim Suname As String
        Dim OutSuname As String
        Dim WSaup As String = Trim(lblSaup.Text)
        Dim Remark As String

        ' A blank business code falls back to "01" before it is stored in op_saup.
        If Trim(WSaup) = "" Then
            WSaup = "01"
        End If

        JupNum = lblJupNum.Text
        McNum = lblMcNum.Text
        SChasu = lblSChasu.Text
        Tymd = Replace(lblTYmd.Text, "-", "")
        Milyun = lblMiLyun.Text
        YoyangNo = lblYoyangNum.Text
        Dim aWhere As clsVarSetup.KwaSuRec = WKSREC(WSaup)


        ' Values "1", "입원" and "8" map to "1"; everything else, including an empty label, maps to
        ' "2" for op_weibgu.
        Kgubun = lblJinYuhyung.Text
        If Kgubun = "1" Or Kgubun = "입원" Or Kgubun = "8" Then
            Kgubun = "1"
        Else
            Kgubun = "2"
        End If

        Suname = Trim(lblSuname.Text)

        ' OGubun is still empty at this call; it is read from the sheet only afterwards. MaxNum
        ' goes to both helpers and ends up as op_num, and OpMaxNum is called whenever OpAddChk
        ' returns False.
        If OpAddChk(JupNum, McNum, SChasu, Tymd, Milyun, OGubun, MaxNum) = False Then
            OpMaxNum(JupNum, McNum, SChasu, Tymd, MaxNum)
        Else
            If IsDBNull(MaxNum) = True Then
                OpMaxNum(JupNum, McNum, SChasu, Tymd, MaxNum)
            End If
        End If

        Sokc = 0
        Boha = 0

        With sprF.Sheets(2)
            Knum = Trim(.Cells(.ActiveRowIndex, 0).Text)
            OGubun = Trim(.Cells(.ActiveRowIndex, 1).Text)
            YBuni = Trim(.Cells(.ActiveRowIndex, 2).Text)
            OutSuname = Trim(.Cells(.ActiveRowIndex, 3).Text)

            ' Val strips the number to digits and the format inserts a dash after eight digits,
            ' e.g. "1234567890123" gives "12345678-90123" and "42" gives "00000000-00042".
            Remark = "교부번호(" & Format(Val(Knum), "00000000-00000") & ") - " & OutSuname


            Milyun = Format(Val(Milyun), "00000")
            ' Padding to three digits makes op_julnum match the "000" form that btnOutCancel
            ' deletes by, e.g. "5" becomes "005".
            OGubun = Format(Val(OGubun), "000")

            ' REPLACE INTO overwrites any existing row with the same key instead of failing, so
            ' adding the same line twice leaves one row.
            SQL = " REPLACE INTO op "
            SQL = SQL & " ( op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, op_gyobu, op_julnum, op_yoyangno, op_jinpart, op_suname, op_weibgu, op_kumak1, "
            SQL = SQL & " op_kumak2, op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, op_etc2, op_etc3 ) "
            SQL = SQL & " VALUES ( "
            SQL = SQL & " '" & SqlText(MaxNum) & "', '" & SqlText(JupNum) & "', '" & SqlText(McNum) & "', '" & SqlText(SChasu) & "', '" & SqlText(Tymd) & "', "
            SQL = SQL & " '" & SqlText(Milyun) & "', '" & SqlText(Knum) & "', '" & SqlText(OGubun) & "', '" & SqlText(YoyangNo) & "', '', '" & SqlText(Suname) & "', "
            ' Sokc and Boha are always 0 here; the sheet-2 number goes into op_gyobu and the built
            ' remark into op_sayu, which is the reverse of what btnAdd puts in those columns.
            SQL = SQL & " '" & SqlText(Kgubun) & "' , " & Sokc & ", " & Boha & ", '" & SqlText(Remark) & "', '', '', '', '', "
            SQL = SQL & " '" & SqlText(WSaup) & "', '" & SqlText(YBuni) & "', '', '' ) "
            My_EXECUTE(myCon, SQL, "")
        End With

    End Sub

    ''' <summary>
    ''' Deletes the op row for the active sheet-2 row after confirmation; it matches op_gyobu on the
    ''' sheet-2 number, which keeps it apart from the sheet-0 rows that btnCancel removes.
    ''' </summary>
    Private Sub btnOutCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutCancel.Click
        Dim JupNum As String
        Dim McNum As String
        Dim SChasu As String
        Dim Tymd As String
        Dim Milyun As String
        Dim OSNum As String
        Dim SQL As String
        Dim Knum As String

        If CStr(Msg("원외처방이의신청을 취소하시겠습니까?", MessageBoxButtons.OKCancel, 1, "")) <> 2 Then
            JupNum = lblJupNum.Text
            McNum = lblMcNum.Text
            SChasu = lblSChasu.Text
            Tymd = Replace(lblTYmd.Text, "-", "")
            Milyun = lblMiLyun.Text

            With sprF.Sheets(2)
                Knum = Trim(.Cells(.ActiveRowIndex, 0).Text)
                ' Only the padded form is matched here, which agrees with the "000" format
                ' btnOutAdd writes.
                OSNum = Format(Val(.Cells(.ActiveRowIndex, 1).Text), "000")
            End With

            SQL = " DELETE FROM op "
            SQL = SQL & " WHERE op_jupnum = '" & SqlText(JupNum) & "' "
            SQL = SQL & " AND op_mcnum = '" & SqlText(McNum) & "' "
            SQL = SQL & " AND op_schasu = '" & SqlText(SChasu) & "' "
            SQL = SQL & " AND op_tymd = '" & SqlText(Tymd) & "' "
            SQL = SQL & " AND op_milyun  = '" & SqlText(Format(Val(Milyun), "00000")) & "' "
            SQL = SQL & " AND op_gyobu = '" & SqlText(Knum) & "' "
            SQL = SQL & " AND op_julnum = '" & SqlText(OSNum) & "' "
            My_EXECUTE(myCon, SQL, "")

        End If
    End Sub

    ''' <summary>
    ''' Inserts an op row for the active sheet-0 row, storing its amount in op_kumak1 or op_kumak2
    ''' depending on the row type, and then flags the row in column 21.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim MaxNum As String = ""
        Dim JupNum As String = ""
        Dim McNum As String
        Dim SChasu As String
        Dim Tymd As String
        Dim Milyun As String
        Dim YoyangNo As String
        Dim OGubun As String = ""
        Dim SQL As String
        Dim Kgubun As String
        Dim CellGubun As String
        ' Nothing assigned to a Single is 0, so an amount column that is not filled is stored as
        ' 0.
        Dim Sokc As Single = Nothing
        Dim Boha As Single = Nothing
        Dim YBuni As String
        Dim Remark As String = ""
        Dim Suname As String
        Dim Sayu As String
        Dim WSaup As String

        WSaup = Trim(lblSaup.Text)

        If WSaup = "" Then
            WSaup = "01"
        End If


        JupNum = lblJupNum.Text
        McNum = lblMcNum.Text
        SChasu = lblSChasu.Text
        Tymd = Replace(lblTYmd.Text, "-", "")
        Milyun = lblMiLyun.Text
        YoyangNo = lblYoyangNum.Text
        Dim aWhere As clsVarSetup.KwaSuRec = WKSREC(WSaup)

        Kgubun = lblJinYuhyung.Text
        If Kgubun = "1" Or Kgubun = "8" Or Kgubun = "입원" Then
            Kgubun = "1"
        Else
            Kgubun = "2"
        End If

        Suname = Trim(lblSuname.Text)


        ' Same key lookup as in btnOutAdd: OGubun is empty at call time and MaxNum becomes op_num.
        If OpAddChk(JupNum, McNum, SChasu, Tymd, Milyun, OGubun, MaxNum) = False Then
            OpMaxNum(JupNum, McNum, SChasu, Tymd, MaxNum)
        Else
            If IsDBNull(MaxNum) = True Then
                OpMaxNum(JupNum, McNum, SChasu, Tymd, MaxNum)
            End If
        End If


        With sprF.Sheets(0)
            OGubun = .Cells(.ActiveRowIndex, 0).Text
            CellGubun = .Cells(.ActiveRowIndex, 1).Text
            YBuni = Trim(.Cells(.ActiveRowIndex, 2).Text)

            ' Column 1 chooses which amount column receives column 7: "1" fills op_kumak1, "2"
            ' fills op_kumak2, and any other value leaves both at 0.
            If CellGubun = "1" Then
                If Trim(.Cells(.ActiveRowIndex, 7).Text) <> "" Then
                    ' With Option Strict Off the cell text is converted to Single implicitly, so
                    ' text that is not numeric raises an InvalidCastException and nothing is
                    ' inserted.
                    Sokc = .Cells(.ActiveRowIndex, 7).Text
                End If

            ElseIf CellGubun = "2" Then
                If Trim(.Cells(.ActiveRowIndex, 7).Text) <> "" Then
                    Boha = .Cells(.ActiveRowIndex, 7).Text
                End If
            End If

            Sayu = .Cells(.ActiveRowIndex, 6).Text

            Milyun = Format(Val(Milyun), "00000")
            OGubun = Format(Val(OGubun), "000")

            SQL = " REPLACE INTO op "
            SQL = SQL & " ( op_num, op_jupnum, op_mcnum, op_schasu, op_tymd, op_milyun, op_gyobu, op_julnum, op_yoyangno, op_jinpart, op_suname, op_weibgu, op_kumak1, "
            SQL = SQL & " op_kumak2, op_sayu, op_chumbu, op_balymd, op_user, op_bunryu, op_saup, op_etc1, op_etc2, op_etc3 ) "
            SQL = SQL & " VALUES ( "
            SQL = SQL & " '" & SqlText(MaxNum) & "', '" & SqlText(JupNum) & "', '" & SqlText(McNum) & "', '" & SqlText(SChasu) & "', '" & SqlText(Tymd) & "', '" & SqlText(Milyun) & "', "
            ' Remark is still empty here, so op_gyobu is written blank; btnCancel relies on this
            ' when it deletes with an empty op_gyobu.
            SQL = SQL & " '" & SqlText(Remark) & "', '" & SqlText(OGubun) & "', '" & SqlText(YoyangNo) & "', '', '" & SqlText(Suname) & "', '" & SqlText(Kgubun) & "', "
            SQL = SQL & " " & Sokc & ", " & Boha & ", '" & SqlText(Sayu) & "', '', '', '', '', '" & SqlText(WSaup) & "', '" & SqlText(YBuni) & "', '', '' ) "
            My_EXECUTE(myCon, SQL, "")

            ' Set only after My_EXECUTE returns, so the flag marks rows that were sent to op;
            ' btnCancel clears it again.
            .Cells(.ActiveRowIndex, 21).Value = True
        End With


    End Sub

    ''' <summary>
    ''' Resets the claim header labels, the F4 sub-labels and the claim list, then calls F2Clear for
    ''' the detail area, so the whole form is emptied.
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

        ' The data is cleared before RowCount is set to 0, so no stale cell values remain if rows
        ' are added again.
        With sprList.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        F2Clear()

    End Sub

    ''' <summary>
    ''' Empties the per-claim detail: the labels, value columns 1 and 3 of sprF2, and all five sprF
    ''' sheets. It also turns every tab white again and selects the first tab.
    ''' </summary>
    Private Sub F2Clear()

        lblMiLyun.Text = ""
        lblSuname.Text = ""
        lblSaupkiho.Text = ""
        lblSeName.Text = ""
        lblBoJong.Text = ""
        lblJumin.Text = ""
        lblSGubun.Text = ""
        lblJinYuhyung.Text = ""
        lblBonGubun.Text = ""
        lblNeWon.Text = ""
        lblToyak.Text = ""
        lblJohaesu.Text = ""
        lblGaesi.Text = ""
        lblJuSkcode.Text = ""
        lblSpecial.Text = ""
        lblNeyuk.Text = ""
        lblGongsang.Text = ""
        lblBonAdd.Text = ""
        lblBonHwan.Text = ""
        lblBhBonMinus.Text = ""
        lblBhBonAdd.Text = ""
        lblSBonMinus.Text = ""
        lblSBonAdd.Text = ""
        txtF2Chamgo.Text = ""

        ' Only columns 1 and 3 are cleared and the row count is kept, so the other columns of
        ' sprF2 keep their contents.
        With sprF2.Sheets(0)
            .ClearRange(0, 1, .RowCount, 1, True)
            .ClearRange(0, 3, .RowCount, 1, True)
        End With

        With sprF.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        With sprF.Sheets(4)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        With sprF.Sheets(2)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        With sprF.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        With sprF.Sheets(3)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' Undoes the green tint that sprList_CellDoubleClick gives to tabs whose loader found
        ' data.
        With tabF060
            CType(tabF060.Tabs(0), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.White)
            CType(tabF060.Tabs(1), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.White)
            CType(tabF060.Tabs(2), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.White)
            CType(tabF060.Tabs(3), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.White)
            CType(tabF060.Tabs(4), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.White)

            .SelectedTabIndex = 0

        End With

    End Sub

    ''' <summary>
    ''' Blanks the four F4 sub-labels; Clear calls it when the form is reset.
    ''' </summary>
    Private Sub sprF4SubClear()

        lblF4Sub1.Text = ""
        lblF4Sub2.Text = ""
        lblF4Sub3.Text = ""
        lblF4Sub4.Text = ""

    End Sub

    ''' <summary>
    ''' Returns True only when the claim's f0102 row exists, its chasu row exists, and that row's
    ''' chasu_han is "Y" in either case; any missing row gives False.
    ''' </summary>
    Private Function HanBangYes(ByVal JupNO As String) As Boolean

        Dim dt As DataTable
        Dim SQL As String
        Dim ChYM As String
        Dim ChNo As Integer
        Dim HanBang As Boolean

        ' This starting value is always replaced, because every branch below assigns HanBang.
        HanBang = True
        SQL = " SELECT f0102_chnum "
        SQL = SQL & ControlChars.CrLf & " FROM f0102 "
        SQL = SQL & ControlChars.CrLf & " WHERE f0102_jupnum = '" & SqlText(JupNO) & "' "
        dt = My_SELECT(myCon, SQL, "")
        If dt.Rows.Count = 0 Then
            dt = Nothing
            HanBang = False
        Else
            ' f0102_chnum is split by position: the first six characters form chasu_ym and
            ' characters 7 to 10 form the number, e.g. "1234560012" gives "123456" and 12.
            ChYM = Microsoft.VisualBasic.Left(Trim(dt.Rows(0).Item("f0102_chnum") & ""), 6)
            ' Assigning Mid text to an Integer relies on implicit conversion, so characters that
            ' are not digits in positions 7 to 10 raise an exception.
            ChNo = Mid(Trim(dt.Rows(0).Item("f0102_chnum") & ""), 7, 4)

            dt = Nothing

            SQL = " SELECT * FROM chasu "
            SQL = SQL & ControlChars.CrLf & " WHERE chasu_ym = '" & SqlText(ChYM) & "' "
            ' ChNo is placed in the SQL without quotes because chasu_chungno is compared as a
            ' number.
            SQL = SQL & ControlChars.CrLf & " AND chasu_chungno = " & ChNo & " "
            dt = My_SELECT(myCon, SQL, "")
            If dt.Rows.Count = 0 Then
                HanBang = False
            Else
                If UCase(Trim(dt.Rows(0).Item("chasu_han") & "")) = "Y" Then
                    HanBang = True
                Else
                    HanBang = False
                End If
            End If
            dt = Nothing

        End If

        Return HanBang

    End Function

    ''' <summary>
    ''' Sets the default month to the current one, checks the tables this form uses, fills the list,
    ''' and finally raises FormLoad.
    ''' </summary>
    Private Sub frmEDIBohoSimsa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)

        dtpYm.Text = Format(Today, "yyyy-MM")
        ' Runs before listLoad so the tables have been checked before the list reads from them.
        TableCreate()
        Call listLoad()

        FormLoad = True

    End Sub

    ''' <summary>
    ''' Passes each of chasu, op and resimsa to TableExist with True; the add and cancel handlers
    ''' read and write these three tables.
    ''' </summary>
    Private Sub TableCreate()

        TableExist(myCon, "", WSREC.DBDir, "chasu", True)
        TableExist(myCon, "", WSREC.DBDir, "op", True)
        TableExist(myCon, "", WSREC.DBDir, "resimsa", True)

    End Sub
    ''' <summary>
    ''' Clears the values in column 1 and in columns 3 to 5 of sprF4 without changing its row count.
    ''' </summary>
    Private Sub sprF4Clear()

        With sprF4.Sheets(0)
            .ClearRange(0, 1, .RowCount, 1, True)
            .ClearRange(0, 3, .RowCount, 3, True)
        End With

    End Sub

    ''' <summary>
    ''' Loads the double-clicked claim into the detail area. Columns 2, 3, 4, 6, 7 and 8 give the
    ''' keys, and F0602Load fills the header before the tab loaders run.
    ''' </summary>
    Private Sub sprList_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick

        With sprList.Sheets(0)
            Dim JupNum As String = Trim(.Cells(e.Row, 2).Text)
            Dim McNum As String = .Cells(e.Row, 3).Text
            Dim SChasu As String = .Cells(e.Row, 4).Text
            Dim Tymd As String
            Dim Milyun As String
            Dim Kwa As String
            Milyun = .Cells(e.Row, 6).Text
            Tymd = .Cells(e.Row, 7).Text
            Kwa = .Cells(e.Row, 8).Text

            ' The detail is cleared before validation, so a row with blank keys still leaves the
            ' area empty rather than showing the previous claim.
            F2Clear()
            ' SChasu and Kwa are not checked, so they may be blank when passed on.
            If Trim(Tymd) = "" Or Trim(JupNum) = "" Or Trim(McNum) = "" Or Trim(Milyun) = "" Then
                Exit Sub
            End If

            F0602Load(Tymd, JupNum, McNum, Milyun, SChasu, Kwa)

            ' Each loader that returns True tints its tab green; the tab order does not follow the
            ' loader numbers (F0603, F0607, F0606, F0608, then F0605).
            If F0603Load(Tymd, JupNum, McNum, Milyun, SChasu, Kwa) = True Then
                CType(tabF060.Tabs(0), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
            End If

            If F0607Load(Tymd, JupNum, McNum, Milyun, SChasu, Kwa) = True Then
                CType(tabF060.Tabs(1), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
            End If

            If F0606Load(Tymd, JupNum, McNum, Milyun, SChasu, Kwa) = True Then
                CType(tabF060.Tabs(2), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
            End If

            If F0608Load(Tymd, JupNum, McNum, Milyun, SChasu, Kwa) = True Then
                CType(tabF060.Tabs(3), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
            End If

            If F0605Load(Tymd, JupNum, McNum, Milyun, SChasu, Kwa) = True Then
                CType(tabF060.Tabs(4), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
            End If

        End With

    End Sub


    ''' <summary>
    ''' Right-clicks on data cells are routed to the menu for the sheet that is showing; only sheets
    ''' 0 and 2 have menus, and header clicks are ignored.
    ''' </summary>
    Private Sub sprF_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprF.CellClick

        If e.Button = MouseButtons.Right Then
            If Not e.ColumnHeader Then
                Select Case sprF.ActiveSheetIndex
                    Case 0
                        F03RightClick(e)
                    Case 2
                        F06RightClick(e)

                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens btnMenu2 only for rows whose first column is filled. Setting the active cell first
    ''' matters because btnOutAdd and btnOutCancel read ActiveRowIndex, which ties the menu action
    ''' to the clicked row.
    ''' </summary>
    Private Sub F06RightClick(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        With sprF.Sheets(2)
            If Trim(.Cells(e.Row, 0).Text) <> "" Then
                .SetActiveCell(e.Row, e.Column)
                Call MenuBar.SetContextMenuEx(sprF, btnMenu2)
            End If
        End With

    End Sub


    ''' <summary>
    ''' The sheet-0 equivalent: it activates the clicked row, which btnAdd, btnCancel and
    ''' btnJaeCancel then read, and shows btnMenu1.
    ''' </summary>
    Private Sub F03RightClick(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        With sprF.Sheets(0)
            If Trim(.Cells(e.Row, 0).Text) <> "" Then
                .SetActiveCell(e.Row, e.Column)
                Call MenuBar.SetContextMenuEx(sprF, btnMenu1)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Double-clicks are handled only on sheets 0 and 2; sheets 1, 3 and 4 deliberately do nothing.
    ''' </summary>
    Private Sub sprF_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprF.CellDoubleClick
        Select Case sprF.ActiveSheetIndex
            Case 0
                Call F03CellDoubleClick(e)
            Case 2
                Call F06CellDoubleClick(e)
            Case 1
            Case 3
            Case 4
        End Select

    End Sub
End Class
