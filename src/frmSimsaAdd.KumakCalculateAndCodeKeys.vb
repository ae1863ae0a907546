' Manages the current statement on this form: deleting it, clearing the entry screen, showing
' aggregate totals, pricing each code row in sprCode and re-deriving its 항/목 codes when the 급여구분
' combo changes. Keyboard handling on sprCode drives the entry flow: Return in the code column
' runs ysCodeInsert, and Return in columns 3 to 7 reprices the row through kumakCalculate before
' moving the cursor on. ysRepSeek and ysStopSeek check a code against its stop date and replace it
' with the latest replacement code. The routines share the form-level scR and deR records and the
' gnSeq counter, and addClear resets scR and gnSeq.
Imports FarPoint.Win.Spread
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModCommon
Imports cspModCommon.clsCalcModule

Partial Public Class frmSimsaAdd
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "삭제 처리"
    ''' <summary>
    ''' Does nothing unless a chart is loaded and the user confirms. The deletion call is passed as
    ''' a delegate to modCommon.Transaction, and every key it uses comes from scR.giR and deR.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If Trim(scR.giR.Chart) = "" Then Exit Sub
        If modCommon.Msg("해당 명세서를 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub

        '트랜잭션 
        modCommon.Transaction(modCommon.myCon, Sub()
                                                   '명세서 삭제
                                                   dataDeleteOne(deR.dbGDbName, deR.dbJDbName,
                                                                 deR.dbAFile, deR.dbYm, deR.dbWeek,
                                                                 scR.giR.Saup, scR.giR.Weibgu,
                                                                 scR.giR.Chart,
                                                                 scR.giR.Yuhyung,
                                                                 scR.giR.Inymd, scR.giR.Ibymd,
                                                                 scR.giR.Chymd, True,
                                                                 scR.giR.ackGubun, scR.giR.Dup,
                                                                 True, scR.giR.Etc1, "", "")
                                               End Sub)
        ' Clearing runs only after the deletion because addClear calls scR.Initialize, which
        ' resets the scR.giR values that the deletion call reads.
        addClear()
        addListLoad()
    End Sub

    ''' <summary>
    ''' Cancel discards unsaved entry with the same clear-and-reload as delete, but removes nothing
    ''' from the database.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        addClear()
        addListLoad()
    End Sub

    ''' <summary>
    ''' Resets the screen to an empty entry state: text boxes and combos are emptied, the grids are
    ''' rebuilt blank at fixed sizes, scR is reinitialised, the totals row is reloaded and gnSeq
    ''' goes back to 0.
    ''' </summary>
    Private Sub addClear()
        txtChart.Text = ""
        txtSuname.Text = ""
        txtBirthday.Text = ""
        txtPiboname.Text = ""
        txtIlyun.Text = ""
        txtJungno.Text = ""
        txtJungno.Text = ""
        txtSaupkiho.Text = ""
        txtSaupkihoMyung.Text = ""
        txtJungno.Text = ""
        txtJongbl.Text = ""
        txtGongsang.Text = ""

        With cmbYmd
            .Items.Clear()
            .Text = ""
        End With

        With cmbGyobu
            .Items.Clear()
            .Text = ""
        End With

        With sprKumak.Sheets(0)
            ' ClearRange with dataOnly True clears only values in columns 1 and 3 across all rows,
            ' so columns 0 and 2 and the cell formatting stay as they are.
            .ClearRange(0, 1, .RowCount, 1, True)
            .ClearRange(0, 3, .RowCount, 1, True)
        End With

        With sprSk.Sheets(0)
            ' RemoveRows is guarded because the sheet may already have no rows; setting RowCount
            ' afterwards gives 100 blank rows.
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 100
        End With

        cmbYmd.Text = ""

        With sprCode.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 999
        End With

        With sprGyobu.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 300
        End With

        With sprChamgo.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 300
        End With

        scR.Initialize()
        gtDataLoad()
        gnSeq = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the single-row sprTotal summary from the gt table named by deR.dbAFile, filtered by
    ''' week, saup, weibgu and the sutak prefix.
    ''' </summary>
    Private Sub gtDataLoad()
        Dim sdt As DataTable = Nothing
        Dim SQL As String = ""

        With sprTotal.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 1
        End With

        ' Each figure adds the five per-category columns (noon, yul, aek, old, san) and then sums
        ' them, and IFNULL turns an empty match into 0 instead of NULL.
        SQL = " SELECT IFNULL(SUM(gt_nooncnt + gt_yulcnt + gt_aekcnt + gt_oldcnt + gt_sancnt ), 0) AS gtcnt, IFNULL(SUM(gt_noonchong + gt_yulchong + gt_aekchong + gt_oldchong + gt_sanchong ), 0) AS gtchong, "
        SQL = SQL & " IFNULL(SUM(gt_noonbon + gt_yulbon + gt_aekbon + gt_oldbon + gt_sanbon ), 0) AS gtbon, IFNULL(SUM(gt_noonchung + gt_yulchung + gt_aekchung + gt_oldchung + gt_sanchung ), 0) AS gtchung, "
        SQL = SQL & " IFNULL(SUM(gt_noonkikum + gt_yulkikum + gt_aekkikum + gt_oldkikum + gt_sankikum ), 0) AS gtjangkumak, IFNULL(SUM(gt_jiwon), 0) AS gtjiwon, IFNULL(SUM(gt_sang), 0) AS gtsang, "
        SQL = SQL & " IFNULL(SUM(gt_pchongkumak), 0) AS gtpchongkumak, IFNULL(SUM(gt_pbonkumak), 0) AS gtpbonkumak, IFNULL(SUM(gt_pchungkumak), 0) AS gtpchungkumak, IFNULL(SUM(gt_pbchungkumak), 0) AS gtpbchungkumak "
        SQL = SQL & " FROM gt" & deR.dbAFile & " "
        SQL = SQL & " WHERE gt_week = '" & deR.dbWeek & "' "
        SQL = SQL & " AND gt_saup = '" & deR.dbSaup & "' "
        SQL = SQL & " AND gt_weibgu = '" & deR.dbWeibgu & "' "
        ' Val drops leading zeros, so a dbYuhyung of "04" becomes the pattern '4%' and matches any
        ' gt_sutak starting with 4.
        SQL = SQL & " AND gt_sutak LIKE '" & Val(deR.dbYuhyung) & "%' "

        sdt = modCommon.My_SELECT(modCommon.myCon, SQL, deR.dbGDbName)

        ' With no result row the sheet keeps the one blank row created above.
        If sdt.Rows.Count < 1 Then
            sdt = Nothing
            Exit Sub
        End If

        With sprTotal.Sheets(0)
            ' The "#,###" mask shows 1234567 as 1,234,567, but a total of 0 comes out as an empty
            ' string, so zero totals appear as blank cells.
            .Cells(0, .Columns("총건수").Index).Value = Format(sdt.Rows(0)("gtcnt"), "#,###")
            .Cells(0, .Columns("총진료비").Index).Value = Format(sdt.Rows(0)("gtchong"), "#,###")
            .Cells(0, .Columns("본인부담").Index).Value = Format(sdt.Rows(0)("gtbon"), "#,###")
            .Cells(0, .Columns("청구액").Index).Value = Format(sdt.Rows(0)("gtchung"), "#,###")
            .Cells(0, .Columns("장애인의료비").Index).Value = Format(sdt.Rows(0)("gtjangkumak"), "#,###")
            .Cells(0, .Columns("지원금").Index).Value = Format(sdt.Rows(0)("gtjiwon"), "#,###")
            .Cells(0, .Columns("상한초과금").Index).Value = Format(sdt.Rows(0)("gtsang"), "#,###")
            .Cells(0, .Columns("100미만총진료비").Index).Value = Format(sdt.Rows(0)("gtpchongkumak"), "#,###")
            .Cells(0, .Columns("100미만본인부담").Index).Value = Format(sdt.Rows(0)("gtpbonkumak"), "#,###")
            .Cells(0, .Columns("100미만청구액").Index).Value = Format(sdt.Rows(0)("gtpchungkumak"), "#,###")
            .Cells(0, .Columns("100미만보훈청구액").Index).Value = Format(sdt.Rows(0)("gtpbchungkumak"), "#,###")
        End With

        sdt = Nothing
    End Sub
#End Region

#Region "금액 변동"
    ''' <summary>
    ''' Prices one row of the given grid, or sprCode when none is passed. 단가, 일투 and 총투 must be
    ''' numeric; otherwise a message is shown and the method returns before writing anything. 상한가
    ''' and D fall back to 0.
    ''' </summary>
    Private Sub kumakCalculate(Row As Integer, Optional ByVal spr As FarPoint.Win.Spread.FpSpread = Nothing)
        Dim nday As Long
        Dim nDanga As Double
        Dim jinchong As Long
        Dim tDanga As Double
        Dim ilhoi As Double
        Dim ysCode As String
        Dim gasanGu As String
        Dim symd As String
        Dim sangganga As Double
        Dim nkumak As Double

        With If(spr, sprCode).Sheets(0)
            sangganga = 0
            If IsNumeric(.Cells(Row, .Columns("상한가").Index).Value) = True Then
                sangganga = .Cells(Row, .Columns("상한가").Index).Value
            End If

            nDanga = 0
            If IsNumeric(.Cells(Row, .Columns("단가").Index).Value) = True Then
                nDanga = .Cells(Row, .Columns("단가").Index).Value
            Else
                MsgBox("단가를 확인하세요.!!!", MsgBoxStyle.Information, "예 시 상 사 (주)") : Exit Sub
            End If

            ilhoi = 0
            If IsNumeric(.Cells(Row, .Columns("일투").Index).Value) = True Then
                ilhoi = .Cells(Row, .Columns("일투").Index).Value
            Else
                MsgBox("일투를 확인하세요.!!!", MsgBoxStyle.Information, "예 시 상 사 (주)") : Exit Sub
            End If

            nday = 0
            ' nday and jinchong are Long, so a fractional D or 총투 is rounded to a whole number
            ' when assigned.
            If IsNumeric(.Cells(Row, .Columns("D").Index).Value) = True Then nday = CDbl(.Cells(Row, .Columns("D").Index).Value)

            jinchong = 0
            If IsNumeric(.Cells(Row, .Columns("총투").Index).Value) = True Then
                jinchong = CDbl(.Cells(Row, .Columns("총투").Index).Value)
            Else
                MsgBox("총투를 확인하세요.!!!", MsgBoxStyle.Information, "예 시 상 사 (주)") : Exit Sub
            End If

            ysCode = Trim(.Cells(Row, .Columns("코드구분").Index).Value)
            gasanGu = Trim(.Cells(Row, .Columns("가산구분").Index).Value)
            symd = Trim(.Cells(Row, .Columns("변경일자").Index).Value)

            ' The per-dose value is 일투 divided by D, for example 3 / 2 = 1.5. When D is 0 or
            ' missing, 일투 is used as is, which also avoids dividing by zero.
            If nday > 0 Then
                tDanga = ilhoi / nday
            Else
                tDanga = ilhoi
            End If

            ' Amount is 일투 × 총투 × 단가, for example 3 × 5 × 120.5 = 1807.5, rounded to 0 decimals by
            ' modCommon.RoundD.
            nkumak = ilhoi * jinchong * nDanga

            nkumak = modCommon.RoundD(nkumak, 0, False, "")

            '급여구분에 따라 상한차액 지운다
            If Not ((Trim(scR.giR.Yuhyung) = "04" Or Trim(scR.giR.Yuhyung) = "05") And UCase(deR.dbGubun) <> "D" And Not (UCase(deR.dbGubun) = "L" And scR.giR.ackGubun = "3") And Trim(ysCode) = "3" And sangganga > 0) Then
                ' 상한가 is kept only when all of these hold: 유형 is 04 or 05, dbGubun is not D, it is
                ' not the case of L with ackGubun 3, 코드구분 is 3 and 상한가 > 0. In every other case it
                ' is zeroed, so 상한차액 is written as 0.
                sangganga = 0
            End If

            '결과에 삽입
            .Cells(Row, .Columns("일회투약").Index).Value = tDanga '일회투약
            ' With 상한가 150, 단가 120, 일투 3 and 총투 5, the next line gives (150 − 120) × 3 × 5 = 450
            ' for 상한차액.
            .Cells(Row, .Columns("금액").Index).Value = Format(nkumak, "#,###")
            ' 상한차액 is the margin (상한가 - 단가) × 일투 × 총투.
            .Cells(Row, .Columns("상한차액").Index).Value = Format(If(sangganga > 0, modCommon.RoundD((sangganga - nDanga) * ilhoi * jinchong, 0, False, ""), 0), "#,###")
            ' 가산구분 "1" puts the amount in 금액1. Any other value, including blank, puts it in 금액2,
            ' and the other column gets 0 so the amount is counted once.
            If Trim(gasanGu) = "1" Then
                .Cells(Row, .Columns("금액1").Index).Value = Format(nkumak, "#,###")
                .Cells(Row, .Columns("금액2").Index).Value = 0
            Else
                .Cells(Row, .Columns("금액1").Index).Value = 0
                .Cells(Row, .Columns("금액2").Index).Value = Format(nkumak, "#,###")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only rows that already hold a code get the combo. Each option begins with a one-character
    ''' code, which sprCode_ComboCloseUp takes as the 급여구분 value. Because the combo is editable,
    ''' typed text is accepted as well.
    ''' </summary>
    Friend Sub guComboAdd(Row As Integer)
        With sprCode.ActiveSheet
            If Trim(Trim(.Cells(Row, .Columns("코드").Index).Text)) = "" Then Exit Sub

            Dim itemList As List(Of String) = New List(Of String)

            itemList.Add("0 급여")
            itemList.Add("3 100/100")
            itemList.Add("A 100/50")
            itemList.Add("B 100/80")
            itemList.Add("D 100/30")
            itemList.Add("E 100/90")

            Dim combo As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
            combo.Editable = True
            combo.ListWidth = 200
            combo.Items = itemList.ToArray()

            .Cells(Row, .Columns("급여구분").Index).CellType = combo
        End With
    End Sub

    Private Sub sprCode_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprCode.ComboCloseUp
        With sprCode.ActiveSheet
            If e.Column = .Columns("급여구분").Index Then
                ' Only the first character is passed on, so choosing "A 100/50" sends "A" to
                ' guChangeSetting.
                Call guChangeSetting(e.Row, Strings.Left(.Cells(e.Row, .Columns("급여구분").Index).Value, 1))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the row into a gnRecord and stops if gnSpreadToStructure returns False. It then sets
    ''' Etc6 to the chosen category, looks the codes up again and writes the eight resulting code
    ''' columns back to the row.
    ''' </summary>
    Friend Sub guChangeSetting(Row As Integer, nGu As String)
        Dim gnR As New gnRecord

        If gnSpreadToStructure(gnR, Row) = False Then Exit Sub

        With gnR
            ' The lookup starts from ohCode/omCode rather than the current hCode/mCode, so
            ' choosing a category more than once always starts from the same pair.
            .hCode = .ohCode
            .mCode = .omCode
            .Etc6 = nGu

            If UCase(deR.dbYh) = "H" Then
                Call hmCodeSeekH(deR.dbSde, .Symd, scR.giR.Yuhyung, scR.giR.Gongsangchk, .hCode, .mCode, .ehCode, .emCode, 0, 0, 0, 0, "0", .Yakgu, .Etc6, .Gasangu, .sutakGu, .yCode, "0", "0", "", scR.swR.Sw23, scR.swR.Sw5, scR.swR.Sw18, scR.swR.Npyn, scR.swR.Tusukyn)
            Else
                Dim Yejung As String = "0"
                ' Yejung becomes "1" only for dbGubun L or K (in either case) when yulAek is "0";
                ' otherwise it stays "0".
                If (UCase(deR.dbGubun) = "L" Or UCase(deR.dbGubun) = "K") And Trim(scR.giR.yulAek) = "0" Then Yejung = "1"
                Call hmCodeSeek(deR.dbSde, .Symd, scR.giR.Yuhyung, scR.giR.Gongsangchk, .hCode, .mCode, .ehCode, .emCode, 0, 0, 0, 0,
                                "0", .Yakgu, .Etc6, .Gasangu, .sutakGu, .yCode, Yejung, "0", "0", scR.swR.Sw23, scR.swR.Sw5, scR.swR.Sw18, scR.swR.Npyn, scR.swR.Tusukyn,
                                If(UCase(scR.swR.Npyn) = "Y", "1", "0"), "0", "0", "0", "0", "N", False, "0", "", "", "", "")
            End If

            ' Only the first character of mCode is kept and padded to two digits, so "3A" becomes
            ' "03", and a non-digit or empty mCode becomes "00".
            .mCode = Format(Val(Strings.Left(.mCode, 1)), "00")

            ' When yCode has only 6 or 7 characters, Mid returns an empty string and the override
            ' does not apply; it needs an eighth character of "4".
            If Trim(.hCode) = "02" And Len(.yCode) > 5 And Mid(.yCode, 8, 1) = "4" Then
                .mCode = "02" : .emCode = "02"
            End If

            ' Inside this inner With, the leading dot refers to the sheet, so the gnR fields are
            ' named in full.
            With sprCode.ActiveSheet
                .Cells(Row, .Columns("항코드").Index).Value = gnR.hCode
                .Cells(Row, .Columns("목코드").Index).Value = gnR.mCode
                .Cells(Row, .Columns("약수가항코드").Index).Value = gnR.Etc1
                .Cells(Row, .Columns("약수가목코드").Index).Value = gnR.Etc2
                .Cells(Row, .Columns("EDI항코드").Index).Value = gnR.ehCode
                .Cells(Row, .Columns("EDI목코드").Index).Value = gnR.emCode
                .Cells(Row, .Columns("서면항코드").Index).Value = gnR.shCode
                .Cells(Row, .Columns("서면목코드").Index).Value = gnR.smCode
            End With
        End With
    End Sub
