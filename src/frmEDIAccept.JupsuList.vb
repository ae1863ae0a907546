' Lists EDI receipt and return records for a chosen month from three MySQL tables and shows them
' in spreadsheet grids. listLoad reads the option buttons and month picker, clears the panel, and
' calls JupsuList, which fills sprF2 from f0102. Clicking a sprF2 row runs sprF2_CellClick, which
' reads that row's cells back by column position, takes the note from f0101 and fills the labels
' and sprF3 with the f0103 detail lines. PrintData builds a joined f0101/f0102 listing in sprPrint
' and calls IlyunData once per row to add detail columns. The column order JupsuList writes must
' match the positions sprF2_CellClick reads.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices
Imports FarPoint.Win
Imports FarPoint.Win.Spread.Model
Imports cspModCommon

Partial Public Class frmEDIAccept
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Passes each of the three tables that the list, detail and print queries read to TableExist,
    ''' using the shared connection and WSREC.DBDir.
    ''' </summary>
    Private Sub TableCreate()

        TableExist(myCon, "", WSREC.DBDir, "f0101", True)
        TableExist(myCon, "", WSREC.DBDir, "f0102", True)
        TableExist(myCon, "", WSREC.DBDir, "f0103", True)

    End Sub
    ''' <summary>
    ''' Resets every detail label, the note box and sprF3, but leaves sprF2 alone. Both a list
    ''' reload and a new row click call it first, so details from an earlier selection never stay
    ''' next to a new one.
    ''' </summary>
    Private Sub Clear()

        lblYoyangKiho.Text = ""
        lblJupsuYmd.Text = ""
        lblSinGubun.Text = ""
        txtChamgo.Text = ""
        lblJupsuNO.Text = ""
        lblChungguNO.Text = ""
        lblJinryoYm.Text = ""
        lblGubun.Text = ""
        lblYuhyung.Text = ""
        lblChunggu.Text = ""
        lblJupsuGubun.Text = ""
        lblSutakKiho.Text = ""
        lblGunsu.Text = ""
        lblChung.Text = ""
        lblSaup.Text = ""
        lblWeek.Text = ""
        lblWeibgu.Text = ""

        With sprF3.Sheets(0)
            ' Clearing the cells and then setting RowCount to 0 leaves no old text and no rows
            ' behind.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

    End Sub

    ''' <summary>
    ''' Both option buttons share this handler, so switching between receipt-date and claim-number
    ''' filtering reloads the list for the current month.
    ''' </summary>
    Private Sub OptJinryo_Click(sender As Object, e As EventArgs) Handles OptJinryo.Click, optJupsu.Click

        listLoad()

    End Sub
    ''' <summary>
    ''' Rebuilds the detail panel from the clicked sprF2 row. The keys come from the grid text, not
    ''' from the database, and they are then used to query f0101 for the note and f0103 for the
    ''' detail lines.
    ''' </summary>
    Private Sub sprF2_CellClick(sender As Object, e As CellClickEventArgs) Handles sprF2.CellClick

        Dim SQL As String = ""
        Dim DT As DataTable
        Dim SingBn As String = ""
        Dim Junsong As String = ""
        Dim JupNO As String = ""
        Dim ChungguNO As String = ""
        Dim JinYm As String = ""
        Dim Gubun As String = ""
        Dim Yuhyung As String = ""
        Dim Chunggu As String = ""
        Dim JupsuG As String = ""
        Dim SutakKiho As String = ""
        Dim GunSu As String = ""
        Dim Chung As String = ""
        Dim Saup As String = ""
        Dim Week As String = ""
        Dim WeiGu As String = ""
        Dim YoyangNO As String = ""
        Dim Chamgo As String = ""
        Dim IlyunCD As String = ""
        Dim Sayu As String = ""
        Dim Bigo As String = ""
        Dim onestr As String = ""
        Dim Str2 As String = ""

        Clear()

        With sprF2.Sheets(0)
            ' Columns 0 to 15 are the positions JupsuList writes. Dashes are stripped from the
            ' claim number, month and receipt date so they match stored values, for example
            ' "1234-56" becomes "123456".
            Gubun = Trim(.Cells(e.Row, 0).Text)
            JupNO = Trim(.Cells(e.Row, 1).Text)
            ChungguNO = Replace(.Cells(e.Row, 2).Text, "-", "")
            JinYm = Replace(.Cells(e.Row, 3).Text, "-", "")
            Week = Trim(.Cells(e.Row, 4).Text)
            Chunggu = Trim(.Cells(e.Row, 5).Text)
            Yuhyung = Trim(.Cells(e.Row, 6).Text)
            Saup = Trim(.Cells(e.Row, 7).Text)
            WeiGu = Trim(.Cells(e.Row, 8).Text)
            JupsuG = Trim(.Cells(e.Row, 9).Text)
            Junsong = Replace(.Cells(e.Row, 10).Text, "-", "")
            ' Only the first character of the displayed column 11 text is kept. The f0101 and
            ' f0103 lookups find rows only when that text starts with the stored type code.
            SingBn = Strings.Left(.Cells(e.Row, 11).Text, 1)
            SutakKiho = Trim(.Cells(e.Row, 12).Text)
            GunSu = Trim(.Cells(e.Row, 13).Text)
            Chung = Trim(.Cells(e.Row, 14).Text)
            YoyangNO = Trim(.Cells(e.Row, 15).Text)
        End With

        ' Without a receipt date or type code there is no key for f0101 or f0103, so the panel
        ' stays as Clear left it.
        If Trim(Junsong) = "" Or Trim(SingBn) = "" Then Exit Sub

        ' f0101 is matched on type code and receipt date, and only the first returned row's note
        ' is used.
        SQL = " SELECT * FROM f0101 "
        SQL = SQL & vbCrLf & " WHERE f0101_singubun = '" & MySqlHelper.EscapeString(SingBn) & "' "
        SQL = SQL & vbCrLf & " AND f0101_jupymd = '" & MySqlHelper.EscapeString(Junsong) & "' "
        DT = My_SELECT(myCon, SQL, "")

        If DT.Rows.Count > 0 Then
            ' Appending "" turns a DBNull into an empty string before Trim.
            Chamgo = Trim(DT.Rows(0).Item("f0101_chamgo") & "")
        End If
        DT = Nothing

        lblYoyangKiho.Text = Trim(YoyangNO)
        lblJupsuYmd.Text = Dtrim(Junsong)
        ' A type code of "0" shows the conversion-error return caption, and every other code shows
        ' the benefit-claim caption.
        If Trim(SingBn) = "0" Then lblSinGubun.Text = "EDI 접수시 변환오류반송" Else lblSinGubun.Text = "요양급여비용청구"
        txtChamgo.Text = Trim(Chamgo)
        lblJupsuNO.Text = JupNO
        lblChungguNO.Text = ChungguNO
        ' Puts back the dash removed above: Val("123456") formatted with "0000-00" gives
        ' "1234-56".
        lblJinryoYm.Text = Format(Val(JinYm), "0000-00")
        lblGubun.Text = Gubun
        ' The list text "반송" shows in red and anything else in blue, matching the colours
        ' JupsuList uses.
        If Trim(Gubun) = "반송" Then lblGubun.ForeColor = Color.Red Else lblGubun.ForeColor = Color.Blue
        lblYuhyung.Text = Yuhyung
        lblChunggu.Text = Chunggu
        lblJupsuGubun.Text = JupsuG
        lblSutakKiho.Text = SutakKiho
        lblGunsu.Text = GunSu
        lblChung.Text = Chung
        lblSaup.Text = Saup
        lblWeek.Text = Week
        lblWeibgu.Text = WeiGu

        ' f0103 holds the detail lines for one claim, keyed by receipt date, type code and claim
        ' number, and ordered by serial.
        SQL = " SELECT * FROM f0103 "
        SQL = SQL & vbCrLf & " WHERE f0103_jupymd = '" & MySqlHelper.EscapeString(Junsong) & "' "
        SQL = SQL & vbCrLf & " AND f0103_singubun = '" & MySqlHelper.EscapeString(SingBn) & "' "
        SQL = SQL & vbCrLf & " AND f0103_chnum = '" & MySqlHelper.EscapeString(ChungguNO & "") & "' "
        SQL = SQL & vbCrLf & " ORDER BY f0103_ilyun ASC "
        DT = My_SELECT(myCon, SQL, "")

        ' With no detail lines, sprF3 stays empty from the earlier Clear.
        If DT.Rows.Count = 0 Then
            DT = Nothing
            Exit Sub
        End If


        With sprF3.Sheets(0)
            .RowCount = DT.Rows.Count

            Dim Idx As Integer = 0
            For Each row2 As DataRow In DT.Rows
                IlyunCD = Trim(row2.Item("f0103_ilyun") & "")
                Sayu = Trim(row2.Item("f0103_bsayu") & "")
                Bigo = Trim(row2.Item("f0103_bigo") & "")
                ' The reason code is split by its length. With six characters, characters 5 and 6
                ' form the first part and the second part is blank. With five characters, "12x34"
                ' gives "12" and "34", and character 3 is skipped. Any other length keeps only the
                ' first two characters.
                If Len(Sayu) = 6 Then
                    onestr = Mid(Sayu, 5, 2)
                    Str2 = " "
                ElseIf Len(Sayu) = 5 Then
                    onestr = Strings.Left(Sayu, 2)
                    Str2 = Mid(Sayu, 4, 2)
                Else
                    onestr = Strings.Left(Sayu, 2)
                    Str2 = " "
                End If
                ' The serial is padded to five digits, so "7" becomes "00007". Non-numeric text
                ' gives Val 0 and shows "00000".
                .Cells(Idx, 0).Text = Format(Val(IlyunCD), "00000")
                .Cells(Idx, 1).Text = onestr & " - " & Str2
                ' The description comes from SayuSeek with the same two parts shown in column 1.
                .Cells(Idx, 2).Text = SayuSeek("0", "", onestr, Str2)
                .Cells(Idx, 3).Text = Trim(Bigo)
                ' Each row is made 10% taller than GetPreferredRowHeight so wrapped text has some
                ' room.
                .Rows(Idx).Height = .GetPreferredRowHeight(Idx) * 1.1
                Idx = Idx + 1
            Next
        End With

        DT = Nothing

    End Sub
    ''' <summary>
    ''' When optJupsu is checked the filter code is "0" (receipt date). Otherwise it is "1" (claim
    ''' number).
    ''' </summary>
    Private Sub listLoad()

        Dim sOption As String
        Dim Ym As String

        If optJupsu.CheckState = CheckState.Checked Then sOption = "0" Else sOption = "1"

        ' The month picker text loses its dashes, so "1234-56" becomes "123456", which is compared
        ' with the first six characters of the chosen column.
        Ym = Replace(dtpYM.Text, "-", "")

        Clear()
        JupsuList(sOption, Ym)

    End Sub
    ''' <summary>
    ''' Fills sprF2 with one row per f0102 record for the month, turning codes into display text
    ''' through the Seek helpers. sprF2_CellClick later reads these cells back by column index.
    ''' </summary>
    Private Sub JupsuList(ByVal sOption As String, ByVal Ym As String)

        Dim SQL As String = ""
        Dim DT As DataTable
        Dim Gubun As String
        Dim JinYm As String
        Dim ChungguNO As String
        Dim JupNO As String
        Dim Chunggu As String
        Dim Bojonggubun As String
        Dim Jupgubun As String
        Dim Junsong As String
        Dim Singubun As String
        Dim Sutakki As String
        Dim Gunsu As Long
        Dim Chungkumak As Double
        Dim YoyangNO As String

        ' The grid is cleared before querying, so an empty result leaves an empty list.
        With sprF2.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        SQL = " SELECT * FROM f0102 "

        ' Option "0" matches the first six characters of f0102_jupymd. Any other option matches
        ' the first six characters of f0102_chnum.
        If Trim(sOption) = "0" Then
            SQL = SQL & vbCrLf & " WHERE Left(f0102_jupymd, 6) = '" & MySqlHelper.EscapeString(Ym & "") & "' "
        Else
            SQL = SQL & vbCrLf & " WHERE Left(f0102_chnum, 6) = '" & MySqlHelper.EscapeString(Ym & "") & "' "

        End If

        ' Rows are grouped by f0102_gubun in descending order, then sorted by receipt date,
        ' receipt number and claim number in ascending order.
        SQL = SQL & vbCrLf & " ORDER BY f0102_gubun DESC, f0102_jupymd ASC, f0102_jupnum ASC, f0102_chnum ASC "

        DT = My_SELECT(myCon, SQL, "")

        If DT.Rows.Count = 0 Then
            DT = Nothing
            Exit Sub
        End If

        With sprF2.Sheets(0)
            .RowCount = DT.Rows.Count

            Dim Idx As Long = 0
            For Each row As DataRow In DT.Rows
                Gubun = Trim(row.Item("f0102_gubun") & "")
                JupNO = Trim(row.Item("f0102_jupnum") & "")
                ChungguNO = Trim(row.Item("f0102_chnum") & "")
                JinYm = Trim(row.Item("f0102_ym") & "")
                ' A blank f0102_ym falls back to the first six characters of the claim number, the
                ' same prefix the claim-number filter uses.
                If Trim(JinYm) = "" Then JinYm = Strings.Left(ChungguNO, 6)
                Chunggu = Trim(row.Item("f0102_chunggu") & "")
                ' A blank chunggu becomes "0" before it is passed to ChungguSeek.
                If Trim(Chunggu) = "" Then Chunggu = "0"
                Bojonggubun = Trim(row.Item("f0102_bojonggubun") & "")
                Jupgubun = Trim(row.Item("f0102_jupgubun") & "")
                Junsong = Trim(row.Item("f0102_jupymd") & "")
                Singubun = Trim(row.Item("f0102_singubun") & "")
                Sutakki = Trim(row.Item("f0102_sutakkiho") & "")
                Gunsu = row.Item("f0102_gunsu")
                Chungkumak = row.Item("f0102_chungkumak")
                YoyangNO = Trim(row.Item("f0102_yoyangnum") & "")
                Dim Saup As String = ""
                Dim Weibgu As String = ""
                Dim Hanbang As String = ""
                Dim dbWeek As String = ""
                ' Fresh variables are declared for each row and passed to ChasuSeek with the claim
                ' number and institution number. Their values after the call fill columns 4, 7 and
                ' 8.
                Call ChasuSeek(ChungguNO, Saup, Weibgu, Hanbang, dbWeek, YoyangNO, "", "", "")
                ' Only "7AT", in any letter case, shows "접수" in blue. Every other code, including
                ' an empty one, shows "반송" in red. sprF2_CellClick compares against these texts.
                If VB.UCase(Gubun) = "7AT" Then
                    .Cells(Idx, 0).Text = "접수"
                    .Cells(Idx, 0).ForeColor = Color.Blue
                Else
                    .Cells(Idx, 0).Text = "반송"
                    .Cells(Idx, 0).ForeColor = Color.Red
                End If
                ' The receipt number is padded to seven digits, so "123" becomes "0000123".
                .Cells(Idx, 1).Text = Format(Val(Trim(JupNO)), "0000000")
                .Cells(Idx, 2).Text = Trim(ChungguNO)
                .Cells(Idx, 3).Text = Format(Val(JinYm), "0000-00")
                .Cells(Idx, 4).Text = dbWeekSeek(dbWeek)
                .Cells(Idx, 5).Text = ChungguSeek(Chunggu)
                .Cells(Idx, 6).Text = YuhyungSeek(Bojonggubun)
                ' The code is padded to two digits, so "3" becomes "03".
                .Cells(Idx, 7).Text = Format(Val(Trim(Saup)), "00")
                .Cells(Idx, 8).Text = WeibguSeek(Weibgu, Hanbang)
                .Cells(Idx, 9).Text = JupsuGubunSeek(Jupgubun, False)
                .Cells(Idx, 10).Text = Dtrim(Junsong)
                .Cells(Idx, 11).Text = SinGubunSeek(Singubun)
                .Cells(Idx, 12).Text = Trim(Sutakki)
                ' With "#,###", 1234567 becomes "1,234,567" and 0 becomes empty text, because the
                ' format has no required digit.
                .Cells(Idx, 13).Text = Format(Val(Gunsu), "#,###")
                .Cells(Idx, 14).Text = Format(Val(Chungkumak), "#,###")
                .Cells(Idx, 15).Text = Trim(YoyangNO)

                Idx = Idx + 1
            Next

        End With

        DT = Nothing

    End Sub

    '청구서 출력용
    Private Function PrintData(ByVal sOption As String,
                               ByVal Ym As String) As Boolean

        ' Fills sprPrint with one row per joined f0101/f0102 record for the month, with columns 13
        ' to 15 filled by IlyunData. Returns False when nothing matches and True otherwise. Row
        ' starts at 0 and counts the written rows.
        Dim SQL As String = ""
        Dim DT As DataTable
        Dim Row As Integer

        With sprPrint.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            ' This large row count is replaced by the actual result count once rows are returned.
            .RowCount = 99999
        End With

        ' The query produces the display text itself: a dashed receipt date and CASE mappings for
        ' the type, receipt/return (only '7AT' is receipt), claim kind (1, 2, 3, otherwise
        ' original claim), coverage (4, 5, 7, otherwise empty) and receipt category (1 to 8,
        ' otherwise empty).
        SQL = " SELECT date_format( f0102_jupymd, '%Y-%m-%d') as jupymd,"
        SQL = SQL & vbCrLf & " case when f0102_singubun='0' then '변환오류반송' "
        SQL = SQL & vbCrLf & "		else '요양급여청구' end  sibgubun, f0102_singubun,"
        SQL = SQL & vbCrLf & "f0101_yoyangnum,  f0101_chamgo,"
        SQL = SQL & vbCrLf & "case when  f0102_gubun ='7AT' then '접수' "
        SQL = SQL & vbCrLf & "		else '반송' end gubun,"
        SQL = SQL & vbCrLf & "f0102_jupnum, f0102_chnum, f0102_ym,"
        SQL = SQL & vbCrLf & "case when f0102_chunggu = '1' then '보완'"
        SQL = SQL & vbCrLf & "		when f0102_chunggu = '2' then '추가'"
        SQL = SQL & vbCrLf & "		when f0102_chunggu = '3' then '분리'"
        SQL = SQL & vbCrLf & "		else '원청구' end chunggu,"
        SQL = SQL & vbCrLf & "case when f0102_bojonggubun  ='4' then '보험'"
        SQL = SQL & vbCrLf & "		when f0102_bojonggubun = '5'  then '급여'"
        SQL = SQL & vbCrLf & "		when f0102_bojonggubun = '7'  then '보훈'"
        SQL = SQL & vbCrLf & "		else '' end yuhyung,"
        SQL = SQL & vbCrLf & "case when f0102_jupgubun = '1' then 'DRG'"
        SQL = SQL & vbCrLf & "		when f0102_jupgubun = '2' then '요양급여'"
        SQL = SQL & vbCrLf & "		when f0102_jupgubun = '3' then '검체검사'"
        SQL = SQL & vbCrLf & "		when f0102_jupgubun = '4' then '구입내역'"
        SQL = SQL & vbCrLf & "		when f0102_jupgubun = '5' then 'PACS'"
        SQL = SQL & vbCrLf & "		when f0102_jupgubun = '6' then '정신과정액'"
        SQL = SQL & vbCrLf & "		when f0102_jupgubun = '7' then '노숙자/외국인'"
        SQL = SQL & vbCrLf & "		when f0102_jupgubun = '8' then '장기요양'      "
        SQL = SQL & vbCrLf & "		else ''  end jupsuGubun,   "
        SQL = SQL & vbCrLf & "f0102_gunsu, f0102_chungkumak"
        ' The implicit join pairs f0102 rows with f0101 on type code and receipt date. f0102 rows
        ' without a matching f0101 row do not appear, and several matching f0101 rows repeat the
        ' f0102 row.
        SQL = SQL & vbCrLf & "FROM f0101, f0102"
        SQL = SQL & vbCrLf & "WHERE f0101_singubun = f0102_singubun"
        SQL = SQL & vbCrLf & "AND f0101_jupymd = f0102_jupymd "

        ' Uses the same month filter as JupsuList, applied to receipt date or claim number.
        If Trim(sOption) = "0" Then
            SQL = SQL & vbCrLf & " AND Left(f0102_jupymd, 6) = '" & MySqlHelper.EscapeString(Ym & "") & "' "
        Else
            SQL = SQL & vbCrLf & " AND Left(f0102_chnum, 6) = '" & MySqlHelper.EscapeString(Ym & "") & "' "
        End If

        ' Unlike the screen list, print order is receipt date, then type code, then gubun, receipt
        ' number and claim number, all ascending.
        SQL = SQL & vbCrLf & "ORDER BY f0102_jupymd ASC, f0102_singubun ASC, f0102_gubun ASC, f0102_jupnum ASC, f0102_chnum ASC "

        DT = My_SELECT(myCon, SQL, "")

        If DT.Rows.Count = 0 Then
            DT = Nothing
            PrintData = False
            Exit Function
        End If

        With sprPrint.Sheets(0)
            .RowCount = DT.Rows.Count
            For Each dRow As DataRow In DT.Rows
                .Cells(Row, 0).Text = dRow("jupymd")            '접수일자
                .Cells(Row, 1).Text = dRow("sibgubun")          '신청구분
                .Cells(Row, 2).Text = dRow("f0101_yoyangnum")   '요양기관번호
                .Cells(Row, 3).Text = dRow("f0101_chamgo") & "" '참고
                .Cells(Row, 4).Text = dRow("gubun")             '접수/반송
                ' The colour follows the receipt/return text produced by the query's CASE.
                If dRow("gubun") = "접수" Then .Cells(Row, 4).ForeColor = Color.Blue Else .Cells(Row, 4).ForeColor = Color.Red
                .Cells(Row, 5).Text = dRow("f0102_jupnum")      '접수번호
                .Cells(Row, 6).Text = dRow("f0102_chnum")       '청구번호
                .Cells(Row, 7).Text = dRow("f0102_ym")          '진료년월
                .Cells(Row, 8).Text = dRow("chunggu")           '청구구분
                .Cells(Row, 9).Text = dRow("yuhyung")           '보장구분
                .Cells(Row, 10).Text = dRow("jupsuGubun")       '접수구분
                .Cells(Row, 11).Text = Format(Val(dRow("f0102_gunsu")), "#,###")        '건수
                .Cells(Row, 12).Text = Format(Val(dRow("f0102_chungkumak")), "#,###")   '청구금액
                '일련번호와 반송/보류사유를 가져온다
                Call IlyunData(dRow("jupymd"), dRow("f0102_singubun"), dRow("f0102_chnum"), Row)
                ' Row is increased only after IlyunData, so the detail columns go on the same
                ' print row as the header fields.
                Row = Row + 1
            Next

        End With
        DT = Nothing

        ' Reached only when at least one row was written.
        PrintData = True

    End Function
    ''' <summary>
    ''' Writes serial, reason and remark into columns 13 to 15 of one sprPrint row, found by receipt
    ''' date, type code and claim number in f0103.
    ''' </summary>
    Private Sub IlyunData(ByVal Jupsuymd As String, ByVal sinGubun As String, ByVal ChungguNO As String, ByVal Row As Integer)


        Dim SQL As String = ""
        Dim DT As DataTable

        SQL = " SELECT * FROM f0103 "
        ' The receipt date arrives in the dashed form from the query, so removing the dashes puts
        ' back the stored form, for example "1234-56-78" becomes "12345678".
        SQL = SQL & vbCrLf & " WHERE f0103_jupymd = '" & MySqlHelper.EscapeString(Replace(Jupsuymd, "-", "") & "") & "' "
        SQL = SQL & vbCrLf & " AND f0103_singubun = '" & MySqlHelper.EscapeString(sinGubun & "") & "' "
        SQL = SQL & vbCrLf & " AND f0103_chnum = '" & MySqlHelper.EscapeString(ChungguNO & "") & "' "
        SQL = SQL & vbCrLf & " ORDER BY f0103_ilyun ASC "
        DT = My_SELECT(myCon, SQL, "")

        Dim Ilyun As String = ""
        Dim BSayu As String = ""
        Dim Sayu1 As String = ""
        Dim Sayu2 As String = ""
        Dim Bigo As String = ""

        ' With no detail lines, column 15 gets a single space and the row height is still
        ' adjusted, so the print row keeps its size.
        If DT.Rows.Count = 0 Then
            With sprPrint.Sheets(0)
                .Cells(Row, 15).Text = " "
                .Rows(Row).Height = .GetPreferredRowHeight(Row) * 1.1
            End With
            DT = Nothing
            Exit Sub
        End If

        With sprPrint.Sheets(0)
            For Each dRow As DataRow In DT.Rows
                Ilyun = Trim(DT.Rows(0).Item("f0103_ilyun") & "")
                BSayu = Trim(DT.Rows(0).Item("f0103_bsayu") & "")
                ' Uses the same length-based split as the click handler, except that the blank
                ' second part is "" instead of " ".
                If Len(BSayu) = 6 Then
                    Sayu1 = Mid(BSayu, 5, 2) : Sayu2 = ""
                ElseIf Len(BSayu) = 5 Then
                    Sayu1 = Strings.Left(BSayu, 2) : Sayu2 = Mid(BSayu, 4, 2)
                Else
                    Sayu1 = Strings.Left(BSayu, 2) : Sayu2 = ""
                End If
                Bigo = Trim(DT.Rows(0).Item("f0103_bigo") & "")
                ' A blank remark becomes a single space before it is written.
                If Trim(Bigo) = "" Then Bigo = " "
                .Cells(Row, 13).Text = Ilyun
                ' Column 14 joins both code parts with a dash and adds the SayuSeek description,
                ' for example "12-34 " followed by the text.
                .Cells(Row, 14).Text = Sayu1 & "-" & Sayu2 & " " & SayuSeek("0", "", Sayu1, Sayu2)
                .Cells(Row, 15).Text = Bigo
                .Rows(Row).Height = .GetPreferredRowHeight(Row) * 1.1
            Next
        End With
        DT = Nothing

    End Sub

End Class
