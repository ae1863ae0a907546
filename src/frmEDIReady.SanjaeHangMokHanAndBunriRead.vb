' Fills the sprMyungdan grid with rows from the per-period "gi" table in the search database, and
' for each row looks up the latest earlier ediilyun record to supply a previous serial and receipt
' number. Rows are filtered by deR.dbWeek, deR.dbSaup, deR.dbWeibgu, a gi_yuhyung group chosen
' from option boxes on _frmChungGu, and gi_chunggu '3'. btnDivide_Click first runs
' _frmChungGu.Jogun to fill deR, then BunriRead, which calls PrevMonth once per row. Every value
' put into SQL text goes through SqlEsc. SkMyungSeek, SanjaeHangMok_Han and SanjaeYakgu_Han are
' standalone lookups and code translations.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread

Imports MySql.Data.MySqlClient

Imports System.Runtime.InteropServices
Imports cspModCommon.modCommon

Partial Public Class frmEDIReady
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appending "" turns a Nothing argument into an empty string before MySqlHelper.EscapeString
    ''' escapes quotes and backslashes, so the result can sit between single quotes in the SQL text.
    ''' </summary>
    Private Function SqlEsc(ByVal value As String) As String
        Return MySqlHelper.EscapeString(value & "")
    End Function

    ''' <summary>
    ''' Dates compare as strings, so Ymd must use the same fixed-width format as sk_ymd. When no row
    ''' is dated on or before Ymd, the result is "".
    ''' </summary>
    Private Function SkMyungSeek(ByVal skCode As String, ByVal Ymd As String) As String
        Dim SQL As String
        SQL = " SELECT sk_kormyung FROM sk "
        SQL = SQL & vbCrLf & " WHERE sk_chcode = '" & SqlEsc(skCode) & "' "
        SQL = SQL & vbCrLf & " AND sk_ymd <= '" & SqlEsc(Ymd) & "' "
        SQL = SQL & vbCrLf & " ORDER BY sk_ymd DESC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, "")
        If dt.Rows.Count = 0 Then
            SkMyungSeek = ""
        Else
            ' Rows arrive newest first, so row 0 is the latest one on or before Ymd; e.g. rows
            ' dated 20200101 and 20230101 with Ymd 20221231 leave only 20200101.
            SkMyungSeek = Trim(dt.Select()(0).Item("sk_kormyung") & "")
        End If
        dt = Nothing
    End Function

    ''' <summary>
    ''' Rewrites both ByRef codes in place. For groups with sub-codes, mCode is mapped only when it
    ''' matches a listed value; otherwise it keeps its original untrimmed text. Single-item groups
    ''' set mCode whatever it was. Example: "08"/"03" becomes "70H"/"7H3", but "08"/"09" becomes
    ''' "70H"/"09". An hCode outside "01" to "19" leaves both unchanged.
    ''' </summary>
    Private Sub SanjaeHangMok_Han(ByRef hCode As String, ByRef mCode As String)
        Select Case Trim(hCode)
            Case "01"
                hCode = "70A"
                Select Case Trim(mCode)
                    Case "01"
                        mCode = "7A1"
                    Case "02"
                        mCode = "7A2"
                    Case "03"
                        mCode = "7A3"
                End Select
            Case "02"
                hCode = "70B"
                Select Case Trim(mCode)
                    Case "01"
                        mCode = "7B1"
                    Case "02"
                        mCode = "7B2"
                    Case "03"
                        mCode = "7B3"
                    Case "04"
                        mCode = "7B4"
                    Case "05"
                        mCode = "7B5"
                End Select
            Case "03"
                hCode = "70C"
                Select Case Trim(mCode)
                    Case "01"
                        mCode = "7C1"
                    Case "02"
                        mCode = "7C2"
                    Case "03"
                        mCode = "7C3"
                End Select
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
                Select Case Trim(mCode)
                    Case "01"
                        mCode = "7H1"
                    Case "02"
                        mCode = "7H2"
                    Case "03"
                        mCode = "7H3"
                    Case "04"
                        mCode = "7H4"
                End Select
            Case "09"
                hCode = "70I"
                mCode = "7I1"
            Case "10"
                hCode = "70J"
                Select Case Trim(mCode)
                    Case "01"
                        mCode = "7J1"
                    Case "02"
                        mCode = "7J2"
                End Select
            ' From "11" on, group codes take the "71" prefix while item codes share "7J" with a
            ' letter suffix.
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
    ''' The mapping is not sequential: "4" becomes "7I6", "7" becomes "7I4" and "8" becomes "7I5".
    ''' Any other value, including "5" and "6", stays as passed in.
    ''' </summary>
    Private Sub SanjaeYakgu_Han(ByRef Yakgu As String)
        Select Case Trim(Yakgu)
            Case "1"
                Yakgu = "7I1"
            Case "2"
                Yakgu = "7I2"
            Case "3"
                Yakgu = "7I3"
            Case "4"
                Yakgu = "7I6"
            Case "7"
                Yakgu = "7I4"
            Case "8"
                Yakgu = "7I5"
        End Select
    End Sub

    Private Sub btnDivide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivide.Click
        ' When Jogun fails, nothing is loaded and the three buttons keep their state.
        If _frmChungGu.Jogun(deR) = False Then
            Exit Sub
        End If
        Call BunriRead()
        ' The buttons flip once BunriRead returns, even if it left early with no rows or no table.
        btnReady.Enabled = True
        btnPrevReady.Enabled = True
        btnDivide.Enabled = False
    End Sub

    Private Sub BunriRead()
        Dim SQL As String = ""
        Dim dt As DataTable = Nothing
        Dim i As Long = 0

        Dim chart As String
        Dim yuhyung As String
        Dim suname As String
        Dim Chong As Double
        Dim bon As Double
        Dim chung As Double
        Dim Ack As String
        Dim inYmd As String
        Dim iBymd As String
        Dim chYmd As String
        Dim teYmd As String
        Dim PrevJupsuNO As String
        Dim PrevIlyun As String

        With sprMyungdan.Sheets(0)
            ' The final True clears only cell data and keeps formatting, so cells that a row never
            ' writes, such as an unknown Ack label, end up blank.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            ' The table name is "gi" plus deR.dbGFile inside database deR.dbGDbName. If it is
            ' absent, a message built from dbYm, formatted as a year-month mask, and dbChasu is
            ' shown.
            If TableExist(myCon, "gumsaek", deR.dbGDbName, "gi" & deR.dbGFile, False) = False Then
                Msg(Format(Val(deR.dbYm), "0000년 00월") & " " & deR.dbChasu & "차 검색자료가 없습니다.", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            SQL = " SELECT * FROM  gi" & deR.dbGFile
            SQL = SQL & vbCrLf & " WHERE gi_week = '" & SqlEsc(deR.dbWeek) & "' "
            SQL = SQL & vbCrLf & " AND gi_saup = '" & SqlEsc(deR.dbSaup) & "' "
            SQL = SQL & vbCrLf & " AND gi_weibgu = '" & SqlEsc(deR.dbWeibgu) & "' "
            ' If no listed option is checked, no gi_yuhyung filter is added at all.
            If _frmChungGu.optBohum.CheckState = CheckState.Checked Or _frmChungGu.optDrg.CheckState = CheckState.Checked Or _frmChungGu.optLDRG4.CheckState = CheckState.Checked Or _frmChungGu.optWDRG4.CheckState = CheckState.Checked Then
                ' This is a string comparison on two-character codes, so "01" to "04" pass and
                ' "05" and above do not.
                SQL = SQL & vbCrLf & " AND gi_yuhyung < '05' "
            ElseIf _frmChungGu.optBoho.CheckState = CheckState.Checked Or _frmChungGu.optNpboho.CheckState = CheckState.Checked Or _frmChungGu.optLDRG5.CheckState = CheckState.Checked Or _frmChungGu.optWDRG5.CheckState = CheckState.Checked Then
                SQL = SQL & vbCrLf & " AND gi_yuhyung = '05' "
            Else
                If _frmChungGu.optJabo.CheckState = CheckState.Checked Or _frmChungGu.optJaboLDRG.CheckState = CheckState.Checked Then
                    SQL = SQL & vbCrLf & " AND gi_yuhyung = '07' "
                    ' Val gives 0 for empty or non-numeric text, so the gi_saupkiho filter is
                    ' added only for a positive numeric value.
                    If Val(deR.dbJaboKiho) > 0 Then
                        SQL = SQL & vbCrLf & " AND gi_saupkiho = '" & SqlEsc(deR.dbJaboKiho) & "' "
                    End If
                End If
            End If
            SQL = SQL & vbCrLf & " AND gi_chunggu = '3' "
            SQL = SQL & vbCrLf & " ORDER BY gi_chart ASC, gi_yuhyung ASC, gi_inymd ASC, gi_ackgubun ASC"
            dt = My_SELECT(myCon, SQL, deR.dbGDbName)
            If dt.Rows.Count = 0 Then
                dt = Nothing
                Exit Sub
            End If

            ' i is the grid row written for each DataRow, so grid rows follow the ORDER BY above.
            .RowCount = dt.Rows.Count
            i = 0
            For Each tR As DataRow In dt.Rows
                ' DoEvents keeps the form responsive and lets subFormEnd be set meanwhile. Leaving
                ' here keeps the rows filled so far.
                Application.DoEvents()
                If _frmChungGu.subFormEnd Then Exit Sub
                chart = Trim(tR.Item("gi_chart") & "")
                yuhyung = Trim(tR.Item("gi_yuhyung") & "")
                suname = Trim(tR.Item("gi_suname") & "")
                ' Unlike the text columns, these three have no & "" guard, so they must hold
                ' numeric values.
                Chong = tR.Item("gi_chong")
                bon = tR.Item("gi_bon")
                chung = tR.Item("gi_chung")
                Ack = Trim(tR.Item("gi_ackgubun") & "")
                inYmd = Trim(tR.Item("gi_inymd") & "")
                iBymd = Trim(tR.Item("gi_ibymd") & "")
                chYmd = Trim(tR.Item("gi_chymd") & "")
                teYmd = Trim(tR.Item("gi_teymd") & "")
                .Cells(i, .Columns("차트번호").Index).Text = chart
                .Cells(i, .Columns("유형").Index).Text = yuhyung
                .Cells(i, .Columns("성명").Index).Text = suname
                ' "#,0" adds thousands separators and rounds away decimals, e.g. 1234567.6 shows
                ' as "1,234,568".
                .Cells(i, .Columns("총진료비").Index).Text = Format(Chong, "#,0")
                .Cells(i, .Columns("본인부담").Index).Text = Format(bon, "#,0")
                .Cells(i, .Columns("청구액").Index).Text = Format(chung, "#,0")
                ' Only Ack codes "1" to "5" get a label.
                If Trim(Ack) = "1" Then
                    .Cells(i, .Columns("율/액").Index).Text = "20%특례"
                ElseIf Trim(Ack) = "2" Then
                    .Cells(i, .Columns("율/액").Index).Text = "정 율"
                ElseIf Trim(Ack) = "3" Then
                    .Cells(i, .Columns("율/액").Index).Text = "정 액"
                ElseIf Trim(Ack) = "4" Then
                    .Cells(i, .Columns("율/액").Index).Text = "노 인"
                ElseIf Trim(Ack) = "5" Then
                    .Cells(i, .Columns("율/액").Index).Text = "10%특례"
                End If
                PrevJupsuNO = ""
                PrevIlyun = ""
                ' PrevMonth runs for every row, even when the row's own values make its result
                ' unused.
                PrevMonth(deR.dbYm, deR.dbGubun, deR.dbSaup, deR.dbWeibgu, chart, yuhyung, Ack, iBymd, chYmd, teYmd, PrevIlyun, PrevJupsuNO)
                ' A numeric, positive gi_beforeilyun wins and is padded to five digits, e.g. "123"
                ' gives "00123". Otherwise the value from PrevMonth is used.
                If IsNumeric(Trim(tR.Item("gi_beforeilyun") & "")) = True Then
                    If Val(Trim(tR.Item("gi_beforeilyun") & "")) > 0 Then
                        .Cells(i, .Columns("명일련").Index).Text = Format(Val(Trim(tR.Item("gi_beforeilyun") & "")), "00000")
                    Else
                        .Cells(i, .Columns("명일련").Index).Text = PrevIlyun
                    End If
                Else
                    .Cells(i, .Columns("명일련").Index).Text = PrevIlyun
                End If
                ' A positive numeric gi_etc3 is shown trimmed but not padded. Otherwise
                ' PrevJupsuNO is used.
                If IsNumeric(Trim(tR.Item("gi_etc3") & "")) = True Then
                    If Val(Trim(tR.Item("gi_etc3") & "")) > 0 Then
                        .Cells(i, .Columns("접수번호").Index).Text = Trim(tR.Item("gi_etc3") & "")
                    Else
                        .Cells(i, .Columns("접수번호").Index).Text = PrevJupsuNO
                    End If
                Else
                    .Cells(i, .Columns("접수번호").Index).Text = PrevJupsuNO
                End If
                .Cells(i, .Columns("Dup").Index).Text = tR.Item("gi_dup")
                .Cells(i, .Columns("Ack").Index).Text = Ack
                .Cells(i, .Columns("진료일자").Index).Text = inYmd
                i = i + 1
            Next
            dt = Nothing
        End With
        ' The Select has no statements, so it changes nothing.
        Select Case Trim(deR.dbSYuhyung)
            Case "07", "08" '장애인에 대한 사업장 코드별
        End Select

        ' Grid indexes are zero-based, so this activates the first row, eighth column.
        sprMyungdan.Sheets(0).SetActiveCell(0, 7)
    End Sub

    ''' <summary>
    ''' Returns, through the ByRef arguments, the five-digit serial and receipt number of the latest
    ''' ediilyun row. That row must match saup, weibgu, chart, yuhyung and ibymd, in a month
    ''' strictly before Ym. Both come back "" when none exists. ackGubun, Chymd and Teymd do not
    ''' enter the query.
    ''' </summary>
    Private Sub PrevMonth(ByVal Ym As String, ByVal dbGubun As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal ackGubun As String, ByVal Ibymd As String, ByVal Chymd As String, ByVal Teymd As String, ByRef PrevIlyun As String, ByRef PrevJupsuNO As String)
        Dim SQL As String = " SELECT eil_ym, eil_chasu, eil_chunggu, eil_ilyun, eil_jupsuno FROM ediilyun "
        SQL = SQL & vbCrLf & " WHERE eil_saup = '" & SqlEsc(Saup) & "' "
        SQL = SQL & vbCrLf & " AND eil_weibgu = '" & SqlEsc(Weibgu) & "' "
        SQL = SQL & vbCrLf & " AND eil_chart = '" & SqlEsc(Chart) & "' "
        SQL = SQL & vbCrLf & " AND eil_yuhyung = '" & SqlEsc(Yuhyung) & "' "
        SQL = SQL & vbCrLf & " AND eil_ibymd = '" & SqlEsc(Ibymd) & "' "
        SQL = SQL & vbCrLf & " AND eil_ym < '" & SqlEsc(Ym) & "' "
        ' This compares yyyymm strings, so only periods from "201012" on also require eil_gubun to
        ' equal dbGubun.
        If Trim(Ym) >= "201012" Then
            SQL = SQL & vbCrLf & " AND eil_gubun = '" & SqlEsc(dbGubun) & "' "
        End If
        ' Row 0 is the latest month, then the highest chasu, chunggu and dup within it.
        SQL = SQL & vbCrLf & " ORDER BY eil_ym DESC, eil_chasu DESC, eil_chunggu DESC, eil_dup DESC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, "")
        If dt.Rows.Count = 0 Then
            PrevIlyun = ""
            PrevJupsuNO = ""
        Else
            With dt.Select()
                ' Val of an empty or non-numeric eil_ilyun is 0, which formats as "00000" rather
                ' than "".
                PrevIlyun = Format(Val(Trim(.ElementAt(0).Item("eil_ilyun") & "")), "00000")
                PrevJupsuNO = Trim(.ElementAt(0).Item("eil_jupsuno") & "")
            End With
        End If
        dt = Nothing
    End Sub
End Class