#End Region

#Region "코드입력"
    ''' <summary>
    ''' DialogKey passes EventOut False, while KeyDown passes True. As a result, Delete, Insert, F5
    ''' and F9 are acted on only from this path.
    ''' </summary>
    Private Sub sprCode_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprCode.DialogKey
        Call KeyDownEvent(e)
    End Sub
    ''' <summary>
    ''' e is late-bound so that both DialogKeyEventArgs and KeyEventArgs can supply KeyCode.
    ''' </summary>
    Private Sub KeyDownEvent(e As Object, Optional EventOut As Boolean = False)
        Dim tCode As String = ""

        Dim sheetHolder As New ActiveSheetHolder
        sheetHolder.Sheet = sprCode.ActiveSheet
        If sheetHolder.Sheet.RowCount = 0 Then Exit Sub

        With sprCode.ActiveSheet
            If (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Insert OrElse e.KeyCode = Keys.F5 OrElse e.KeyCode = Keys.F9) Then
                If EventOut = True Then Exit Sub
            End If

            Dim nRow As Integer = .ActiveRowIndex
            Dim nCol As Integer = .ActiveColumnIndex

            ' Return moves through the row: columns 0 and 2 step right, column 1 resolves the
            ' code, columns 3 to 7 reprice the row, and column 7 wraps to the code column of the
            ' next row.
            Select Case e.KeyCode
                Case Keys.Return
                    Select Case nCol
                        Case 0, 2
                            sheetHolder.Sheet.SetActiveCell(nRow, nCol + 1)
                        Case 1
                            ' The typed code is normalised by modCommon.NumFormat and written back
                            ' before lookup. A blank result stops here.
                            tCode = modCommon.NumFormat(Trim(.Cells(nRow, .Columns("코드").Index).Text))
                            If Trim(tCode) = "" Then Exit Sub
                            .Cells(nRow, .Columns("코드").Index).Value = tCode
                            ' If ysCodeInsert fails, the code cell is cleared, except when the
                            ' text starts with "." and is left as typed. On success the cursor
                            ' jumps to column 5.
                            If ysCodeInsert(Me, nRow, tCode, scR.giR.Yuhyung, Trim(deR.dbYh) = "H", False, False, False, 0, 0, 0, 0, "", "", False) = False Then
                                If Strings.Left(tCode, 1) = "." Then Exit Sub
                                .Cells(nRow, .Columns("코드").Index).Text = ""
                                Exit Sub
                            End If
                            sheetHolder.Sheet.SetActiveCell(nRow, 5)
                        Case 3
                            Call kumakCalculate(nRow)
                            sheetHolder.Sheet.SetActiveCell(nRow, 5)
                        Case 4
                            Call kumakCalculate(nRow)
                            sheetHolder.Sheet.SetActiveCell(nRow, 5)
                        Case 5
                            Call kumakCalculate(nRow)
                            sheetHolder.Sheet.SetActiveCell(nRow, 6)
                        Case 6
                            Call kumakCalculate(nRow)
                            sheetHolder.Sheet.SetActiveCell(nRow, 7)
                        Case 7
                            Call kumakCalculate(nRow)
                            '연속적인 입력이 가능하도록
                            sheetHolder.Sheet.SetActiveCell(nRow + 1, 1)
                    End Select
                Case Keys.Delete
                    ' Delete hands the active row to deleteCodeOne.
                    deleteCodeOne(sprCode, nRow)
                Case Keys.Insert
                    ' Insert adds a blank row above the active one, but only when the active row
                    ' already has a code.
                    If Trim(sheetHolder.Sheet.Cells(nRow, sheetHolder.Sheet.Columns("코드").Index).Value) = "" Then Exit Sub
                    sheetHolder.Sheet.Rows.Add(nRow, 1)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Entering column 1, the code column, switches the IME to Alpha so codes are typed as
    ''' single-byte characters.
    ''' </summary>
    Private Sub sprCode_EnterCell(sender As Object, e As EnterCellEventArgs) Handles sprCode.EnterCell
        With sprCode.Sheets(0)
            Select Case e.Column
                Case 1 : sprCode.ImeMode = ImeMode.Alpha
            End Select
        End With
    End Sub

    Private Sub sprCode_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCode.KeyDown
        Call KeyDownEvent(e, True)
    End Sub

    ''' <summary>
    ''' Returns False when ysStopSeek rejects the code. For tHanbang it returns True without looking
    ''' for a replacement. Otherwise ysCode is replaced through ByRef by the newest ysrep
    ''' replacement dated on or before Ymd, or left unchanged if none exists.
    ''' </summary>
    Public Function ysRepSeek(ByRef ysCode As String, Ymd As String, Optional tHanbang As Boolean = False, Optional notMessage As Boolean = False) As Boolean
        Dim SQL As String = ""
        Dim sdt As DataTable

        If ysStopSeek(ysCode, Ymd, tHanbang, notMessage) = False Then Return False
        If tHanbang = True Then Return True

        SQL = " SELECT yr_rcode"
        SQL = SQL & " FROM ysrep "
        ' Backslashes are doubled and single quotes are doubled before the values are embedded in
        ' the SQL string.
        SQL = SQL & " WHERE yr_code = '" & Replace(Replace(ysCode, "\", "\\"), "'", "''") & "' "
        SQL = SQL & " AND yr_ymd <= '" & Replace(Replace(Ymd, "\", "\\"), "'", "''") & "' "
        ' Sorting descending makes row 0 the latest replacement not after Ymd; with entries dated
        ' A < B and Ymd between them, only A's replacement is used.
        SQL = SQL & " ORDER BY yr_ymd DESC "

        sdt = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        If sdt.Rows.Count > 0 Then
            ysCode = Trim(sdt.Rows(0)("yr_rcode") & "")
        End If

        sdt = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Reads from ys, or from hys when tHanbang is True. A code with no row returns False. A stop
    ''' date that is set and not after Ymd shows a notice, unless notMessage is True, and returns
    ''' False. Every other case returns True.
    ''' </summary>
    Public Function ysStopSeek(ysCode As String, Ymd As String, Optional tHanbang As Boolean = False, Optional notMessage As Boolean = False) As Boolean

        Dim sDt As New DataTable, SQL As String
        Dim nDate As String = ""
        Dim nName As String = ""
        Dim ysTable As String = ""

        ysTable = "ys"

        If tHanbang = True Then
            ysTable = "hys"
        End If

        SQL = ""
        SQL = SQL & vbLf & "SELECT ys_jungji, ys_etc7"
        SQL = SQL & vbLf & "FROM " + ysTable + ""
        SQL = SQL & vbLf & "WHERE ys_code = '" & Replace(Replace(ysCode, "\", "\\"), "'", "''") & "'"

        sDt = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)

        If sDt.Rows.Count = 0 Then Return False

        nDate = Trim(sDt.Rows(0)("ys_jungji") & "")

        ' The dates are compared as strings, so the order is correct only when both use the same
        ' fixed-width digit layout.
        If Trim(nDate) <> "" And Trim(nDate) <= Trim(Ymd) Then
            nName = Trim(sDt.Rows(0)("ys_etc7") & "")
            If Trim(nName) <> "" Then nName = " 안내 : " & nName
            If notMessage = False Then
                ' The stop date is converted to an integer and the format mask splits an
                ' eight-digit value into year, month and day groups. Any ys_etc7 note is appended
                ' after a blank line.
                Call modCommon.Msg("입력하신 코드(" & ysCode & ") 는 " & Format(CInt(nDate), "0000년 00월 00일") & "에 사용중지되었습니다.!!" & vbNewLine & vbNewLine & nName, MessageBoxButtons.OK, 1, "")
            End If
            Return False
        End If

        Return True
    End Function
#End Region

End Class
