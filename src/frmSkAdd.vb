Imports cspModCommon
Imports cspModComSpread
Imports cspModels

''' <summary>
''' Dialog for editing the diagnosis list of one stay. The caller fills the public fields and the
''' Skgo array, then calls skDisplay. The user builds rows in sprSKAdd from past history (sprHistory
''' sheet 0) or from the code master (sheet 1). btnSave_Click rewrites the js and dd tables and
''' reports the outcome through skChanged.
''' </summary>
Public Class frmSkAdd

    ''' <summary>
    ''' Record that picks the data set. dbYh = "H" switches to the H-side history table and
    ''' databases; dbJDbName names the database that the js tables live in.
    ''' </summary>
    Public deR As DBEntri
    ''' <summary>
    ''' Name of the diagnosis master table that skLoad searches.
    ''' </summary>
    Public skTbl As String
    Public MainForm As Object
    '입원일
    Public Firstymd As String
    '퇴원일
    Public Lastymd As String
    ''' <summary>
    ''' Default license kind, written by spreadInsertRow whenever a row's own docKind is blank.
    ''' </summary>
    Public docKind As String
    ''' <summary>
    ''' Default license number, written by spreadInsertRow whenever a row's own docMeonheo is blank.
    ''' </summary>
    Public docMeonheo As String
    ''' <summary>
    ''' Outcome flag for the caller: set True only after a completed save, set False when the dialog
    ''' is closed with btnExit.
    ''' </summary>
    Public skChanged As Boolean
    Public Result As String
    ''' <summary>
    ''' Value read from the dd table for the first existing diagnosis date in skDisplay.
    ''' btnSave_Click uses it when a date has no dd row of its own.
    ''' </summary>
    Private Jinchal As String
    Private Kwamok As String
    ''' <summary>
    ''' History table name, resolved once in skDisplay and reused by every dd read, delete and
    ''' insert.
    ''' </summary>
    Private DdTable As String
    ''' <summary>
    ''' Stays False until Load finishes, so that tab-change events raised during form setup do not
    ''' load data early.
    ''' </summary>
    Private FormLoadChk As Boolean
    ''' <summary>
    ''' Earliest start date among the incoming Skgo rows, found by SkCheck. Falls back to Firstymd
    ''' when every start date is blank.
    ''' </summary>
    Private Fymd As String
    ''' <summary>
    ''' Two-character index from reIbwonIndexSeek. Only a leading "1" makes spreadReadRow mark rows
    ''' whose start date equals gData.Ibymd. The default "00" never does, and it is only recomputed
    ''' when Weibgu is "1".
    ''' </summary>
    Private reInIndex As String = "00"
    ''' <summary>
    ''' Patient key fields (Saup, Weibgu, Chart, Yuhyung) that every query in this form filters on.
    ''' </summary>
    Public gData As GumData

    ''' <summary>
    ''' Returns dd_jinchal from the row with the highest dd_dup for this patient and date, or ""
    ''' when there is none. The local DataTable named deR hides the form's deR field within this
    ''' function.
    ''' </summary>
    Private Function ddJinchalSeek(ByVal DdTable As String, ByVal Ymd As String) As String
        Dim strSQL As String

        strSQL = " SELECT dd_jinchal FROM " & DdTable & " "
        strSQL = strSQL & vbCrLf & " WHERE dd_saup = '" & gData.Saup & "' "
        strSQL = strSQL & vbCrLf & " AND dd_weibgu = '" & gData.Weibgu & "' "
        strSQL = strSQL & vbCrLf & " AND dd_chart = '" & gData.Chart & "' "
        strSQL = strSQL & vbCrLf & " AND dd_yuhyung = '" & gData.Yuhyung & "' "
        strSQL = strSQL & vbCrLf & " AND dd_ymd = '" & Ymd & "' "
        strSQL = strSQL & vbCrLf & " ORDER BY dd_dup DESC "

        Dim deR As DataTable = My_SELECT(myCon, strSQL)
        If deR.Rows.Count = 0 Then
            ddJinchalSeek = ""
        Else
            ddJinchalSeek = Trim(deR.Select()(0)("dd_jinchal") & "")
        End If

        deR = Nothing
    End Function

    ''' <summary>
    ''' Entry point the caller uses after setting deR, Firstymd, Lastymd, gData and Skgo. It
    ''' resolves the history table, sets the default history range, shows the history sheet, fills
    ''' both grids and caches Jinchal and Kwamok. Skgo must have at least one element, because
    ''' Skgo(0) is read at the end.
    ''' </summary>
    Public Sub skDisplay()
        DdTable = HistoryTableNameSeek(gData.Chart, (UCase(deR.dbYh) = "H"))

        ' Val drops any non-digits' effect and returns the yyyyMMdd number. The "0000-00-00" mask
        ' inserts dashes after the fourth and sixth digits, and the resulting text is converted
        ' implicitly to a Date.
        Dim dtpJakDate As Date = Format((Val(Firstymd)), "0000-00-00")
        '개시일자 = 내원일 - 12개월
        Dim symd As Date = dtpJakDate.AddMonths(-12)

        dtpSymd.Value = symd
        dtpEymd.Value = Format((Val(Lastymd)), "0000-00-00")

        With sprHistory
            .Sheets(0).Visible = True
            .Sheets(1).Visible = False
            .ActiveSheetIndex = 0
        End With

        ' The toggle is shown when the H side is enabled and either not in local mode, or in local
        ' mode with Setup18 set to Y. Its caption names the side opposite to the current deR.dbYh,
        ' because checking it makes History read that other side.
        If WSREC.HanbangYn Then
            If WSREC.HanLocalYn Then
                If UCase(WSREC.Setup18) = "Y" Then
                    chkYangHan.Visible = True
                End If
            Else
                chkYangHan.Visible = True
            End If

            chkYangHan.Text = If(UCase(deR.dbYh) = "H", "양방", "한방")
        End If

        pnlHistory.Visible = True
        pnlCode.Visible = False

        ' History must fill the left grid before SkCheck loads the current rows. Jinchal is looked
        ' up only after that, from the first Skgo start date.
        Call History()
        Call SkCheck()

        Jinchal = ddJinchalSeek(DdTable, Skgo(0).Gymd)
        Kwamok = KwamokSeek(myCon, Jinchal, Skgo(0).Gymd)
    End Sub
    ''' <summary>
    ''' Builds a Skgogo from one sprSKAdd row. Dots are stripped from the code and dashes from the
    ''' date, so the date is compact yyyyMMdd. The combo-backed columns keep only their leading key
    ''' characters: 1 for result, injury and main flag, 4 for the special code. A row starting on
    ''' gData.Ibymd is flagged reIn = "1" when reInIndex begins with "1".
    ''' </summary>
    Private Function spreadReadRow(ByVal Row As Integer) As Skgogo
        spreadReadRow = New Skgogo
        With sprSKAdd.Sheets(0)
            spreadReadRow.Initialize()
            '코드
            spreadReadRow.Code = Replace(.Cells(Row, .Columns("상병코드").Index).Text, ".", "")
            '명칭
            spreadReadRow.Myung = Trim(.Cells(Row, .Columns("상병명칭").Index).Text)
            '좌우부위
            spreadReadRow.Part = Trim(.Cells(Row, .Columns("P").Index).Text)
            '과목
            spreadReadRow.Kwamok = .Cells(Row, .Columns("과목").Index).Value
            '개시일
            spreadReadRow.Gymd = Replace(.Cells(Row, .Columns("개시일").Index).Text, "-", "")
            '결과
            spreadReadRow.Gyul = Mid(.Cells(Row, .Columns("결과").Index).Text, 1, 1)
            '상해
            spreadReadRow.Sang = Mid(.Cells(Row, .Columns("상해외인").Index).Text, 1, 1)
            '특정
            spreadReadRow.Tki = Mid(.Cells(Row, .Columns("특정기호").Index).Text, 1, 4)
            '주상병
            spreadReadRow.skGubun = Mid(.Cells(Row, .Columns("주상병").Index).Text, 1, 1)
            '면허
            spreadReadRow.docKind = Mid(.Cells(Row, .Columns("면허종류").Index).Text, 1, 1)
            '면허
            spreadReadRow.docMeonheo = Trim(.Cells(Row, .Columns("면허번호").Index).Text)
            '진료실
            spreadReadRow.Jinchal = Trim(.Cells(Row, .Columns("진찰실").Index).Text)

            If Strings.Left(Trim(reInIndex), 1) = "1" Then
                If Trim(gData.Ibymd) = Trim(spreadReadRow.Gymd) Then
                    spreadReadRow.reIn = "1"
                End If
            End If
        End With
    End Function
    ''' <summary>
    ''' Writes a Skgogo into a sprSKAdd row, column by column. A blank license kind or number is
    ''' replaced by the form defaults docKind and docMeonheo.
    ''' </summary>
    Private Sub spreadInsertRow(ByVal Row As Integer, ByVal skR As Skgogo)
        With sprSKAdd.Sheets(0)
            '코드
            .Cells(Row, .Columns("상병코드").Index).Value = skR.Code
            '명칭
            .Cells(Row, .Columns("상병명칭").Index).Value = skR.Myung
            '좌우부위
            .Cells(Row, .Columns("P").Index).Value = skR.Part
            '과목
            .Cells(Row, .Columns("과목").Index).Value = skR.Kwamok
            '개시일
            .Cells(Row, .Columns("개시일").Index).Value = skR.Gymd
            '결과
            .Cells(Row, .Columns("결과").Index).Value = skR.Gyul
            '상해
            .Cells(Row, .Columns("상해외인").Index).Value = skR.Sang
            '특정
            .Cells(Row, .Columns("특정기호").Index).Value = skR.Tki
            '주상병
            .Cells(Row, .Columns("주상병").Index).Value = skR.skGubun
            '면허
            .Cells(Row, .Columns("면허종류").Index).Value = If(Trim(skR.docKind) = "", docKind, skR.docKind)
            '면허
            .Cells(Row, .Columns("면허번호").Index).Value = If(Trim(skR.docMeonheo) = "", docMeonheo, skR.docMeonheo)
        End With
    End Sub

    ''' <summary>
    ''' Moves the active row to the top. Row 0 is the one btnSave_Click treats as the main
    ''' diagnosis, so the moved row takes over row 0's license kind and number. The former top row
    ''' shifts to row 1. Nothing happens when the active row is already row 0 or has no code.
    ''' </summary>
    Private Sub mnuFirstsk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFirstsk.Click
        Dim skRip As Skgogo
        Dim sk1 As Skgogo
        With sprSKAdd.Sheets(0)
            Dim Row As Integer = .ActiveRowIndex
            If Row = 0 Then
                Exit Sub
            End If
            sk1 = spreadReadRow(0)
            skRip = spreadReadRow(Row)
            '면허종류, 면허번호는 그대로 둔다.
            If Trim(skRip.Code) <> "" Then
                skRip.docKind = sk1.docKind
                skRip.docMeonheo = sk1.docMeonheo
                ' The old row is removed before the new row 0 is added, so ActiveRowIndex still
                ' refers to the row that was read.
                .Rows(.ActiveRowIndex).Remove()
                .Rows(0).Add()
                Call spreadInsertRow(0, skRip)

            End If
        End With
    End Sub

    Private Sub mnuDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDel.Click
        With sprSKAdd.Sheets(0)
            .Rows(.ActiveRowIndex).Remove()
        End With
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        skChanged = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Highest js_dup for this patient on one date in the given monthly js table, or 0 when none
    ''' exists. It queries the database in Me.deR.dbJDbName; Me is needed because the local
    ''' DataTable shares the name deR.
    ''' </summary>
    Private Function jsDupSeek(ByVal jsTbl As String, ByVal Ymd As String) As Long
        Dim strSQL As String
        strSQL = " SELECT js_dup FROM " & jsTbl & " "
        strSQL = strSQL & vbCrLf & " WHERE js_saup = '" & gData.Saup & "' "
        strSQL = strSQL & vbCrLf & " AND js_weibgu = '" & gData.Weibgu & "' "
        strSQL = strSQL & vbCrLf & " AND js_chart = '" & gData.Chart & "' "
        strSQL = strSQL & vbCrLf & " AND js_yuhyung = '" & gData.Yuhyung & "'     "
        strSQL = strSQL & vbCrLf & " AND js_ymd = '" & SqlText(Ymd) & "' "
        strSQL = strSQL & vbCrLf & " ORDER BY js_dup DESC "

        Dim deR As DataTable = My_SELECT(myCon, strSQL, Me.deR.dbJDbName)
        If deR.Rows.Count = 0 Then
            jsDupSeek = 0
        Else
            jsDupSeek = deR.Select()(0)("js_dup")
        End If

        deR = Nothing
    End Function

    ''' <summary>
    ''' Returns through ByRef parameters the dd_jinchal, dd_dup and dd_chojae of the highest-dup dd
    ''' row for the date. When there is no row, the results are "" / "1" / 0, so the first inserted
    ''' row gets dup 1.
    ''' </summary>
    Private Sub ddSeek(ByVal DdTable As String, ByVal Ymd As String, _
                       ByRef ddJinchal As String, ByRef ddChojae As String, ByRef ddDup As Long)
        Dim strSQL As String
        strSQL = " SELECT dd_jinchal, dd_dup, dd_chojae FROM " & DdTable & " "
        strSQL = strSQL & vbCrLf & " WHERE dd_saup = '" & gData.Saup & "' "
        strSQL = strSQL & vbCrLf & " AND dd_weibgu = '" & gData.Weibgu & "' "
        strSQL = strSQL & vbCrLf & " AND dd_chart = '" & gData.Chart & "' "
        strSQL = strSQL & vbCrLf & " AND dd_yuhyung = '" & gData.Yuhyung & "' "
        strSQL = strSQL & vbCrLf & " AND dd_ymd = '" & SqlText(Ymd) & "' "
        strSQL = strSQL & vbCrLf & " ORDER BY dd_dup DESC "

        Dim deR As DataTable = My_SELECT(myCon, strSQL, "")
        If deR.Rows.Count = 0 Then
            ddJinchal = ""
            ddChojae = "1"
            ddDup = 0
        Else
            With deR.Select()(0)
                ddJinchal = Trim(.Item("dd_jinchal") & "")
                ddDup = .Item("dd_dup")
                ddChojae = Trim(.Item("dd_chojae") & "")
            End With
        End If
        deR = Nothing
    End Sub

    ''' <summary>
    ''' Escapes text for a single-quoted MySQL literal: each backslash is doubled, then each quote
    ''' is doubled, so O'K becomes O''K. Concatenating with "" turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Replace(Value & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Validates every coded row, sorts the rows by start date, deletes the js/dd rows of the
    ''' diagnoses the form was opened with (Skgo), and writes the grid rows back. If any row fails
    ''' validation, a message is shown and nothing is deleted or written.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim strSQL As String
        Dim skRip As Skgogo
        Dim Sks() As Skgogo

        Dim ddJinchal As String = ""
        Dim ddChojae As String = ""

        Dim ddDup As Long
        Dim jsDup As Long
        Dim jj As Long

        Dim i As Integer, j As Long

        Dim Row As Integer = 0

        Dim oldymd As String = ""
        Dim jsTbl As String = ""
        Dim jinryoMonth As String

        Sks = New Skgogo(0) {}
        With sprSKAdd.Sheets(0)

            ' GetLastNonEmptyRow returns -1 for an empty sheet. In that case the whole save is
            ' skipped and the dialog stays open.
            Dim lastRows As Integer = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            If lastRows >= 0 Then
                For Row = 0 To lastRows
                    skRip = spreadReadRow(Row)
                    If Trim(skRip.Code) <> "" Then
                        ' Ordinal string comparison: a blank subject, or "00", sorts below "01"
                        ' and is rejected.
                        If Trim(skRip.Kwamok) < "01" Then
                            Msg(Row + 1 & " 줄의 과목을 확인하세요.!!")
                            Exit Sub
                        End If
                        If Not IsDate(Format(Val(skRip.Gymd), "0000-00-00")) Then
                            Msg(Row + 1 & " 줄의 개시일자가 잘 못 되었습니다.!!")
                            Exit Sub
                        End If

                        ' Start dates are yyyyMMdd strings, so the lexical comparison against
                        ' Firstymd and Lastymd is also a chronological check of the stay range.
                        If Trim(skRip.Gymd) < Trim(Firstymd) Or Trim(skRip.Gymd) > Trim(Lastymd) Then
                            Msg(Row + 1 & " 줄의 개시일자가 잘 못 되었습니다.!!")
                            Exit Sub
                        End If

                        ' Only sheet row 0 becomes the main diagnosis (skGubun "1"), and it alone
                        ' keeps its license. From the cutoff start date in the literal onward, it
                        ' must carry a license number. Every other row has its license cleared and
                        ' defaults to skGubun "2" unless it already has a value.
                        If Row = 0 Then
                            If Trim(skRip.Gymd) >= "20130701" And Trim(skRip.docMeonheo) = "" Then
                                Msg("주 상병은 면허번호를 입력하셔야 합니다.!!")
                                Exit Sub
                            End If
                            skRip.skGubun = "1"
                        Else
                            skRip.docKind = ""
                            skRip.docMeonheo = ""
                            If Trim(skRip.skGubun) = "" Then
                                skRip.skGubun = "2"
                            End If
                        End If
                        ' Rows without a code are skipped, so Sks holds only the coded rows,
                        ' packed from index 0.
                        ReDim Preserve Sks(i)
                        Sks(i) = skRip
                        i = i + 1
                    End If
                Next


                ' Exchange sort on the yyyyMMdd start date, ascending. Rows that share a date end
                ' up adjacent, which lets the write loop below look up the js table and dup once
                ' per date. The main diagnosis does not necessarily stay first.
                jj = UBound(Sks)
                For i = 0 To jj
                    For j = i + 1 To jj
                        If Sks(i).Gymd > Sks(j).Gymd Then
                            skRip = Sks(i)
                            Sks(i) = Sks(j)
                            Sks(j) = skRip
                        End If
                    Next
                Next


                '먼저 화면한 내용을 삭제한다.
                For i = 0 To UBound(Skgo)
                    ' With both Setup4 and JungmyungPrt set to Y, the cjs monthly tables are used
                    ' and dd is left untouched. Otherwise the js monthly tables are used and the
                    ' matching dd rows with gubun 'C' are deleted as well. The table suffix is the
                    ' first six characters, yyyyMM, of the start date.
                    With Skgo(i)
                        If UCase(WSREC.Setup4) = "Y" And UCase(WSREC.JungmyungPrt) = "Y" Then
                            jsTbl = "cjs" + Mid(.Gymd, 1, 6)
                            jinryoMonth = If(UCase(deR.dbYh) = "Y", "hchung", "chung")
                        Else
                            jsTbl = "js" + Mid(.Gymd, 1, 6)
                            jinryoMonth = If(UCase(deR.dbYh) = "Y", "hjinryo", "jinryo")
                        End If
                        ' Deletes run only when the monthly table exists in the chosen database. A
                        ' diagnosis whose month table is missing is skipped.
                        If TableExist(myCon, jinryoMonth, deR.dbJDbName, jsTbl) Then
                            strSQL = " DELETE FROM " & jsTbl & " "
                            strSQL = strSQL & vbCrLf & " WHERE js_saup = '" & gData.Saup & "' "
                            strSQL = strSQL & vbCrLf & " AND js_weibgu = '" & gData.Weibgu & "' "
                            strSQL = strSQL & vbCrLf & " AND js_chart = '" & gData.Chart & "' "
                            strSQL = strSQL & vbCrLf & " AND js_yuhyung = '" & gData.Yuhyung & "' "
                            strSQL = strSQL & vbCrLf & " AND js_ymd = '" & SqlText(.Gymd) & "' "
                            strSQL = strSQL & vbCrLf & " AND js_skcode = '" & SqlText(.Code) & "' "

                            My_EXECUTE(myCon, strSQL, deR.dbJDbName)

                            If Not (UCase(WSREC.Setup4) = "Y" And UCase(WSREC.JungmyungPrt) = "Y") Then
                                strSQL = " DELETE  FROM " & DdTable & " "
                                strSQL = strSQL & vbCrLf & " WHERE dd_saup = '" & gData.Saup & "' "
                                strSQL = strSQL & vbCrLf & " AND dd_weibgu = '" & gData.Weibgu & "' "
                                strSQL = strSQL & vbCrLf & " AND dd_chart = '" & gData.Chart & "' "
                                strSQL = strSQL & vbCrLf & " AND dd_yuhyung = '" & gData.Yuhyung & "' "
                                strSQL = strSQL & vbCrLf & " AND dd_ymd = '" & SqlText(.Gymd) & "' "
                                strSQL = strSQL & vbCrLf & " AND dd_gubun = 'C' "
                                strSQL = strSQL & vbCrLf & " AND dd_code = '" & SqlText(.Code) & "' "

                                My_EXECUTE(myCon, strSQL, WSREC.DBDir)
                            End If
                        End If
                    End With
                Next

                For Row = 0 To UBound(Sks)
                    With Sks(Row)
                        ' jsTbl and jsDup are refreshed only when the date changes. For example,
                        ' if the existing max js_dup is 2, three rows on the same date are written
                        ' as 3, 4 and 5.
                        If Trim(oldymd) <> Trim(.Gymd) Then
                            If UCase(WSREC.Setup4) = "Y" And UCase(WSREC.JungmyungPrt) = "Y" Then
                                jsTbl = "cjs" + Mid(.Gymd, 1, 6)
                                jinryoMonth = "chung"
                            Else
                                jsTbl = "js" + Mid(.Gymd, 1, 6)
                                jinryoMonth = "jinryo"
                            End If

                            ' The Boolean result is ignored here, unlike in the delete loop, where
                            ' it gates the statements.
                            TableExist(myCon, jinryoMonth, deR.dbJDbName, jsTbl, True)
                            jsDup = jsDupSeek(jsTbl, .Gymd)
                            oldymd = Trim(.Gymd)
                        End If
                        ' dd is re-read for every row, so each insert sees the dup written by the
                        ' previous row of the same date. When the date has no dd_jinchal, the
                        ' form's Jinchal is used.
                        Call ddSeek(DdTable, .Gymd, ddJinchal, ddChojae, ddDup)
                        If Trim(ddJinchal) = "" Then
                            ddJinchal = Jinchal
                        End If

                        jsDup += 1
                        ' REPLACE INTO overwrites any row with the same unique key instead of
                        ' failing. js_dd takes characters 7-8 of the date, i.e. the day, and
                        ' js_etc1 stores skGubun. js_etc4 holds the name, and js_indate holds the
                        ' current time formatted by MySQL.
                        strSQL = " REPLACE INTO " & jsTbl & " "
                        strSQL = strSQL & vbCrLf & " ( js_saup, js_weibgu, js_chart, js_yuhyung, js_jinchal, js_dd, js_ymd, js_dup, js_skcode, js_kwamok, js_symd, js_sanghae, js_specialcode, js_result, js_username, "
                        strSQL = strSQL & vbCrLf & " js_part, js_etc1, js_etc2, js_etc3, js_dockind, js_docmeonheo, js_etc4, js_etc5, js_indate, js_etc6 ) "
                        strSQL = strSQL & vbCrLf & " VALUES ("
                        strSQL = strSQL & vbCrLf & " '" & gData.Saup & "', '" & gData.Weibgu & "', '" & gData.Chart & "', '" & gData.Yuhyung & "', '" & SqlText(ddJinchal) & "', '" & SqlText(Mid(.Gymd, 7, 2)) & "', '" & SqlText(.Gymd) & "', "
                        strSQL = strSQL & vbCrLf & " " & jsDup & ", '" & SqlText(.Code) & "', '" & SqlText(.Kwamok) & "', '" & SqlText(.Gymd) & "', '" & SqlText(.Sang) & "', '" & SqlText(.Tki) & "', '" & SqlText(.Gyul) & "', '" & SqlText(cUsrR.ID) & "', "
                        strSQL = strSQL & vbCrLf & " '" & SqlText(.Part) & "', '" & SqlText(.skGubun) & "', '', '', '" & SqlText(.docKind) & "', '" & SqlText(.docMeonheo) & "', '" & SqlText(.Myung) & "', '', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '" & SqlText(.reIn) & "' ) "
                        My_EXECUTE(myCon, strSQL, deR.dbJDbName)

                        If Not (UCase(WSREC.Setup4) = "Y" And UCase(WSREC.JungmyungPrt) = "Y") Then
                            ddDup = ddDup + 1
                            strSQL = " REPLACE  INTO " & DdTable & " "
                            strSQL = strSQL & vbCrLf & " ( dd_saup, dd_weibgu, dd_chart, dd_yuhyung, dd_jinchal, dd_ymd, dd_dup, dd_chojae, dd_gubun, dd_code, dd_myung, dd_ilto, dd_haesu, dd_chongto, dd_yongbup, "
                            strSQL = strSQL & vbCrLf & " dd_gupyeo, dd_yewe, dd_gyobu, dd_username ) "
                            strSQL = strSQL & vbCrLf & " VALUES ( "
                            strSQL = strSQL & vbCrLf & " '" & gData.Saup & "', '" & gData.Weibgu & "', '" & gData.Chart & "', '" & gData.Yuhyung & "', '" & SqlText(ddJinchal) & "', '" & SqlText(.Gymd) & "', '" & ddDup & "', "
                            ' For an 8-character date, Mid(.Gymd, Length - 1, 2) starts at
                            ' position 7, so dd_haesu also receives the day. dd_ilto receives the
                            ' yyyyMM month.
                            strSQL = strSQL & vbCrLf & " '" & SqlText(ddChojae) & "', 'C' , '" & SqlText(.Code) & "', '" & SqlText(.Myung) & "', '" & SqlText(Mid(.Gymd, 1, 6)) & "', '" & SqlText(Mid(.Gymd, .Gymd.Length - 1, 2)) & "', '" & SqlText(.Kwamok) & "', '" & SqlText(.Gyul) & "', "
                            strSQL = strSQL & vbCrLf & " '', '', '" & SqlText(.Part) & "', '" & SqlText(cUsrR.ID) & "' ) "

                            My_EXECUTE(myCon, strSQL, WSREC.DBDir)
                        End If
                    End With
                Next

                ' Closing only after every statement has run means skChanged is True only on a
                ' full save.
                skChanged = True
                Me.Close()
            End If

        End With
    End Sub

    ''' <summary>
    ''' The re-admission index is computed only for Weibgu "1", using the discharge date from
    ''' teymdSeek. For other values, reInIndex keeps "00" and no row is marked reIn.
    ''' </summary>
    Private Sub frmSkAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SpreadSetCursor(Me)

        sTabSk.SelectedTabIndex = 0

        txtSymd.Text = Format((Val(Firstymd)), "0000-00-00")
        txtEymd.Text = Format((Val(Lastymd)), "0000-00-00")

        If Trim(gData.Weibgu) = "1" Then
            Dim teymd As String = clsCalcModule.teymdSeek(gData.Chart, gData.Ibymd)
            reInIndex = clsCalcModule.reIbwonIndexSeek(gData.Chart, gData.Ibymd, teymd, gData.Chungymd, gData.Teymd, gData.Yuhyung)
        End If

        ' Set last, so that the SelectedTabIndex assignment above does not trigger skLoad through
        ' sTabSk_SelectedTabChanged.
        FormLoadChk = True
    End Sub
    ''' <summary>
    ''' Copies each Skgo entry into sprSKAdd at the same row index and records the lexically
    ''' smallest start date in Fymd. When Skgo is empty (UBound -1), nothing is done.
    ''' </summary>
    Private Sub SkCheck()
        Dim ii As Long, jj As Long
        If UBound(Skgo) >= 0 Then
            Fymd = ""
            With sprSKAdd.Sheets(0)
                jj = UBound(Skgo)
                For ii = 0 To jj
                    spreadInsertRow(ii, Skgo(ii))
                    If Trim(Fymd) = "" Or Trim(Fymd) > Trim(Skgo(ii).Gymd) Then
                        Fymd = Skgo(ii).Gymd
                    End If
                Next
                ' After the loop, ii is one past the last Skgo index, so the cursor lands on the
                ' first empty row, ready for a new entry.
                .SetActiveCell(ii, 0)
            End With

            If Trim(Fymd) = "" Then
                Fymd = Firstymd
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads every js row for the chart between the two yyyyMMdd bounds from one monthly table in
    ''' the given schema. Rows come newest date first, and by ascending dup within a date.
    ''' </summary>
    Private Function getJsListMonth(dbName As String, tbName As String, Symd As String, Eymd As String) As List(Of Jinryo.Js)
        Dim strSQL As String = String.Format(" SELECT * FROM {0}
      WHERE js_chart = '{1}'
      AND js_ymd >= '{2}'
      AND js_ymd <= '{3}'
      ORDER BY js_ymd DESC, js_dup ASC ", tbName, gData.Chart, Symd, Eymd)
        Return DpQuery(Of Jinryo.Js)(myCon, strSQL, Nothing, dbName)
    End Function
    ''' <summary>
    ''' Gathers history across months. information_schema is searched for schemas starting with han
    ''' or jinryo and tables starting with cjs or js. The last six characters of the table name must
    ''' fall between the yyyyMM parts of the bounds: a range from March to May of one year matches
    ''' only the tables for those three months. The tables are then read in descending name order
    ''' and concatenated.
    ''' </summary>
    Private Function getJsList(Symd As String, Eymd As String, Optional tHanbang As Boolean = False) As List(Of Jinryo.Js)

        Dim dbPrefix As String = If(tHanbang, "han", "jinryo")
        Dim tbPrefix As String = If(UCase(Trim(WSREC.Setup4)) = "Y" AndAlso UCase(WSREC.JungmyungPrt) = "Y", "cjs", "js")
        Dim dtJs As DataTable
        Dim sqlString As String
        Dim Js As List(Of Jinryo.Js) = New List(Of Jinryo.Js)()

        sqlString = String.Format(" SELECT table_schema, table_name FROM information_schema.tables 
      WHERE table_schema LIKE '{0}%' 
      AND table_name  LIKE '{1}%' 
      AND RIGHT(table_name , 6) >= '{2}' 
      AND RIGHT(table_name , 6) <= '{3}'
      ORDER BY table_name DESC ", dbPrefix, tbPrefix, Strings.Left(Symd, 6), Strings.Left(Eymd, 6))

        dtJs = My_SELECT(myCon, sqlString)

        ' Returns an empty list rather than Nothing, so History can use Count directly.
        If dtJs.Rows.Count < 1 Then
            dtJs.Dispose() : dtJs = Nothing
            Return Js
        End If
        Dim dbname As String, tbname As String
        For Each Row As DataRow In dtJs.Rows
            dbname = Trim((Row("table_schema") & ""))
            tbname = Trim((Row("table_name") & ""))
            Dim jslist As List(Of Jinryo.Js) = getJsListMonth(dbname, tbname, Symd, Eymd)
            If jslist.Count > 0 Then
                Js.AddRange(jslist)
            End If
        Next
        dtJs.Dispose() : dtJs = Nothing
        Return Js

    End Function
    ''' <summary>
    ''' Refills history sheet 0 from the date pickers. A reversed range shows a message and leaves
    ''' the sheet empty. The H side follows deR.dbYh, and checking the visible toggle swaps to the
    ''' other side.
    ''' </summary>
    Private Sub History()
        Dim tSymd As String
        Dim tEymd As String
        Dim tHanBang As Boolean
        Dim Js As List(Of Jinryo.Js)

        With sprHistory.Sheets(0)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With

        tSymd = Format(dtpSymd.Value, "yyyyMMdd")
        tEymd = Format(dtpEymd.Value, "yyyyMMdd")

        If Trim(tSymd) > Trim(tEymd) Then
            Msg("시작일자가 종료일자보다 큽니다.!!")
            Exit Sub

        End If

        tHanBang = UCase(deR.dbYh) = "H"
        If chkYangHan.Visible = True Then
            If chkYangHan.Checked = True Then
                tHanBang = Not tHanBang
            End If
        End If

        Js = getJsList(tSymd, tEymd, tHanBang)
        Dim Row As Integer = -1
        Dim oldymd As String = ""
        Dim tSkcode As String

        With sprHistory.Sheets(0)
            ' RowCount is set to the list size up front, so each item gets exactly one row.
            .RowCount = Js.Count
            For Each Item As Jinryo.Js In Js
                Application.DoEvents()
                ' Codes are shown with a dot after the third character, for example A1234 becomes
                ' A12.34. Codes of three characters or fewer stay as they are.
                tSkcode = Replace(Trim(Item.Skcode), ".", "")
                If Len(tSkcode) > 3 Then
                    tSkcode = Mid(tSkcode, 1, 3) + "." + Mid(tSkcode, 4)
                End If
                Row += 1
                ' The start date is printed only on the first row of each run of equal dates,
                ' leaving later rows of the same date blank. The 일자 column still carries the raw
                ' date on every row.
                If Trim(oldymd) <> Trim(Item.Ymd) Then
                    CellX(sprHistory.Sheets(0), Row, "개시일자").Value = Format(Val(Item.Ymd), "0000-00-00")
                    oldymd = Trim(Item.Ymd)
                End If
                CellX(sprHistory.Sheets(0), Row, "상병코드").Value = Trim(tSkcode)
                CellX(sprHistory.Sheets(0), Row, "상병명칭").Value = Trim(Item.Etc4)
                CellX(sprHistory.Sheets(0), Row, "P").Value = Trim(Item.Part)
                CellX(sprHistory.Sheets(0), Row, "과목").Value = Trim(Item.Kwamok)
                CellX(sprHistory.Sheets(0), Row, "결과").Value = Trim(Item.Result)
                CellX(sprHistory.Sheets(0), Row, "일자").Value = Trim(Item.Ymd)
            Next
        End With

    End Sub

    ''' <summary>
    ''' Fills code sheet 1 from the master table. Mode "0" lists codes from seekCode onward, and
    ''' mode "1" matches the Korean name anywhere within it. Only versions with sk_ymd on or before
    ''' Firstymd are used, and at most 1000 rows, the same number as the preset RowCount.
    ''' </summary>
    Private Sub skLoad(Optional ByVal seekIndex As String = "0", Optional ByVal seekCode As String = "")
        Dim strSQL As String = ""
        Dim dtSK As DataTable

        Dim Row As Integer = -1
        Dim Code As String
        Dim oldCode As String = ""

        With sprHistory.Sheets(1)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 1000
        End With

        ' Escaping is done once here, before the mode-specific handling. Code mode also drops
        ' dots, so the search matches the dotless codes stored in sk_code.
        seekCode = Replace(Replace(seekCode, "\", "\\"), "'", "''")

        Select Case Trim(seekIndex)
            Case "0"
                strSQL = " SELECT sk_code, sk_kormyung, sk_kwamok FROM " & skTbl & " "
                strSQL = strSQL & vbCrLf & " WHERE sk_ymd <= '" & Firstymd & "' "

                seekCode = Replace(seekCode, ".", "")
                If Trim(seekCode) <> "" Then
                    strSQL = strSQL & vbCrLf & " AND sk_code >= '" & seekCode & "' "
                End If
                ' Newest version first within each code; the oldCode check below then keeps only
                ' that first row per code.
                strSQL = strSQL & vbCrLf & " ORDER BY sk_code ASC, sk_ymd DESC "
            Case "1"
                strSQL = " SELECT sk_code, skn_kormyung AS sk_kormyung, sk_kwamok FROM " & skTbl & " 
          LEFT JOIN sknames ON skn_code = sk_code AND skn_ymd = sk_ymd 
          WHERE sk_ymd <= '" & Firstymd & "' "
                If Trim(seekCode) <> "" Then
                    strSQL = strSQL & vbCrLf & " AND skn_kormyung LIKE '%" & seekCode & "%' "
                End If
                strSQL = strSQL & vbCrLf & " ORDER BY skn_kormyung ASC, sk_code ASC, sk_ymd DESC "
        End Select
        strSQL = strSQL & vbCrLf & " LIMIT 1000 "
        dtSK = My_SELECT(myCon, strSQL)

        If dtSK.Rows.Count <= 0 Then
            Call dtSK.Dispose()
            dtSK = Nothing
            Exit Sub
        End If

        With sprHistory.Sheets(1)
            For Each Item As DataRow In dtSK.Rows
                Code = Replace(Trim(Item("sk_code") & ""), ".", "")
                If Len(Code) > 3 Then
                    Code = Mid(Code, 1, 3) + "." + Mid(Code, 4)
                End If
                ' Duplicates are removed only when equal codes are adjacent in the result order,
                ' and Row advances only for a new code.
                If Trim(oldCode) <> Trim(Code) Then
                    Row += 1
                    .Cells(Row, .Columns("상병코드").Index).Text = Trim(Code)
                    .Cells(Row, .Columns("상병명칭").Index).Text = Trim(Item("sk_kormyung") & "")
                    .Cells(Row, .Columns("과목").Index).Text = Trim(Item("sk_kwamok") & "")
                    oldCode = Trim(Code)
                End If
            Next
        End With

        dtSK.Dispose()
        dtSK = Nothing
    End Sub

    ''' <summary>
    ''' Reads the active row's start date, license kind and license number, and passes them to
    ''' LicenseExchange in a class loaded by reflection. Only when that call returns True are the
    ''' row's cells overwritten with tKind and tMeonheo.
    ''' </summary>
    Private Sub mnuLicenseExchange_Click(sender As Object, e As EventArgs) Handles mnuLicenseExchange.Click
        Dim Row As Integer
        Dim Ymd, kind, meonheo As String

        Dim tMeonheo As String = ""
        Dim tKind As String = ""
        With sprSKAdd.Sheets(0)
            Row = .ActiveRowIndex
            Ymd = Replace(.Cells(Row, .Columns("개시일").Index).Text, "-", "")
            kind = Mid(.Cells(Row, .Columns("면허종류").Index).Text, 1, 1)
            meonheo = Trim(.Cells(Row, .Columns("면허번호").Index).Text)
        End With
        Dim Dll = DllReflection("cspExchange.dll", "ClsExchange")

        If Dll.LicenseExchange(myCon, Ymd, kind, meonheo, tKind, tMeonheo, cUsrR, False) Then
            With sprSKAdd.Sheets(0)
                .Cells(Row, .Columns("면허종류").Index).Text = Trim(tKind)
                .Cells(Row, .Columns("면허번호").Index).Text = Trim(tMeonheo)
            End With
        End If

    End Sub
    ''' <summary>
    ''' Compares the code, with dots removed and case ignored, against the code text in rows 0
    ''' through lastRows - 1. On a match it shows a message and returns True, so that callers skip
    ''' the insert.
    ''' </summary>
    Private Function skExistSeek(ByVal skCode As String) As Boolean
        Dim Row As Long
        Dim lastRows As Long
        skCode = Replace(skCode, ".", "")
        With sprSKAdd.Sheets(0)
            lastRows = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            For Row = 0 To lastRows - 1
                If .Cells(Row, .Columns("상병코드").Index).Text.ToUpper = skCode.ToUpper Then
                    Msg("이미 등록된 코드입니다.")
                    Return True
                End If
            Next
        End With
        Return False
    End Function

    ''' <summary>
    ''' Takes the code from whichever history sheet is active; only history sheet 0 supplies a
    ''' subject. The code is appended after the last non-empty row of sprSKAdd, which is row 0 when
    ''' the grid is empty, because GetLastNonEmptyRow returns -1.
    ''' </summary>
    Private Sub spr_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHistory.CellDoubleClick
        Dim Code As String
        Dim lastRows As Long
        Dim skKwamok As String = ""
        If sprHistory.ActiveSheetIndex = 1 Then
            If e.ColumnHeader = True Then
                Exit Sub
            End If
            With sprHistory.Sheets(1)
                Code = .Cells(e.Row, .Columns("상병코드").Index).Text.ToUpper
                If Trim(Code) = "" Then
                    Exit Sub
                End If
            End With
        Else
            If e.ColumnHeader = True Then
                Exit Sub
            End If
            With sprHistory.Sheets(0)
                Code = .Cells(e.Row, .Columns("상병코드").Index).Text.ToUpper
                If Trim(Code) = "" Then
                    Exit Sub
                End If
                skKwamok = Trim(.Cells(e.Row, .Columns("과목").Index).Text)
            End With
        End If
        If skExistSeek(Code) Then
            Exit Sub
        End If

        With sprSKAdd.Sheets(0)
            lastRows = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            lastRows += 1
            Call skInsert(Code, lastRows, skKwamok, "")
        End With
    End Sub

    Private Sub spr_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHistory.CellClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If sprHistory.ActiveSheetIndex = 0 Then
                Exit Sub
            End If
            If e.ColumnHeader = True Then
                Exit Sub
            End If

        End If
    End Sub

    '화면심사수정 상병추가
    Private Sub sprSKAdd_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprSKAdd.DialogKey
        ' Enter moves through the columns left to right. In column 0 it first checks for and
        ' inserts the typed code, then jumps to column 3; column 6 is uppercased, and column 7
        ' wraps to the next row. Delete in column 0 removes the row. Insert opens a blank row at
        ' the cursor, but only when the current row has a code.
        Dim Skcode As String
        With sprSKAdd.Sheets(0)
            Select Case e.KeyCode
                Case Keys.Enter
                    Select Case .ActiveColumnIndex
                        Case 0
                            Skcode = Trim(.Cells(.ActiveRowIndex, .Columns("상병코드").Index).Text)
                            If Trim(Skcode) = "" Then
                                Exit Sub
                            End If
                            If skExistSeek(Skcode) Then
                                Exit Sub
                            End If
                            If skInsert(Skcode, .ActiveRowIndex, "", "") Then
                                .SetActiveCell(.ActiveRowIndex, 3)
                            End If
                        Case 1
                            .SetActiveCell(.ActiveRowIndex, 2)
                        Case 2
                            .SetActiveCell(.ActiveRowIndex, 3)
                        Case 3
                            .SetActiveCell(.ActiveRowIndex, 4)
                        Case 4
                            .SetActiveCell(.ActiveRowIndex, 5)
                        Case 5
                            .SetActiveCell(.ActiveRowIndex, 6)
                        Case 6
                            If Trim(.Cells(.ActiveRowIndex, 6).Text) <> "" Then
                                .Cells(.ActiveRowIndex, 6).Text = .Cells(.ActiveRowIndex, 6).Text.ToUpper
                            End If
                            .SetActiveCell(.ActiveRowIndex, 7)
                        Case 7
                            .SetActiveCell(.ActiveRowIndex + 1, 0)
                    End Select
                Case Keys.Delete
                    Select Case .ActiveColumnIndex
                        Case 0
                            .Rows(.ActiveRowIndex).Remove()
                    End Select
                Case Keys.Insert
                    If Trim(.Cells(.ActiveRowIndex, .Columns("상병코드").Index).Value) <> "" Then
                        .Rows.Add(.ActiveRowIndex, 1)
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Builds the subject combo from kt codes strictly between 1600 and 1700 in string order. Each
    ''' item is characters 3-4 of the code plus the name, so 1601 gives 01. The leading blank item
    ''' lets the cell be cleared, which the save check then rejects.
    ''' </summary>
    Public Sub skKwamokComboSet(ByVal Row As Integer)
        Dim fpCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
        Dim xC As New List(Of String)

        xC.Add(" ")

        Dim strSQL As String
        strSQL = " SELECT kt_code, kt_myung FROM kt "
        strSQL = strSQL & " WHERE kt_code > '1600' "
        strSQL = strSQL & " AND kt_code < '1700' "
        strSQL = strSQL & " ORDER BY kt_code ASC "

        Dim deR As DataTable = My_SELECT(myCon, strSQL, WSREC.DBDir)
        If deR.Rows.Count > 0 Then
            With sprSKAdd.Sheets(0)
                Dim skKwamokIndex As Integer = .Columns("과목").Index
                For Each De As DataRow In deR.Rows
                    ' The combo is attached only when kt returns rows; otherwise the cell keeps
                    ' its current type.
                    xC.Add(Mid(Trim(De("kt_code") & ""), 3, 2) & "   " & Trim(De("kt_myung") & ""))
                Next

                fpCombo.Items = xC.ToArray()
                fpCombo.ListWidth = 250
                .Cells(Row, skKwamokIndex).CellType = fpCombo
            End With
        End If
        deR = Nothing
    End Sub

    ''' <summary>
    ''' Prefers the special codes linked to the diagnosis in vcodeinsk. Only when the code is blank
    ''' or has no link does it fall back to the general br list: codes beginning 06, excluding those
    ''' whose third and fourth characters are 00 or whose etc3 or notused flag is '1'. The first two
    ''' characters are dropped from each code.
    ''' </summary>
    Private Sub skSpecialComboSet(ByVal Row As Integer, ByVal skCode As String)
        Dim strSQL As String
        Dim deR As DataTable
        If Trim(skCode) = "" OrElse VcodeInSkComboSet(Row, skCode) = False Then
            Dim fp As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
            Dim xC As New List(Of String)
            xC.Add(" ")

            Dim cI As Func(Of String, Integer) = Function(ColHeaderTag As String) sprSKAdd.Sheets(0).Columns(ColHeaderTag).Index

            strSQL = " SELECT br_code, br_myung FROM br "
            strSQL = strSQL & " WHERE LEFT(br_code,2) = '06' "
            strSQL = strSQL & " AND MID(br_code, 3, 2) <> '00' "
            strSQL = strSQL & " AND br_etc3 <> '1' "
            strSQL = strSQL & " AND br_notused <> '1' "
            strSQL = strSQL & " ORDER BY br_code ASC "

            deR = My_SELECT(myCon, strSQL, WSREC.DBDir)

            If deR.Rows.Count > 0 Then
                With sprSKAdd.Sheets(0)
                    For Each dR As DataRow In deR.Rows
                        xC.Add(Mid(Trim(dR("br_code") & ""), 3) + "   " + Trim(dR("br_myung") & ""))
                    Next
                    fp.Items = xC.ToArray()
                    fp.ListWidth = 800
                    .Cells(Row, cI("특정기호")).CellType = fp
                End With
            End If
            deR = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Looks up linked special codes, trimming one character from the end after each miss. A
    ''' five-character code tries five, then four, then three characters, and returns False once
    ''' fewer than three remain. On a hit it installs that list as the combo and returns True.
    ''' </summary>
    Private Function VcodeInSkComboSet(ByVal Row As Long, ByVal skCode As String) As Boolean
        Dim strSQL As String
        Dim fp As New FarPoint.Win.Spread.CellType.ComboBoxCellType With {.Editable = True}
        Dim xC As New List(Of String)
        Dim deR As DataTable
        xC.Add("")

        Dim cI As Func(Of String, Integer) = Function(ColHeaderTag As String) sprSKAdd.Sheets(0).Columns(ColHeaderTag).Index

        Dim sk As String = (Replace(skCode, ".", ""))
        While True
            If Len(sk) < 3 Then
                Return False
            End If

            strSQL = " SELECT vis_vcode, vis_vmyung FROM vcodeinsk "
            strSQL = strSQL & " WHERE vis_skcode = '" & Replace(sk, ".", "") & "' "
            strSQL = strSQL & " AND vis_gubun = '0' "
            strSQL = strSQL & " ORDER BY vis_vcode ASC "

            deR = My_SELECT(myCon, strSQL, WSREC.DBDir)

            If deR.Rows.Count = 0 Then
                deR = Nothing
                sk = Strings.Left(sk, Len(sk) - 1)
            Else
                Exit While
            End If
        End While

        With sprSKAdd.Sheets(0)
            For Each dr As DataRow In deR.Rows
                xC.Add(Trim(dr("vis_vcode") & "") + "   " + Trim(dr("vis_vmyung") & ""))
            Next
            fp.Items = xC.ToArray
            fp.ListWidth = 800
            .Cells(Row, cI("특정기호")).CellType = fp
        End With

        deR = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Fixed injury/exception list. spreadReadRow keeps only the first character of the chosen
    ''' text, so each entry's key is its leading letter or digit.
    ''' </summary>
    Public Sub skSanghaeComboSet(ByVal Row As Integer, ByVal Col As Integer)
        Dim fp As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim xC As New List(Of String)

        fp.Editable = True
        With sprSKAdd.Sheets(0)
            xC.AddRange(New String() _
                        {" ", _
                        "V V로 시작되는 상병", _
                        "W W로 시작되는 상병", _
                        "X X로 시작되는 상병", _
                        "Y Y로 시작되는 상병", _
                        "C 양한방협진", _
                        "D 자연분만중 기왕증진료", _
                        "E 정신과입원중 타상병진료", _
                        "F 암,중증,산정특례 타상병진료", _
                        "G 산모명세서와 분리청구하는 신생아 진료분", _
                        "H 의료급여 예약검사실시", _
                        "I 희귀난치성질환자 타상병진료", _
                        "J 장기요양기관에서 원외처방", _
                        "K 타법령(산재,자보)입원중 타상병진료", _
                        "L 결핵산정특례환자 가정간호(V231)", _
                        "M 투석정액, 틀니 타상병진료", _
                        "V V로 시작되는 상병", _
                        "N 잠복결핵검진 타상병진료", _
                        "P 개방병원진료", _
                        "R 사람유두종바이러스이외 타상병진료", _
                        "S 장기등 기증자 장기적출이외 타상병진료", _
                        "T 난임치료이외 타상병진료", _
                        "2 보훈 상이처외 일반진료"})
            fp.Items = xC.ToArray()
            fp.ListWidth = 300
            .Cells(Row, Col).CellType = fp
        End With
    End Sub

    ''' <summary>
    ''' Result list that depends on the visit type: type "08" has its own set of codes 1 to 7, and
    ''' every other type uses 1, 2, 3, 4 and 9. spreadReadRow stores the leading digit.
    ''' </summary>
    Public Sub skKyulkwaComboSet(ByVal Yuhyung As String, ByVal Row As Integer)
        Dim fp As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim xC As New List(Of String)


        fp.Editable = True
        With sprSKAdd.Sheets(0)
            Dim kyulkwaIndex As Integer = .Columns("결과").Index
            If Trim(Yuhyung) = "08" Then
                xC.AddRange(New String() {" ", _
                                         "1   치유", _
                                         "2   사망", _
                                         "3   전원", _
                                         "4   중지", _
                                         "5   계속", _
                                         "6   요양중사망", _
                                         "7   특진"})
            Else
                xC.AddRange(New String() {" ", _
                                         "1    계속", _
                                         "2    이송", _
                                         "3    회송", _
                                         "4    사망", _
                                         "9    퇴원(종결)"})
            End If


            fp.Items = xC.ToArray()
            fp.ListWidth = 120
            .Cells(Row, kyulkwaIndex).CellType = fp
        End With
    End Sub

    ''' <summary>
    ''' Only 1 and 3 are offered. A blank entry on any row but the first is saved as 2, while row 0
    ''' is always forced to 1.
    ''' </summary>
    Public Sub skGubunComboSet(ByVal Row As Integer, ByVal Col As Integer)
        Dim fp As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim xC As New List(Of String)

        fp.Editable = True
        With sprSKAdd.Sheets(0)
            xC.AddRange(New String() _
                        {" ", _
                         "1 주상병", _
                         "3 배제진단"})
            fp.Items = xC.ToArray()
            fp.ListWidth = 300
            .Cells(Row, Col).CellType = fp
        End With
    End Sub

    ''' <summary>
    ''' Side list. spreadReadRow trims the cell, and the first character is the stored key.
    ''' </summary>
    Public Sub skPartComboSet(ByVal Row As Integer)
        Dim fp As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim xC As New List(Of String)

        fp.Editable = True
        With sprSKAdd.Sheets(0)
            Dim partIndex As Integer = .Columns("P").Index
            xC.AddRange(New String() _
                        {" ", _
                         "L 좌측", _
                         "R 우측", _
                         "B 양측", _
                         "D 의증"})
            fp.Items = xC.ToArray()
            fp.ListWidth = 120
            .Cells(Row, partIndex).CellType = fp
        End With
    End Sub

    ''' <summary>
    ''' On right-click, the license-exchange item is shown only for row 0 with a code and a start
    ''' date at or after the same cutoff string that btnSave_Click uses for the license requirement.
    ''' Nothing is shown when the grid is empty.
    ''' </summary>
    Private Sub sprSKAdd_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSKAdd.CellClick
        Dim skCode, Ymd As String
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If e.RowHeader = True Then
                Exit Sub
            End If
            With sprSKAdd.Sheets(0)
                Dim lastRows As Integer = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                If lastRows < 0 Then
                    Exit Sub
                End If

                skCode = Trim(.Cells(e.Row, .Columns("상병코드").Index).Text)
                Ymd = Replace(.Cells(e.Row, .Columns("개시일").Index).Text, "-", "")
                If e.Row = 0 And Trim(skCode) <> "" And Trim(Ymd) >= "20130701" Then
                    mnuLicenseExchange.Visible = True
                Else
                    mnuLicenseExchange.Visible = False
                End If
                MenuBar.SetContextMenuEx(sprSKAdd, btnCheck)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Tab 0 shows the history sheet and tab 1 the code sheet. Switching to tab 1 reloads the full
    ''' code list with skLoad defaults, replacing any earlier search.
    ''' </summary>
    Private Sub sTabSk_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles sTabSk.SelectedTabChanged
        If FormLoadChk = False Then
            Exit Sub
        End If

        pnlHistory.Visible = (sTabSk.SelectedTabIndex = 0)
        pnlCode.Visible = (sTabSk.SelectedTabIndex = 1)

        Select Case sTabSk.SelectedTabIndex
            Case 0
                sprHistory.Sheets(0).Visible = True
                sprHistory.Sheets(1).Visible = False
                sprHistory.ActiveSheetIndex = 0
            Case 1
                sprHistory.Sheets(0).Visible = False
                sprHistory.Sheets(1).Visible = True
                sprHistory.ActiveSheetIndex = 1
                skLoad()
        End Select

    End Sub

    Private Sub txtCode_Enter(sender As Object, e As EventArgs) Handles txtCode.Enter
        txtCode.SelectionStart = 0
        txtCode.SelectionLength = txtCode.Text.Length
        ' Code search types in Latin letters, and name search switches the input method to Hangul.
        txtCode.ImeMode = If(optCode.Checked, Windows.Forms.ImeMode.Alpha, Windows.Forms.ImeMode.Hangul)
    End Sub

    Private Sub txtCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCode.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' The search text is uppercased in both modes and then passed to skLoad. The
                ' cursor is placed on the first result.
                Dim seekCode = UCase(txtCode.Text)
                Dim seekIndex = If(optName.Checked, "1", "0")
                Call skLoad(seekIndex, seekCode)
                sprHistory.Sheets(1).SetActiveCell(0, 0)
        End Select
    End Sub

    ''' <summary>
    ''' Combo cell types are built when a cell is entered rather than up front, so each row's
    ''' special-code list can depend on that row's diagnosis code.
    ''' </summary>
    Private Sub sprSKAdd_EnterCell(sender As Object, e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprSKAdd.EnterCell
        With sprSKAdd.Sheets(0)
            If .RowCount = 0 Then
                Exit Sub
            End If
            Dim cI As Func(Of String, Integer) = Function(ColHeaderTag As String) sprSKAdd.Sheets(0).Columns(ColHeaderTag).Index
            Dim skCode As String = Trim(sprSKAdd.Sheets(0).Cells(e.Row, cI("상병코드")).Value)
            Select Case e.Column
                Case cI("상병코드")
                    sprSKAdd.ImeMode = Windows.Forms.ImeMode.Alpha
                Case cI("P")
                    skPartComboSet(e.Row)
                Case cI("과목")
                    skKwamokComboSet(e.Row)
                Case cI("결과")
                    skKyulkwaComboSet(gData.Yuhyung, e.Row)
                Case cI("상해외인")
                    skSanghaeComboSet(e.Row, e.Column)
                Case cI("특정기호")
                    skSpecialComboSet(e.Row, skCode)
                Case cI("주상병")
                    skGubunComboSet(e.Row, e.Column)
            End Select
        End With
    End Sub

    Private Sub sprSKAdd_RowDragMoveCompleted(sender As Object, e As FarPoint.Win.Spread.DragMoveCompletedEventArgs) Handles sprSKAdd.RowDragMoveCompleted

    End Sub

    ''' <summary>
    ''' The toggle flips which side History reads, so the history sheet is reloaded on every click.
    ''' </summary>
    Private Sub chkYangHan_Click(sender As Object, e As EventArgs) Handles chkYangHan.Click
        Call History()
    End Sub

    ''' <summary>
    ''' Reloads history for the range currently set in the date pickers.
    ''' </summary>
    Private Sub btnSeek_Click(sender As Object, e As EventArgs) Handles btnSeek.Click
        Call History()
    End Sub
End Class
