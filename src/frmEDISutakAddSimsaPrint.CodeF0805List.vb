' Loads one year-month of records, chosen by Ym, into sheets of sprJungsan. CodeList joins f0803
' with f0804 detail rows into sheet 2, and F0805List does the same with f0805 into sheet 4.
' CodeSum first accumulates f0804 amounts into test.sstotal through TempADD and then passes sheet
' 3 to frmEDISutakSimsaPrint.TempDisplay, so the temp table must be filled before that call. Every
' query filters on the first six characters of the tymd column. The buttons clear the labels and
' sheets, close the form, or send the active sheet to printing or to Excel.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports DevComponents
Imports DevComponents.DotNetBar

Imports GrapeCity.Documents.Excel
Imports GrapeCity.Spreadsheet
Imports GrapeCity.Documents.Excel.Drawing

Imports MySql.Data.MySqlClient

Imports cspDrawPrint.modPrint
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports cspModComSpread.modComSpread
Imports cspRefInterface.RefInterface

Partial Public Class frmEDISutakAddSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns "" for Nothing so string concatenation never sees a null value; otherwise
    ''' MySqlHelper.EscapeString escapes the text so it can sit inside the single-quoted literals
    ''' built below.
    ''' </summary>
    Private Function SqlEsc(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Writes one sheet-2 row per f0804 record of month Ym, with its f0803 header columns
    ''' alongside.
    ''' </summary>
    Private Sub CodeList(ByVal Ym As String)

        Dim IDT As DataTable

        ' This is an implicit join: the WHERE clause below matches the two tables on all seven key
        ' columns.
        Dim SQL As String = " SELECT * FROM f0803, f0804 "

        SQL += vbLf + " WHERE f0803_jchasu = f0804_jchasu "
        SQL += vbLf + " AND f0803_tymd = f0804_tymd "
        SQL += vbLf + " AND f0803_jupsuno = f0804_jupsuno "
        SQL += vbLf + " AND f0803_chilyun = f0804_chilyun "
        SQL += vbLf + " AND f0803_yeonno = f0804_yeonno "
        SQL += vbLf + " AND f0803_jilyun = f0804_jilyun "
        SQL += vbLf + " AND f0803_milyun = f0804_milyun "
        ' Ym must equal the six-character prefix of f0804_tymd for a row to be selected.
        SQL += vbLf + " AND LEFT(f0804_tymd, 6) = '" & SqlEsc(Ym) & "' "
        SQL += vbLf + " ORDER BY f0804_jupsuno ASC, f0804_chilyun ASC, f0804_yeonno ASC, f0804_jilyun ASC, "
        SQL += vbLf + "          f0804_milyun ASC, f0804_gyobu ASC, f0804_julno ASC "
        '---------------------------------------------------------------------------------
        IDT = My_SELECT(myCon, SQL, WSREC.DBDir)
        ' On an empty result the method exits before resizing, so sheet 2 keeps whatever rows it
        ' already held.
        If IDT.Rows.Count = 0 Then
            IDT = Nothing
            Exit Sub
        End If

        Dim SayuStr As String
        Dim YjaStr As String

        With sprJungsan.Sheets(2)
            Dim MaxR As Integer
            ' i starts at 0 by default and is the target row index, advanced once per DataRow.
            Dim i As Integer

            MaxR = IDT.Rows.Count
            ' RowCount is sized before the loop so that rows 0 through MaxR - 1 exist when cells
            ' are written.
            .RowCount = MaxR

            For Each nRow As DataRow In IDT.Rows

                ' Appending "" turns DBNull into an empty string before Trim, so null columns
                ' become blank cells.
                SayuStr = Trim(nRow!f0804_sayu & "")
                YjaStr = Trim(nRow!f0804_ycode & "")
                .Cells(i, 0).Value = Trim(nRow!f0803_jchasu & "")
                .Cells(i, 1).Value = Trim(nRow!f0803_jupsuno & "")
                ' myVal makes the eight-digit date numeric, and the pattern inserts dashes into
                ' it, e.g. 12345678 becomes "1234-56-78".
                .Cells(i, 2).Value = Format(myVal(Trim(nRow!f0803_tymd & "")), "0000-00-00")
                .Cells(i, 3).Value = Trim(nRow!f0803_chilyun & "")
                .Cells(i, 4).Value = Trim(nRow!f0803_yeonno & "")
                .Cells(i, 5).Value = Trim(nRow!f0803_jilyun & "")
                .Cells(i, 6).Value = Trim(nRow!f0804_milyun & "")
                .Cells(i, 7).Value = Trim(nRow!f0803_suname & "")
                .Cells(i, 8).Value = Trim(nRow!f0804_gyobu & "")
                .Cells(i, 9).Value = Trim(nRow!f0804_julno & "")
                .Cells(i, 10).Value = YjaStr
                .Cells(i, 11).Value = ysMyungSeek(YjaStr)
                ' Shows the reason code followed by a space and the description that SayuSeek
                ' returns for it.
                .Cells(i, 12).Value = Trim(SayuStr) & " " & SayuSeek("0", "D", SayuStr, "")
                ' "#,##0.00##" keeps two to four decimals, e.g. 1234.5 shows as "1,234.50"; "##0"
                ' below rounds to a whole number.
                .Cells(i, 13).Value = Format(nRow!f0804_htoyak, "#,##0.00##")
                .Cells(i, 14).Value = Format(nRow!f0804_ilto, "#,##0.00")
                .Cells(i, 15).Value = Format(nRow!f0804_chongto, "##0")
                ' With "#,###" a zero amount formats as an empty string rather than "0".
                .Cells(i, 16).Value = Format(nRow!f0804_addkumak, "#,###")
                .Cells(i, 17).Value = Trim(nRow!f0804_phamkiho & "")
                .Cells(i, 18).Value = Trim(nRow!f0804_phammyung & "")
                .Cells(i, 19).Value = Trim(nRow!f0804_phamjupsuno & "")
                .Cells(i, 20).Value = Trim(nRow!f0804_phamjupsuyear & "")
                .Cells(i, 21).Value = Trim(nRow!f0804_phammilyun & "")
                ' A blank remark is written as a single space instead of an empty string.
                .Cells(i, 22).Value = IIf(Trim(nRow!f0804_bigo & "") <> "", Trim(nRow!f0804_bigo & ""), Space(1))
                i += 1
                ' The counter is incremented before BarValue, so the last row reports MaxR of
                ' MaxR.
                BarValue(i, MaxR, "조회 중...")
            Next

            ' Each row up to the last one with data is made 10% taller than its preferred height,
            ' e.g. a preferred height of 20 becomes 22.
            Dim maxrow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For i = 0 To maxrow Step 1
                .Rows(i).Height = .Rows(i).GetPreferredHeight * 1.1
            Next

        End With

        IDT = Nothing
    End Sub

    ''' <summary>
    ''' TempADD must run first so that test.sstotal holds this month's totals before TempDisplay
    ''' receives sheet 3.
    ''' </summary>
    Private Sub CodeSum(ByVal Ym As String)

        TempADD(Ym)
        frmEDISutakSimsaPrint.TempDisplay(sprJungsan.Sheets(3))

    End Sub


    ''' <summary>
    ''' Merges each f0804 row of month Ym into test.sstotal, using chasu, tymd, jupsuno, chilyun and
    ''' ycode as the key.
    ''' </summary>
    Private Sub TempADD(ByVal Ym As String)

        Dim IDT As DataTable

        Dim ChaSu As String
        Dim JupSuNo As String
        Dim TYmd As String
        Dim Chilyun As String
        Dim YCode As String

        Dim YMyung As String

        Dim Ilto As Single
        Dim AddKumak As Double

        Dim HangMok_1 As String = ""
        Dim HangMok_2 As String = ""

        ' This runs before the empty check, so it happens even when the month has no rows.
        frmEDISutakSimsaPrint.TempTableCreate()

        Dim SQL As String = " SELECT f0804_jchasu, f0804_jupsuno, f0804_tymd, f0804_chilyun, f0804_ycode, " _
                          + " f0804_ilto, f0804_addkumak FROM f0804 "

        SQL += vbLf + " WHERE LEFT(f0804_tymd, 6) = '" & SqlEsc(Ym) & "' "
        SQL += vbLf + " ORDER BY f0804_jupsuno ASC, f0804_chilyun ASC, f0804_ycode "

        IDT = My_SELECT(myCon, SQL, WSREC.DBDir)
        If IDT.Rows.Count = 0 Then
            IDT = Nothing
            Exit Sub
        End If

        Dim maxR As Integer = IDT.Rows.Count
        Dim i As Integer

        For Each nRow As DataRow In IDT.Rows

            ChaSu = Trim(nRow!f0804_jchasu & "")
            JupSuNo = Trim(nRow!f0804_jupsuno & "")
            TYmd = Trim(nRow!f0804_tymd & "")
            Chilyun = Trim(nRow!f0804_chilyun & "")
            YCode = Trim(nRow!f0804_ycode & "")

            YMyung = ysMyungSeek(YCode)
            ' CSng and CDbl raise an exception when ilto or addkumak is DBNull.
            Ilto = CSng(nRow!f0804_ilto)
            AddKumak = CDbl(nRow!f0804_addkumak)

            ' A newly inserted row receives whatever HangMok_1 and HangMok_2 hold after this call.
            frmEDISutakSimsaPrint.gmCodeSeek(YCode, HangMok_1, HangMok_2)
            '---------------------------------------------------------------------------------------------
            SQL = " SELECT * FROM test.sstotal "
            SQL += vbLf + " WHERE sst_simsachasu = '" & SqlEsc(ChaSu) & "' "
            SQL += vbLf + " AND sst_tymd = '" & SqlEsc(TYmd) & "' "
            SQL += vbLf + " AND sst_jupsuno = '" & SqlEsc(JupSuNo) & "' "
            SQL += vbLf + " AND sst_chilyun = '" & SqlEsc(Chilyun) & "' "
            SQL += vbLf + " AND sst_ycode = '" & SqlEsc(YCode) & "' "

            ' A new key is inserted with this row's values, and an existing key adds to them. For
            ' example, two rows with the same key and ilto 1.5 and 2.0 store 1.5 first and then
            ' 3.5.
            If My_SELECT(myCon, SQL, WSREC.DBDir).Rows.Count = 0 Then
                ' VALUES is positional, so test.sstotal must have exactly these ten columns in
                ' this order.
                SQL = " REPLACE INTO test.sstotal VALUES ( "
                SQL += vbLf + " '" & SqlEsc(ChaSu) & "', '" & SqlEsc(TYmd) & "', '" & SqlEsc(JupSuNo) & "', '" & SqlEsc(Chilyun) & "', '" & SqlEsc(YCode) & "', "
                SQL += vbLf + " '" & SqlEsc(YMyung) & "', " & Ilto & ", " & AddKumak & ", '" & SqlEsc(HangMok_1) & "', '" & SqlEsc(HangMok_2) & "' ) "
                My_EXECUTE(myCon, SQL, WSREC.DBDir)
            Else
                ' Only sst_ilto and sst_jokumak accumulate; the name and item columns keep the
                ' values from the first insert.
                SQL = " UPDATE test.sstotal SET "
                SQL += vbLf + " sst_ilto = sst_ilto + " & Ilto & ", "
                SQL += vbLf + " sst_jokumak = sst_jokumak + " & AddKumak & " "
                SQL += vbLf + " WHERE sst_simsachasu = '" & SqlEsc(ChaSu) & "' "
                SQL += vbLf + " AND sst_tymd = '" & SqlEsc(TYmd) & "' "
                SQL += vbLf + " AND sst_jupsuno = '" & SqlEsc(JupSuNo) & "' "
                SQL += vbLf + " AND sst_chilyun = '" & SqlEsc(Chilyun) & "' "
                SQL += vbLf + " AND sst_ycode = '" & SqlEsc(YCode) & "' "

                My_EXECUTE(myCon, SQL, WSREC.DBDir)
            End If

            i += 1
            ' Progress counts source rows, not distinct keys.
            BarValue(i, maxR, "TempTable데이터 생성 중...")

        Next

        IDT = Nothing

    End Sub


    ''' <summary>
    ''' Fills sheet 4 the way CodeList fills sheet 2, but from f0805. It adds f0805_dup as the final
    ''' sort key, shows the reason code without a description, and shows f0805_kumak instead of
    ''' addkumak.
    ''' </summary>
    Private Sub F0805List(ByVal Ym As String)

        Dim IDT As DataTable

        Dim SQL As String = " SELECT * FROM f0803, f0805 "

        SQL += vbLf + " WHERE f0803_jchasu = f0805_jchasu "
        SQL += vbLf + " AND f0803_tymd = f0805_tymd "
        SQL += vbLf + " AND f0803_jupsuno = f0805_jupsuno "
        SQL += vbLf + " AND f0803_chilyun = f0805_chilyun "
        SQL += vbLf + " AND f0803_yeonno = f0805_yeonno "
        SQL += vbLf + " AND f0803_jilyun = f0805_jilyun "
        SQL += vbLf + " AND f0803_milyun = f0805_milyun "
        SQL += vbLf + " AND LEFT(f0805_tymd, 6) = '" & SqlEsc(Ym) & "' "
        SQL += vbLf + " ORDER BY f0805_jupsuno ASC, f0805_chilyun ASC, f0805_yeonno ASC, f0805_jilyun ASC, " _
                    + " f0805_milyun ASC, f0805_gyobu ASC, f0805_julno ASC, f0805_dup ASC "
        '---------------------------------------------------------------------------------
        IDT = My_SELECT(myCon, SQL, WSREC.DBDir)
        If IDT.Rows.Count = 0 Then
            IDT = Nothing
            Exit Sub
        End If

        Dim i As Integer
        With sprJungsan.Sheets(4)
            Dim MaxR As Integer

            MaxR = IDT.Rows.Count
            .RowCount = MaxR

            For Each nRow As DataRow In IDT.Rows

                ' YCODE has no local declaration here, so this assignment writes a variable at
                ' class or module scope rather than a local.
                YCODE = Trim(nRow!f0805_ycode & "")

                .Cells(i, 0).Value = Trim(nRow!f0803_jchasu & "")
                .Cells(i, 1).Value = Trim(nRow!f0803_jupsuno & "")
                .Cells(i, 2).Value = Format(myVal(Trim(nRow!f0803_tymd & "")), "0000-00-00")
                .Cells(i, 3).Value = Trim(nRow!f0803_chilyun & "")
                .Cells(i, 4).Value = Trim(nRow!f0803_yeonno & "")
                .Cells(i, 5).Value = Trim(nRow!f0803_jilyun & "")
                .Cells(i, 6).Value = Trim(nRow!f0805_milyun & "")
                .Cells(i, 7).Value = Trim(nRow!f0803_suname & "")
                .Cells(i, 8).Value = Trim(nRow!f0805_gyobu & "")
                .Cells(i, 9).Value = Trim(nRow!f0805_julno & "")
                .Cells(i, 10).Value = Trim(nRow!f0805_sayu & "")
                .Cells(i, 11).Value = YCODE
                .Cells(i, 12).Value = ysMyungSeek(YCODE)
                ' These formats differ from CodeList: htoyak shows one to four decimals, ilto one
                ' or two, and chongto gets thousands separators with zero shown as empty.
                .Cells(i, 13).Value = Format(nRow!f0805_htoyak, "#,##0.0###")
                .Cells(i, 14).Value = Format(nRow!f0805_ilto, "#,##0.0#")
                .Cells(i, 15).Value = Format(nRow!f0805_chongto, "#,###")
                .Cells(i, 16).Value = Format(nRow!f0805_kumak, "#,###")
                .Cells(i, 17).Value = Trim(nRow!f0805_phamkiho & "")
                .Cells(i, 18).Value = Trim(nRow!f0805_phammyung & "")
                .Cells(i, 19).Value = Trim(nRow!f0805_phamjupsuno & "")
                .Cells(i, 20).Value = Trim(nRow!f0805_phamjupsuyear & "")
                .Cells(i, 21).Value = Trim(nRow!f0805_phammilyun & "")
                .Cells(i, 22).Value = IIf(Trim(nRow!f0805_bigo & "") <> "", Trim(nRow!f0805_bigo & ""), Space(1))
                i += 1
                BarValue(i, MaxR, "조회 중...")
            Next

            Dim maxrow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For i = 0 To maxrow Step 1
                .Rows(i).Height = .Rows(i).GetPreferredHeight * 1.1
            Next
        End With

        IDT = Nothing
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the three header labels and empties sheets 0 to 4, so the spread must have at least
    ''' five sheets.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        lblJChasu.Text = ""
        lblTYmd.Text = ""
        lblYoyangKiho.Text = ""

        For i As Integer = 0 To 4
            sprJungsan.Sheets(i).RowCount = 0
        Next
    End Sub


    ''' <summary>
    ''' Handles both btnPrint and btnExcel and tells them apart below by the sender's Name.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click, btnExcel.Click
        If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If

        ' Only the active sheet is checked, and only that sheet is printed or saved.
        If sprJungsan.ActiveSheet.RowCount = 0 Then
            Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim WPreTitle As String = "원외처방 약제비(추가) 심사결과 출력(" & pGubunStr & ")"
        ' sender is typed Object, and reading .Name is a late-bound call that Option Strict Off
        ' permits.
        Dim nBtnName As Object = sender.Name
        If nBtnName = btnPrint.Name Then
            frmEDISutakSimsaPrint.SpreadEDIPrint(sprJungsan, sprJungsan.ActiveSheetIndex, WPreTitle)
        ElseIf nBtnName = btnExcel.Name Then
            ' The Excel title adds the first four characters of pYm followed by 년 and characters
            ' five and six followed by 월.
            WPreTitle += " " & Strings.Left(pYm, 4) & "년 " & Mid(pYm, 5, 2) & "월"
            '[CSP-7782] 일단, 원본 데이터만 출력하도록 처리한다.
            SaveExcel(WPreTitle, sprJungsan, True)
        End If

    End Sub

End Class
