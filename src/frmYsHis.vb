Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports GrapeCity.Win.Spread.InputMan.CellType
Imports cspModCommon
Imports cspModComSpread


''' <summary>
''' Shows the gy history rows for one code under the current patient context, lets the user edit,
''' check or delete rows, and then writes each grid row back to the matching monthly jy table.
''' GyQuery must run first, after deR and gData are set. It fills the grid and the hidden key
''' columns that JinryoSave and mnuChamgo_Click later read.
''' </summary>
Public Class frmYsHis

    Public MainForm As Object
    ''' <summary>
    ''' Supplies the site, weibgu, week, gy table suffix, database names and the dbYh flag used in
    ''' every query; must be assigned before GyQuery is called.
    ''' </summary>
    Public deR As DBEntri
    ''' <summary>
    ''' Supplies the patient keys (chart, yuhyung, yulaek, ackGubun, giDup) that both the read and
    ''' the write queries filter on.
    ''' </summary>
    Public gData As GumData

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling backslashes and then single
    ''' quotes; `&amp; ""` turns Nothing into an empty string. Example: a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlText(value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Quotes a table name as a backtick identifier, doubling any embedded backtick. Example: ab`c
    ''' becomes `ab``c`.
    ''' </summary>
    Private Function SqlName(value As String) As String
        Return "`" + Replace(value & "", "`", "``") + "`"
    End Function

    ''' <summary>
    ''' Returns False and leaves the labels and grid as they were when no gy row matches; otherwise
    ''' it fills one grid row per record, ordered by gy_ymd and then gy_dup, and returns True.
    ''' </summary>
    Public Function GyQuery(yCode As String, Myung As String, Optional Yakgu As String = "", Optional ysCode As String = "") As Boolean
        Dim QRY As String

        QRY = " SELECT gy_ymd, gy_yewe, gy_ilto, gy_haesu, gy_chongto, gy_yongbup, gy_jinchal, gy_yscode, gy_dup, gy_etc1, gy_etc2, gy_etc5, gy_etc6 "
        ' The table name is "gy" followed by deR.dbGFile, so the table read depends on the
        ' caller's entry context.
        QRY += vbCrLf + "  FROM gy" + deR.dbGFile + " "
        QRY += vbCrLf + "  WHERE gy_saup = '" + deR.dbSaup + "'  "
        QRY += vbCrLf + "  AND gy_weibgu = '" + deR.dbWeibgu + "' "
        QRY += vbCrLf + "  AND gy_chart = '" + gData.Chart + "' "
        QRY += vbCrLf + "  AND gy_yuhyung = '" + gData.Yuhyung + "' "
        QRY += vbCrLf + "  AND gy_yulaek = '" + gData.Yulaek + "' "
        QRY += vbCrLf + "  AND gy_ackgubun = '" + gData.ackGubun + "' "
        QRY += vbCrLf + "  AND gy_gidup = " + CStr(gData.giDup) + " "

        ' Yakgu "1" (spaces trimmed) matches on the first five characters only. For example, yCode
        ' ABCDEFG selects every gy_ycode starting with ABCDE; otherwise the code must match
        ' exactly.
        If Trim(Yakgu) = "1" Then
            QRY += vbCrLf + "  AND LEFT(gy_ycode, 5) = '" + SqlText(Mid(yCode, 1, 5)) + "' "
        Else
            QRY += vbCrLf + "  AND gy_ycode = '" + SqlText(yCode) + "' "
        End If
        QRY += vbCrLf + "  AND gy_week = '" + deR.dbWeek + "' "

        QRY += vbCrLf + "  ORDER BY gy_ymd ASC, gy_dup ASC "
        ' Reads from the database named by deR.dbGDbName, which is not the same property as the jy
        ' database used when saving.
        Dim dt As DataTable = My_SELECT(myCon, QRY, deR.dbGDbName)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            GyQuery = False
            Exit Function
        End If

        LblCode.Text = yCode
        LblMyung.Text = Myung

        Dim loopCount As Long = 0
        Dim JyIl As Double
        Dim JyIlOri As Double
        Dim gygu As String
        Dim ilgob As Double

        With sprYsHis.Sheets(0)
            ' Resizing to the result count discards any rows left from an earlier load before the
            ' loop overwrites the rest.
            .RowCount = dt.Rows.Count
            For Each row As DataRow In dt.Rows

                ' The daily dose shown is gy_ilto unless gy_etc5 is "1" and gy_etc6 parses to a
                ' positive number. Example: etc5 "1", ilto 3, etc6 "1.5" shows 1.5; etc6 blank or
                ' "0" gives Val 0, so 3 is kept.
                gygu = Trim(CStr(row("gy_etc5") & ""))
                JyIl = row("gy_ilto")
                ilgob = Val(Trim(CStr(row("gy_etc6") & "")))
                If Trim(gygu) = "1" Then
                    If ilgob > 0 Then
                        JyIl = ilgob
                    End If
                End If

                ' Cells are addressed through column keys instead of positions, so the sheet must
                ' define a column with each of these key names.
                .Cells.Get(loopCount, .Columns("일자").Index).Text = Dtrim(CStr(row("gy_ymd") & ""))
                .Cells.Get(loopCount, .Columns("G").Index).Text = Trim(CStr(row("gy_etc2") & ""))
                .Cells.Get(loopCount, .Columns("예외").Index).Text = Trim(CStr(row("gy_yewe") & ""))
                .Cells.Get(loopCount, .Columns("일투").Index).Text = CStr(JyIl)
                .Cells.Get(loopCount, .Columns("횟수").Index).Text = CStr(row("gy_haesu"))
                .Cells.Get(loopCount, .Columns("총투").Index).Text = CStr(row("gy_chongto"))
                .Cells.Get(loopCount, .Columns("용법").Index).Text = Trim(CStr(row("gy_yongbup") & ""))
                .Cells.Get(loopCount, .Columns("진찰실").Index).Text = Trim(CStr(row("gy_jinchal") & ""))

                ' The second dose columns receive the same values as 일투 and 총투 at load time, and
                ' JinryoSave reads both sets.
                .Cells.Get(loopCount, .Columns("일투2").Index).Text = CStr(JyIl)
                .Cells.Get(loopCount, .Columns("총투2").Index).Text = CStr(row("gy_chongto"))
                .Cells.Get(loopCount, .Columns("코드").Index).Text = Trim(CStr(row("gy_yscode") & ""))
                ' Hidden keys that locate the jy row later. jyAuto goes through Val, so a blank or
                ' non-numeric gy_etc1 is stored as 0, and a 0 makes the save match on jy_dup.
                .Cells.Get(loopCount, .Columns("jyDup").Index).Text = CStr(row("gy_dup"))
                .Cells.Get(loopCount, .Columns("jyAuto").Index).Text = CStr(Val(Trim(CStr(row("gy_etc1") & ""))))

                loopCount += 1
            Next
        End With
        dt.Dispose()
        dt = Nothing
        GyQuery = True
    End Function

    ''' <summary>
    ''' Ticks column 0 from the first row to the last row holding data; on an empty sheet
    ''' GetLastNonEmptyRow gives -1 and the loop does not run.
    ''' </summary>
    Private Sub mnuCheck_Click(sender As Object, e As EventArgs) Handles mnuCheck.Click
        Dim i As Long
        With sprYsHis.Sheets(0)
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                .Cells(i, 0).Value = True
            Next
        End With
    End Sub

    ''' <summary>
    ''' Clears column 0 over the same row range as mnuCheck_Click.
    ''' </summary>
    Private Sub mnuNotCheck_Click(sender As Object, e As EventArgs) Handles mnuNotCheck.Click
        Dim i As Long
        With sprYsHis.Sheets(0)
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                .Cells(i, 0).Value = False
            Next
        End With
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles every grid row in turn. A row whose 삭제 cell is ticked is soft-deleted in its month's
    ''' jy table; any other row updates the dose and code fields, but only when a matching jy row
    ''' exists. The form closes when the loop ends.
    ''' </summary>
    Private Sub JinryoSave()
        Dim sSql, jyTbl, inBun, insCode, Ymd, Gubun, yewe As String
        Dim ilto, ilto2, haesu As Single, chongto, chongto2 As Integer
        Dim YeHam1 As Single, cntGiryang, cntinwon As Integer
        Dim jyDup As Long, jyAuto As Double
        Dim UptGubun As String
        Dim dt As DataTable

        Dim ycode As String = LblCode.Text

        cBar.Visible = True
        cBar.IsRunning = True

        With sprYsHis.Sheets(0)
            For i As Long = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                UptGubun = "0"
                ' Only a cell value equal to True marks a deletion; an unchecked or empty cell
                ' leaves UptGubun at "0".
                If .Cells(i, .Columns("삭제").Index).Value = True Then

                    UptGubun = "1"
                End If

                ' Removes the dashes from the displayed date, so YYYY-MM-DD becomes YYYYMMDD; its
                ' first six characters choose the month table.
                Ymd = Replace(.Cells(i, .Columns("일자").Index).Text, "-", "")
                ' Only the leading code characters are kept. For example, the combo text "2 비급여"
                ' saves as "2", and the 예외 cell keeps its first two characters.
                Gubun = Microsoft.VisualBasic.Left(.Cells(i, .Columns("G").Index).Text, 1)
                yewe = Microsoft.VisualBasic.Left(.Cells(i, .Columns("예외").Index).Text, 2)

                ' A non-numeric cell leaves 0. CInt rounds for the integer fields, so a 횟수 of
                ' "2.6" becomes 3.
                ilto = 0
                If IsNumeric(.Cells(i, .Columns("일투").Index).Text) Then
                    ilto = CSng(.Cells(i, .Columns("일투").Index).Text)
                End If
                haesu = 0
                If IsNumeric(.Cells(i, .Columns("횟수").Index).Text) Then
                    haesu = CInt(.Cells(i, .Columns("횟수").Index).Text)
                End If

                chongto = 0
                If IsNumeric(.Cells(i, .Columns("총투").Index).Text) Then
                    chongto = CInt(.Cells(i, .Columns("총투").Index).Text)
                End If

                Dim Yebam As String = Trim(.Cells(i, .Columns("용법").Index).Text)
                Dim jinchal As String = Trim(.Cells(i, .Columns("진찰실").Index).Text)

                ilto2 = 0
                If IsNumeric(.Cells(i, .Columns("일투2").Index).Text) Then
                    ilto2 = CSng(.Cells(i, .Columns("일투2").Index).Text)
                End If
                chongto2 = 0
                If IsNumeric(.Cells(i, .Columns("총투2").Index).Text) Then
                    chongto2 = CInt(.Cells(i, .Columns("총투2").Index).Text)
                End If

                Dim ysCode As String = Trim(.Cells(i, .Columns("코드").Index).Text)

                jyDup = 0
                If IsNumeric(.Cells(i, .Columns("jyDup").Index).Text) Then
                    jyDup = CLng(.Cells(i, .Columns("jyDup").Index).Text)
                End If

                jyAuto = 0
                If IsNumeric(.Cells(i, .Columns("jyAuto").Index).Text) Then
                    jyAuto = CDbl(.Cells(i, .Columns("jyAuto").Index).Text)
                End If

                ' Setup4 "Y" writes to cjyYYYYMM tables; any other value writes to jyYYYYMM. Each
                ' row can therefore go to a different month's table.
                If WSREC.Setup4.ToUpper = "Y" Then
                    jyTbl = "cjy" + Mid(Ymd, 1, 6)
                Else
                    jyTbl = "jy" + Mid(Ymd, 1, 6)
                End If

                TableExist(myCon, "", deR.dbGDbName, jyTbl, False)
                ' For a normal row, first checks that the jy row exists; the UPDATE below then
                ' also requires jy_yscode to match the grid's code.
                If Trim(UptGubun) = "0" Then
                    sSql = " SELECT jy_yscode FROM " + SqlName(jyTbl) + "   "
                    sSql += vbCrLf + " WHERE jy_saup = '" + deR.dbSaup + "'   "
                    sSql += vbCrLf + " AND jy_weibgu = '" + deR.dbWeibgu + "'   "
                    sSql += vbCrLf + " AND jy_chart = '" + gData.Chart + "'   "
                    sSql += vbCrLf + " AND jy_yuhyung = '" + gData.Yuhyung + "'   "
                    sSql += vbCrLf + " AND jy_jinchal = '" + SqlText(jinchal) + "'   "
                    sSql += vbCrLf + " AND jy_ymd = '" + SqlText(Ymd) + "' "
                    ' A positive jyAuto identifies the row by jy_auto; otherwise jy_dup is used.
                    ' For example, jyAuto 0 and jyDup 2 give "AND jy_dup = 2".
                    If jyAuto > 0 Then
                        sSql = sSql + vbCrLf + " AND jy_auto = " + CStr(jyAuto) + " "
                    Else
                        sSql = sSql + vbCrLf + " AND jy_dup = " + CStr(jyDup) + " "
                    End If

                    dt = My_SELECT(myCon, sSql, deR.dbJDbName)
                    If dt.Rows.Count > 0 Then
                        ' The per-dose amount is the daily dose divided by the count, passed to
                        ' RoundD with 4; when haesu is 0 it stays equal to ilto. Example: ilto 1,
                        ' haesu 3 passes 0.333… to RoundD.
                        YeHam1 = ilto
                        If haesu <> 0 Then
                            YeHam1 = RoundD(CSng(ilto) / haesu, 4, False, "")
                        End If

                        sSql = " UPDATE " + SqlName(jyTbl) + " SET "
                        sSql = sSql + vbCrLf + " jy_wecode = '" + SqlText(yewe) + "', "
                        sSql = sSql + vbCrLf + " jy_gu = '" + SqlText(Gubun) + "', "
                        sSql = sSql + vbCrLf + " jy_ilto = " + CStr(ilto) + ", "
                        sSql = sSql + vbCrLf + " jy_haesu = " + CStr(haesu) + ", "
                        sSql = sSql + vbCrLf + " jy_chongto = " + CStr(chongto) + ", "
                        sSql = sSql + vbCrLf + " jy_htoyak = " + CStr(YeHam1) + ", "
                        sSql = sSql + vbCrLf + " jy_upuser = '" + cUsrR.ID + "', "
                        ' Stamps the change time as a 14-digit yyyyMMddHHmmss string taken from
                        ' the database server's clock.
                        sSql = sSql + vbCrLf + " jy_etc3 = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
                        sSql = sSql + vbCrLf + " WHERE jy_saup = '" + deR.dbSaup + "'   "
                        sSql = sSql + vbCrLf + " AND jy_weibgu = '" + deR.dbWeibgu + "'   "
                        sSql = sSql + vbCrLf + " AND jy_chart = '" + gData.Chart + "'   "
                        sSql += vbCrLf + " AND jy_yuhyung = '" + gData.Yuhyung + "'   "
                        sSql = sSql + vbCrLf + " AND jy_jinchal = '" + SqlText(jinchal) + "'   "
                        sSql = sSql + vbCrLf + " AND jy_yscode = '" + SqlText(ysCode) + "'   "
                        sSql = sSql + vbCrLf + " AND jy_ymd = '" + SqlText(Ymd) + "' "
                        If jyAuto > 0 Then
                            sSql = sSql + vbCrLf + " AND jy_auto = " + CStr(jyAuto) + " "
                        Else
                            sSql = sSql + vbCrLf + " AND jy_dup = " + CStr(jyDup) + " "
                        End If
                        My_EXECUTE(myCon, sSql, deR.dbJDbName)
                    End If
                Else

                    ' A deletion is a soft flag: jy_dc becomes '1', with the user and time
                    ' recorded, and the row stays in the table. It uses the same key rules as the
                    ' update.
                    sSql = " UPDATE " + SqlName(jyTbl) + " SET "
                    sSql = sSql + vbCrLf + " jy_dc = '1', "
                    sSql = sSql + vbCrLf + " jy_dcuser = '" + cUsrR.ID + "', "
                    sSql += vbCrLf + " jy_dcdate = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
                    sSql = sSql + vbCrLf + " WHERE jy_saup = '" + deR.dbSaup + "'    "
                    sSql = sSql + vbCrLf + " AND jy_weibgu = '" + deR.dbWeibgu + "'  "
                    sSql = sSql + vbCrLf + " AND jy_chart = '" + gData.Chart + "'  "
                    sSql += vbCrLf + " AND jy_yuhyung = '" + gData.Yuhyung + "'   "
                    sSql = sSql + vbCrLf + " AND jy_jinchal  = '" + SqlText(jinchal) + "'   "
                    sSql = sSql + vbCrLf + " AND jy_yscode = '" + SqlText(ysCode) + "'   "
                    sSql = sSql + vbCrLf + " AND jy_ymd = '" + SqlText(Ymd) + "' "
                    If jyAuto > 0 Then
                        sSql = sSql + vbCrLf + " AND jy_auto = " + CStr(jyAuto) + " "
                    Else
                        sSql = sSql + vbCrLf + " AND jy_dup = " + CStr(jyDup) + " "
                    End If

                    My_EXECUTE(myCon, sSql, deR.dbJDbName)

                End If

            Next
        End With
        ' Runs once after every row has been processed. The form closes whether or not any row
        ' matched.
        cBar.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up the same patient's jy rows for the given DD value, narrowed to the given Jinchal
    ''' only when WSREC.Local is "M". It takes the highest jy_dup plus one and that row's jinchal;
    ''' for example, a highest dup of 4 gives 5.
    ''' </summary>
    Private Sub MaxDup(jyTbl As String, Jinchal As String, Dup As Long, DD As String)
        Dim sSql As String
        Dim dt As DataTable

        sSql = " SELECT jy_dup, jy_jinchal FROM " + SqlName(jyTbl) + " "
        sSql += vbCrLf + " WHERE jy_saup = '" + deR.dbSaup + "' "
        sSql += vbCrLf + " AND jy_weibgu = '" + deR.dbWeibgu + "'   "
        sSql += vbCrLf + " AND jy_chart = '" + gData.Chart + "'   "
        sSql += vbCrLf + " AND jy_yuhyung= '" + gData.Yuhyung + "'   "
        If UCase(Trim(WSREC.Local)) = "M" Then
            sSql = sSql + vbCrLf + " AND jy_jinchal = '" + SqlText(Jinchal) + "' "
        End If
        sSql += vbCrLf + " AND jy_dd = '" + SqlText(DD) + "'   "
        sSql += vbCrLf + " ORDER BY jy_dup DESC "
        dt = My_SELECT(myCon, sSql, deR.dbJDbName)
        If dt.Rows.Count > 0 Then
            ' Select() with no filter keeps the table's order, so the first element is the row
            ' with the largest jy_dup from the DESC sort.
            Dim Drows() As DataRow = dt.Select()
            Dup = Drows(0)("jy_dup") + 1
            Jinchal = Trim(Drows(0)("jy_jinchal") & "")
        End If
        dt = Nothing
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' An empty grid gives -1 here, so nothing is written and the form stays open.
        If sprYsHis.Sheets(0).GetLastNonEmptyRow(NonEmptyItemFlag.Data) < 0 Then
            Exit Sub
        End If
        JinryoSave()
    End Sub

    ''' <summary>
    ''' Gives one row's G cell a drop-down whose items depend on gData.Yuhyung and deR. Each item
    ''' begins with the code that JinryoSave keeps.
    ''' </summary>
    Private Sub GupyeoComboSet(Row As Integer, Col As Integer)
        Dim vSheet As SheetView = sprYsHis.Sheets(0)
        Dim vCell As New GcComboBoxCellType
        vCell.ListColumns.Add("G")
        vCell.ListColumns(0).Width = 150
        vCell.DropDown.Width = 150
        vCell.DropDownMaxHeight = 600
        ' The cell type is assigned before its items are added; the items added afterwards go into
        ' that same vCell list.
        sprYsHis.Sheets(0).Cells(Row, vSheet.Columns("G").Index).CellType = vCell
        vCell.Items.Add("0 급  여")
        vCell.Items.Add("1 보험100%")
        vCell.Items.Add("2 비급여")
        vCell.Items.Add("3 100/100")
        vCell.Items.Add("5 삭  제")
        vCell.Items.Add("6 삭제(공상제외)")
        ' Example: yuhyung "04" with dbWeibgu "1" and dbYh "H" adds "8 Self…", "9 Free" and only
        ' "E 100/90" after the common items.
        Select Case gData.Yuhyung
            Case "04", "05"
                If Trim(deR.dbWeibgu) = "1" Then
                    vCell.Items.Add("8 Self(지원실미전송)")
                Else
                    vCell.Items.Add("8 Refuse(지원실미전송)")
                End If
                vCell.Items.Add("9 Free")
                If deR.dbYh = "H" Then
                    vCell.Items.Add("E 100/90")
                Else
                    vCell.Items.Add("A 100/50")
                    vCell.Items.Add("B 100/80")
                    vCell.Items.Add("D 100/30")
                    vCell.Items.Add("E 100/90")
                End If
            Case "07"
                vCell.Items.Add("7 자보환자납부액")
                vCell.Items.Add("8 Free(지원실미전송)")
                vCell.Items.Add("9 Free")
            Case Else
                vCell.Items.Add("8 Free(지원실미전송)")
                vCell.Items.Add("9 Free")
        End Select
        ' Sends Alt+Down so the drop-down list opens as soon as it is set.
        SendKeys.Send("%{Down}")
        vSheet = Nothing
    End Sub


    Private Sub sprYsHis_KeyDown(sender As Object, e As KeyEventArgs) Handles sprYsHis.KeyDown
        Dim vSheet As SheetView = sprYsHis.Sheets(0)
        Select Case e.KeyCode
            Case Keys.Enter
                If vSheet.ActiveColumnIndex = 1 Then
                    Dim Ymd As String = vSheet.Cells(vSheet.ActiveRowIndex, 1).Value
                ElseIf vSheet.ActiveColumnIndex = 2 Then
                    Dim Ymd As String = vSheet.Cells(vSheet.ActiveRowIndex, 1).Value
                End If
            Case Keys.Delete
                ' Removes the row from the grid only. Because JinryoSave loops over the remaining
                ' rows, a removed row is neither updated nor flagged as deleted.
                vSheet.Rows(vSheet.ActiveRowIndex).Remove()
            Case Else
        End Select
        vSheet = Nothing
    End Sub

    Private Sub frmYsHis_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Close()
    End Sub

    ''' <summary>
    ''' SpreadSetCursor runs after InitializeComponent so that the form's controls already exist
    ''' when it is applied.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        SpreadSetCursor(Me)
    End Sub

    ''' <summary>
    ''' Works on the active row. It needs a date and a positive jyAuto, then picks a kind string and
    ''' a month table from Setup4 and dbYh. It confirms the table exists in the jy database, finds
    ''' the sequence through jySeqSeek, and opens the note form in mode "2".
    ''' </summary>
    Private Sub mnuChamgo_Click(sender As Object, e As EventArgs) Handles mnuChamgo.Click
        Dim ixRow As Long
        Dim Ymd As String = ""
        Dim ysCode As String = ""
        Dim ysAuto As Double = 0
        Dim ysMyung As String = ""
        Dim jyDup As Integer = 0
        Dim jyTbl As String = ""
        Dim spGubun As String = ""
        With sprYsHis.Sheets(0)
            ixRow = .ActiveRowIndex
            Ymd = Replace(.Cells(ixRow, .Columns("일자").Index).Text, "-", "")
            If Trim(Ymd) = "" Then
                Exit Sub
            End If

            ysCode = Trim(.Cells(ixRow, .Columns("코드").Index).Text)
            ysAuto = 0
            If IsNumeric(.Cells(ixRow, .Columns("jyAuto").Index).Text) Then
                ysAuto = CDbl(.Cells(ixRow, .Columns("jyAuto").Index).Text)
            End If

        End With

        ysMyung = Trim(LblMyung.Text)

        ' Rows whose jyAuto is 0 stop here with an information message and open no form.
        If ysAuto = 0 Then
            MsgBox("자동가산항목에는 진료내역참고사항을 입력할 수 없습니다.!!", MsgBoxStyle.Information, "가 나 다 (주)")
            Exit Sub
        End If

        ' Example: Setup4 "Y" and dbYh "Y" give the kind "hchung" and the table cjyYYYYMM; with
        ' Setup4 not "Y", the kinds are "hjinryo" or "jinryo" and the table is jyYYYYMM.
        If UCase(WSREC.Setup4) = "Y" Then
            If UCase(deR.dbYh) = "Y" Then
                spGubun = "hchung"
            Else
                spGubun = "chung"
            End If
            jyTbl = "cjy" + Microsoft.VisualBasic.Left(Ymd, 6)
        Else
            If UCase(deR.dbYh) = "Y" Then
                spGubun = "hjinryo"
            Else
                spGubun = "jinryo"
            End If
            jyTbl = "jy" + Microsoft.VisualBasic.Left(Ymd, 6)
        End If

        If TableExist(myCon, spGubun, deR.dbJDbName, jyTbl, False) = False Then
            MsgBox("해당월의 진료내역이 없습니다.!!", MsgBoxStyle.Information, "가 나 다 (주)")
            Exit Sub
        End If

        ' A result of 0 is treated as "no row found for that day".
        jyDup = jySeqSeek(jyTbl, deR.dbJDbName, ysAuto)
        If jyDup = 0 Then
            MsgBox("해당일의 진료내역이 없습니다.!!", MsgBoxStyle.Information, "가 나 다 (주)")
            Exit Sub
        End If

        chamgoShow("2", ysCode, jyDup, ysMyung, Ymd)

    End Sub

    ''' <summary>
    ''' Copies the caller's context into a new frmChamgoInsert and passes Ymd as both arguments of
    ''' firstSetting. The form is shown modelessly only when firstSetting returns True, while this
    ''' function returns True in every case.
    ''' </summary>
    Private Function chamgoShow(spGubun As String, Optional ysCode As String = "", Optional jyDup As Integer = 0, Optional ysMyung As String = "", Optional Ymd As String = "") As Boolean
        Dim f02 As New frmChamgoInsert
        f02.deR = deR
        f02.gData = gData
        f02.spGubun = spGubun
        f02.ysCode = ysCode
        f02.jyDup = jyDup
        f02.ysMyung = ysMyung

        If f02.firstSetting(Ymd, Ymd) = True Then
            f02.Show()
        End If

        f02 = Nothing

        chamgoShow = True
    End Function

    ''' <summary>
    ''' When the drop-down closes, the cell switches back to a plain text cell and keeps the chosen
    ''' item's text, such as "2 비급여", whose first character the save reads.
    ''' </summary>
    Private Sub sprYsHis_ComboCloseUp(sender As Object, e As EditorNotifyEventArgs) Handles sprYsHis.ComboCloseUp

        ' Static, so one TextCellType instance is created once and shared by every cell this
        ' handler resets.
        Static fg As New FarPoint.Win.Spread.CellType.TextCellType

        Me.sprYsHis.Sheets(0).Cells(e.Row, e.Column).CellType = fg

    End Sub
End Class
