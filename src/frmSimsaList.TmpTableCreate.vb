' Rebuilds three scratch tables and fills the claim-round grid. TmpTableCreate drops and recreates
' the tables named by slTable, srTable and syTable on the Aria engine, so each call leaves them
' empty with a fixed column layout. SimsaChasuLoad turns the Gubun choice into codes and queries
' f0102, n0102 or both for claims in the month range that have a 7AT row but no 7ET row with the
' same claim number. It then looks up each claim's round in the chasu table and writes the matched
' claims, sorted, into the first sheet of sprChasu. Both methods work through the shared
' connection myCon and the My_EXECUTE / My_SELECT helpers, and neither calls the other.
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon

Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

    '-- 임시 테이블 생성
    Private Sub TmpTableCreate()
        ' Each table is dropped before it is created, so every call discards rows left by an
        ' earlier run. The names are concatenated straight into the SQL, so slTable, srTable and
        ' syTable must already hold table names when this runs.
        Dim SqlStr As String = String.Empty

        '임시 청구Table
        SqlStr = " DROP TABLE if exists  " & slTable & " "
        ' IF EXISTS turns the drop into a no-op on a first run, when the table does not exist yet,
        ' instead of raising an error.
        My_EXECUTE(myCon, SqlStr, "test")

        ' The first ten columns are NOT NULL and form the key. The other text columns default to a
        ' space or an empty string and the amounts default to 0, so a row inserted with only its
        ' key columns holds no NULLs.
        SqlStr = " CREATE TABLE " & slTable & " ( "
        SqlStr += ControlChars.Lf & " sl_ym VARCHAR(6) NOT NULL, "                '청구년월
        SqlStr += ControlChars.Lf & " sl_saup VARCHAR(2) NOT NULL, "                '청구사업단위
        SqlStr += ControlChars.Lf & " sl_weibgu VARCHAR(1) NOT NULL, "             '외/입구분
        SqlStr += ControlChars.Lf & " sl_gubun VARCHAR(1) NOT NULL, "               '외래/입원구분
        SqlStr += ControlChars.Lf & " sl_jupsuno VARCHAR(7) NOT NULL, "             '접수번호
        SqlStr += ControlChars.Lf & " sl_chart VARCHAR(8) NOT NULL, "              '차트번호
        SqlStr += ControlChars.Lf & " sl_yuhyung VARCHAR(2) NOT NULL, "             '청구유형구분
        SqlStr += ControlChars.Lf & " sl_jinchal VARCHAR(2) NOT NULL, "               '통원/입원/방문 구분
        SqlStr += ControlChars.Lf & " sl_ackgubun VARCHAR(3) NOT NULL, "
        SqlStr += ControlChars.Lf & " sl_gidup INTEGER NOT NULL, "            '청구번호
        SqlStr += ControlChars.Lf & " sl_saupkiho VARCHAR(9) DEFAULT ' ', "          '사업자기호
        SqlStr += ControlChars.Lf & " sl_jongbl VARCHAR(1) DEFAULT ' ', "
        SqlStr += ControlChars.Lf & " sl_suname VARCHAR(12) DEFAULT ' ', "           '외래/입원(재진/초진)
        SqlStr += ControlChars.Lf & " sl_jumin VARCHAR(48) DEFAULT ' ', "            '수진자 주민번호
        SqlStr += ControlChars.Lf & " sl_chong DOUBLE DEFAULT 0, "            '총금액
        SqlStr += ControlChars.Lf & " sl_chung DOUBLE DEFAULT 0, "            '청구금액
        SqlStr += ControlChars.Lf & " sl_bon DOUBLE DEFAULT 0, "            '본인일부부담금
        SqlStr += ControlChars.Lf & " sl_jang DOUBLE DEFAULT 0, "            '전액본인부담금
        SqlStr += ControlChars.Lf & " sl_bonadd DOUBLE DEFAULT 0, "            '본인부담차액추가금
        SqlStr += ControlChars.Lf & " sl_bonminus DOUBLE DEFAULT 0, "            '본인부담차액삭감금
        SqlStr += ControlChars.Lf & " sl_ctkumak DOUBLE DEFAULT 0, "              '총금액 - 전액본인부담금(확장성)
        SqlStr += ControlChars.Lf & " sl_rsogae1 DOUBLE DEFAULT 0, "            '소계(본공단부담금)
        SqlStr += ControlChars.Lf & " sl_rsogae2 DOUBLE DEFAULT 0, "            '소계(질삭감금)
        SqlStr += ControlChars.Lf & " sl_rchong DOUBLE DEFAULT 0, "            '총계금액
        SqlStr += ControlChars.Lf & " sl_rchung DOUBLE DEFAULT 0, "            '청구금액
        SqlStr += ControlChars.Lf & " sl_rbon DOUBLE DEFAULT 0, "            '본인부담금(급여)
        SqlStr += ControlChars.Lf & " sl_rjang DOUBLE DEFAULT 0, "            '장애특례자부담금
        SqlStr += ControlChars.Lf & " sl_rdaebul DOUBLE DEFAULT 0, "            '공단부담금
        SqlStr += ControlChars.Lf & " sl_rsutak DOUBLE DEFAULT 0, "            '수탁금액(심사비)
        SqlStr += ControlChars.Lf & " sl_rsimsa DOUBLE DEFAULT 0, "            '심사금액
        SqlStr += ControlChars.Lf & " sl_jinchalmyung VARCHAR(40) DEFAULT '', "  '진찰명세
        SqlStr += ControlChars.Lf & " sl_saupmyung VARCHAR(100) DEFAULT '', "   '사업자명
        SqlStr += ControlChars.Lf & " sl_enctype VARCHAR(1) DEFAULT 'Y', "
        ' The key spans all ten NOT NULL columns. A second insert with the same ten values fails
        ' instead of adding a row, even if its amounts differ.
        SqlStr += ControlChars.Lf & " PRIMARY KEY ( sl_ym, sl_saup, sl_weibgu, sl_gubun, sl_jupsuno, sl_chart, sl_yuhyung, sl_jinchal, sl_ackgubun, sl_gidup )) "
        ' Aria with Transactional=0 is a MariaDB table setting that makes the table not
        ' crash-safe; its contents are recreated on every call anyway.
        SqlStr += ControlChars.Lf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, SqlStr, "test")

        '임시 심사결과삭감테이블
        SqlStr = " DROP TABLE  if exists  " & srTable & " "
        ' Same drop-then-create step for the review-result table.
        My_EXECUTE(myCon, SqlStr, "test")

        ' The first ten columns mirror the claim table's key columns under an sr_ prefix, so a row
        ' here lines up with a claim row that has the same ten values.
        SqlStr = " CREATE TABLE " & srTable & " ( "
        SqlStr += ControlChars.Lf & " sr_ym VARCHAR(6) NOT NULL, "                          '1 년월 
        SqlStr += ControlChars.Lf & " sr_saup CHAR(2) NOT NULL, "                           '2 사업단위
        SqlStr += ControlChars.Lf & " sr_weibgu CHAR(1) NOT NULL, "                         '1 외/입구분
        SqlStr += ControlChars.Lf & " sr_gubun CHAR(1) NOT NULL, "                          '3 외래/입원구분
        SqlStr += ControlChars.Lf & " sr_jupsuno VARCHAR(7) NOT NULL, "                     '4 접수번호
        SqlStr += ControlChars.Lf & " sr_chart CHAR(8) NOT NULL, "                          '5 차트번호
        SqlStr += ControlChars.Lf & " sr_yuhyung CHAR(2) NOT NULL, "                        '6 청구구분코드
        SqlStr += ControlChars.Lf & " sr_jinchal CHAR(2) NOT NULL, "                        '7 청구구분코드
        SqlStr += ControlChars.Lf & " sr_ackgubun VARCHAR(3) NOT NULL, "                    '7 청구구분코드
        SqlStr += ControlChars.Lf & " sr_gidup INTEGER NOT NULL, "                          '7 청구번호
        SqlStr += ControlChars.Lf & " sr_julno INTEGER NOT NULL, "                          '7 전수번호
        SqlStr += ControlChars.Lf & " sr_sayu CHAR(2) NOT NULL, "                           '7 심사사유 F|E
        SqlStr += ControlChars.Lf & " sr_yscode VARCHAR(20) DEFAULT ' ', "                  '7 수가코드 
        SqlStr += ControlChars.Lf & " sr_ycode VARCHAR(9) DEFAULT ' ', "                    '7 수가코드 
        SqlStr += ControlChars.Lf & " sr_hcode CHAR(2) DEFAULT ' ', "                       '진료행위코드
        SqlStr += ControlChars.Lf & " sr_mcode CHAR(2) DEFAULT ' ', "                       '17 금액구분
        SqlStr += ControlChars.Lf & " sr_myung VARCHAR(60) DEFAULT ' ', "                   '24 내역
        SqlStr += ControlChars.Lf & " sr_yakgu CHAR(1) DEFAULT ' ', "                       '21 내역
        SqlStr += ControlChars.Lf & " sr_gasan CHAR(1) DEFAULT ' ', "                       '16 선택진료료율, 7:신의료기술 율｜8:환산지급율(DRG방식)  zz:가산금
        SqlStr += ControlChars.Lf & " sr_danga DOUBLE DEFAULT 0, "                          '26 금액
        SqlStr += ControlChars.Lf & " sr_kumak DOUBLE DEFAULT 0, "                          '26 금액
        SqlStr += ControlChars.Lf & " sr_jojung DOUBLE DEFAULT 0, "                         '26 금액
        SqlStr += ControlChars.Lf & " sr_jogasan DOUBLE DEFAULT 0, "                        '26 금액
        SqlStr += ControlChars.Lf & " sr_sayumyung VARCHAR(255) DEFAULT ' ', "              '26 내역
        ' The key adds sr_julno and sr_sayu to the claim key, so one claim can hold many rows, one
        ' per line number and reason code.
        SqlStr += ControlChars.Lf & " PRIMARY KEY ( sr_ym, sr_saup, sr_weibgu, sr_gubun, sr_jupsuno, sr_chart, sr_yuhyung, "
        SqlStr += ControlChars.Lf & " sr_jinchal, sr_ackgubun, sr_gidup, sr_julno, sr_sayu )) "
        SqlStr += ControlChars.Lf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, SqlStr, "test")

        '수가코드정리
        If TableExist(myCon, "", "test", syTable, False) = True Then
            ' Unlike the two tables above, existence is checked through TableExist before the
            ' drop; the CREATE below runs in either case.
            SqlStr = " DROP TABLE " & syTable & " "
            My_EXECUTE(myCon, SqlStr, "test")
        End If

        ' ss_yscode, ss_ycode and ss_danga are NOT NULL because together they form the key; the
        ' remaining columns default to a space or 0.
        SqlStr = " CREATE TABLE " & syTable & " ( "
        SqlStr += ControlChars.Lf & " ss_yscode VARCHAR(20) NOT NULL, "                     '7 수가코드 
        SqlStr += ControlChars.Lf & " ss_ycode VARCHAR(9) NOT NULL, "                       '7 수가코드 
        SqlStr += ControlChars.Lf & " ss_danga DOUBLE NOT NULL, "                           '금액
        SqlStr += ControlChars.Lf & " ss_hcode CHAR(2) DEFAULT ' ', "                       '진료행위코드
        SqlStr += ControlChars.Lf & " ss_mcode CHAR(2) DEFAULT ' ', "                       '금액구분
        SqlStr += ControlChars.Lf & " ss_myung VARCHAR(60) DEFAULT ' ', "                   '명칭
        SqlStr += ControlChars.Lf & " ss_kumak DOUBLE DEFAULT 0, "                          '금액
        SqlStr += ControlChars.Lf & " ss_jkumak DOUBLE DEFAULT 0, "                         '비급여재료대
        SqlStr += ControlChars.Lf & " ss_jogasan DOUBLE DEFAULT 0, "                        '가산금액
        ' Because the unit price is part of the key, the same code pair can appear once per
        ' distinct price. For example, one code priced at 1000 and at 1200 gives two rows.
        SqlStr += ControlChars.Lf & " PRIMARY KEY ( ss_yscode, ss_ycode, ss_danga )) "
        SqlStr += ControlChars.Lf & " ENGINE=Aria, Row_Format=Page, Transactional=0 "
        My_EXECUTE(myCon, SqlStr, "test")

    End Sub


    ''' <summary>
    ''' Sym and Eym are month strings compared as text against six-character months. Saup always
    ''' filters the round lookup, and Weibgu filters it unless it is "9". The grid ends up listing
    ''' only the claims that found a round.
    ''' </summary>
    Private Sub SimsaChasuLoad(ByVal Saup As String, ByVal Sym As String, ByVal Eym As String, ByVal Gubun As String, ByVal Weibgu As String)
        Dim i As Integer
        Dim SqlStr As String = String.Empty
        Dim dt As DataTable
        Dim ChasuTmpTables As DataTable

        Dim ChasuRows As DataRow
        Dim ChasuSubRow As DataRow

        Dim iChungno As String

        Dim sGubunCode As String = ""
        Dim sChungguCode As String = ""
        Dim SqlAddStr As String = ""
        Dim SqlAddStr2 As String = ""

        Dim dataColSaup As DataColumn
        Dim dataColSde As DataColumn
        Dim dataColGubun As DataColumn
        Dim dataColChasu As DataColumn
        Dim dataColWeib As DataColumn
        Dim dataColHan As DataColumn
        Dim dataColYmd As DataColumn
        Dim dataColWeek As DataColumn

        Dim chasuRow() As DataRow
        Dim rvtyear As String


        ' Maps the screen's Gubun choice to a claim code and a one-letter category code for
        ' sebuJogunSql1 and sebuJogunSql2. Any unlisted value, including "0", falls to "99" and
        ' "z"; for example, Gubun "6" gives "05" and "l".
        Select Case Gubun
            Case "1"
                sChungguCode = "04"
                sGubunCode = "b"

            Case "2"
                sChungguCode = "05"
                sGubunCode = "b"
            Case "3"
                sChungguCode = "04"
                sGubunCode = "d"
            Case "4"
                sChungguCode = "04"
                sGubunCode = "o"
            Case "5"
                sChungguCode = "04"
                sGubunCode = "l"
            Case "6"
                sChungguCode = "05"
                sGubunCode = "l"
            Case "7"
                sChungguCode = "05"
                sGubunCode = "c"
            Case "8"
                sChungguCode = "04"
                sGubunCode = "m"
            Case "9"
                sChungguCode = "05"
                sGubunCode = "t"
            Case "10"
                sChungguCode = "05"
                sGubunCode = "n"
            Case "11"
                sChungguCode = "05"
                sGubunCode = "p"
            Case "12"
                sChungguCode = "04"
                sGubunCode = "w"
            Case "13"
                sChungguCode = "05"
                sGubunCode = "w"
            Case "14"
                sChungguCode = "07"
                sGubunCode = "j"
            Case "15"
                sChungguCode = "07"
                sGubunCode = "k"
            Case Else
                sChungguCode = "99"
                sGubunCode = "z"
        End Select

        ' The grid is emptied before any query, so each early Exit Sub below leaves it blank
        ' instead of showing the previous list.
        With sprChasu.Sheets(0)
            If .RowCount > 0 Then
                .RemoveRows(0, .RowCount)
            End If
            .RowCount = 0
        End With


        ' Gubun "14" and "15" skip the f0102 part; every other value builds it.
        Select Case Trim(Gubun)
            Case "14", "15"
                SqlAddStr = ""
            Case Else
                ' The month for an f0102 row is the first six characters of f0102_chnum. The NOT
                ' IN subquery removes any claim number that also has a 7ET row in the same range.
                SqlAddStr = " SELECT '' AS chk, f1.f0102_jupnum as jupsunum, '' AS jabokiho, f1.f0102_chnum as chungguno, "
                SqlAddStr += ControlChars.NewLine & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & " LEFT(f1.f0102_chnum, 6)  as ym, f1.f0102_chunggu as chunggu, f1.f0102_bojonggubun as boGu FROM f0102 f1 "
                SqlAddStr += ControlChars.NewLine & " WHERE LEFT(f1.f0102_chnum, 6) >= '" & MySqlHelper.EscapeString(Sym & "") & "' "
                SqlAddStr += ControlChars.NewLine & " AND LEFT(f1.f0102_chnum, 6) <= '" & MySqlHelper.EscapeString(Eym & "") & "' "
                SqlAddStr += ControlChars.NewLine & " AND f1.f0102_gubun = '7AT' "
                SqlAddStr += ControlChars.NewLine & " AND f1.f0102_chnum NOT IN ( SELECT f2.f0102_chnum FROM f0102 f2 "
                SqlAddStr += ControlChars.NewLine & "                             WHERE LEFT(f2.f0102_chnum, 6) >= '" & MySqlHelper.EscapeString(Sym & "") & "' "
                SqlAddStr += ControlChars.NewLine & "                             AND LEFT(f2.f0102_chnum, 6) <= '" & MySqlHelper.EscapeString(Eym & "") & "' "
                SqlAddStr += ControlChars.NewLine & "                             AND f2.f0102_gubun = '7ET' "
                SqlAddStr += ControlChars.NewLine & "                             AND f2.f0102_chnum = f1.f0102_chnum ) "

                ' The text from sebuJogunSql1 is appended right after the NOT IN condition, so
                ' whatever it returns must be valid SQL at that point in the WHERE clause.
                SqlAddStr += ControlChars.NewLine & sebuJogunSql1(sGubunCode, sChungguCode)
        End Select

        ' "0", "14" and "15" add the n0102 part. For "0" both parts are built and joined below.
        Select Case Trim(Gubun)
            Case "0", "14", "15"
                ' Returns the same seven aliases in the same order as the f0102 select, which
                ' UNION ALL needs for the columns to line up. Here jabokiho is read from n0102,
                ' while f0102 rows carry an empty string.
                SqlAddStr2 += ControlChars.NewLine & " SELECT '' as chk, n1.n0102_acnumber as jupsunum, n1.n0102_jabokiho as jabokiho, n1.n0102_chungguno as chungguno,"
                SqlAddStr2 += ControlChars.NewLine & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & "n1.n0102_ym as ym, n1.n0102_chunggu as chunggu, n1.n0102_bogubun as boGu FROM n0102 n1 "
                SqlAddStr2 += ControlChars.NewLine & " WHERE n1.n0102_ym >= '" & MySqlHelper.EscapeString(Sym & "") & "' "
                SqlAddStr2 += ControlChars.NewLine & " AND n1.n0102_ym <= '" & MySqlHelper.EscapeString(Eym & "") & "' "
                SqlAddStr2 += ControlChars.NewLine & " AND n1.n0102_acgubun = '7AT' "
                SqlAddStr2 += ControlChars.NewLine & " AND n1.n0102_chungguno not in ( SELECT n2.n0102_chungguno FROM n0102 n2 "
                SqlAddStr2 += ControlChars.NewLine & "                                WHERE LEFT(n2.n0102_ym, 6) >= '" & MySqlHelper.EscapeString(Sym & "") & "' "
                SqlAddStr2 += ControlChars.NewLine & "                                AND LEFT(n2.n0102_ym, 6) <= '" & MySqlHelper.EscapeString(Eym & "") & "' "
                SqlAddStr2 += ControlChars.NewLine & "                                AND n2.n0102_acgubun = '7ET' "
                SqlAddStr2 += ControlChars.NewLine & "                                AND n2.n0102_chungguno = n1.n0102_chungguno ) "
                ' sebuJogunSql2 gets only the category code; for Gubun "0" that code is "z".
                SqlAddStr2 += ControlChars.NewLine & sebuJogunSql2(sGubunCode)
        End Select

        ' Exits before querying when no part was built; the grid has already been cleared above.
        If Trim(SqlAddStr) = "" And Trim(SqlAddStr2) = "" Then Exit Sub
        ' UNION ALL keeps duplicate rows, so the two sources are simply stacked.
        If Trim(SqlAddStr) <> "" And Trim(SqlAddStr2) <> "" Then
            SqlStr = SqlAddStr
            SqlStr += ControlChars.NewLine & " UNION ALL "
            SqlStr += ControlChars.NewLine & SqlAddStr2
        ElseIf Trim(SqlAddStr) <> "" Then
            SqlStr = SqlAddStr
        ElseIf Trim(SqlAddStr2) <> "" Then
            SqlStr = SqlAddStr2
        End If

        ' The ORDER BY comes after the last select, so with UNION ALL it sorts the combined result
        ' by the ym and jupsunum aliases.
        SqlStr += ControlChars.NewLine & " ORDER BY ym, jupsunum ASC  "
        dt = My_SELECT(myCon, SqlStr, "")
        ' When no claims are found, the table is released and the method ends, leaving the cleared
        ' grid empty.
        If dt.Rows.Count < 1 Then
            dt.Dispose()
            dt = Nothing
            Exit Sub
        Else
            ' These columns receive the values copied from chasu. Only chasu_chasu is typed as
            ' Integer; the rest keep the DataColumn default of String.
            dataColSaup = New DataColumn("chasu_saup")
            dataColSde = New DataColumn("chasu_sde")
            dataColGubun = New DataColumn("chasu_gubun")
            dataColChasu = New DataColumn("chasu_chasu", GetType(Integer))
            dataColWeib = New DataColumn("chasu_weibgu")
            dataColHan = New DataColumn("chasu_han")
            dataColYmd = New DataColumn("chasu_ymd")
            dataColWeek = New DataColumn("chasu_week")

            dt.Columns.Add(dataColSaup)
            dt.Columns.Add(dataColSde)
            dt.Columns.Add(dataColGubun)
            dt.Columns.Add(dataColChasu)
            dt.Columns.Add(dataColWeib)
            dt.Columns.Add(dataColHan)
            dt.Columns.Add(dataColYmd)
            dt.Columns.Add(dataColWeek)

            For Each ChasuRows In dt.Rows

                ' One chasu query runs per claim row, matched on month, the claim sequence number
                ' parsed below, Saup and, optionally, Weibgu.
                SqlStr = " SELECT chasu_saup, chasu_sde, chasu_gubun, chasu_chamgo, chasu_chasu, chasu_weibgu, chasu_han, chasu_ymd, chasu_week FROM chasu "
                SqlStr += ControlChars.NewLine & " WHERE chasu_ym = '" & MySqlHelper.EscapeString(ChasuRows.Item("ym") & "") & "' "

                ' The number comes from the claim number. If its seventh character is "D" in
                ' either case, the three characters after it are read; otherwise the four
                ' characters from position seven are read. Val then makes a number, so
                ' "202403D012" gives 12 and "2024030034" gives 34.
                If Mid(ChasuRows.Item("chungguno"), 7, 1).ToUpper = "D" Then
                    iChungno = Val(Mid(Trim(ChasuRows.Item("chungguno")), 8, 3))
                Else
                    iChungno = Val(Mid(Trim(ChasuRows.Item("chungguno")), 7, 4))
                End If

                rvtyear = Strings.Left(ChasuRows.Item("chungguno"), 6)
                ' iChungno holds the numeric text produced by Val and is added without quotes, so
                ' chasu_chungno is compared as a number.
                SqlStr += ControlChars.NewLine & " AND chasu_chungno = " & iChungno & " "

                SqlStr += ControlChars.NewLine & " AND chasu_saup = '" & MySqlHelper.EscapeString(Saup & "") & "' "
                ' Weibgu "9" drops the in/out filter, so rounds with any in/out code match.
                If Trim(Weibgu) <> "9" Then
                    SqlStr += ControlChars.NewLine & " AND chasu_weibgu = '" & MySqlHelper.EscapeString(Weibgu & "") & "' "
                End If

                ChasuTmpTables = My_SELECT(myCon, SqlStr, "")

                ' When several chasu rows match, only the first is copied. AcceptChanges after
                ' EndEdit returns the row to Unchanged, so it stays among the current rows that
                ' Select returns below.
                If ChasuTmpTables.Rows.Count > 0 Then
                    ChasuRows.BeginEdit()
                    ChasuRows.Item("chasu_saup") = ChasuTmpTables.Rows(0).Item("chasu_saup")
                    ChasuRows.Item("chasu_sde") = ChasuTmpTables.Rows(0).Item("chasu_sde")
                    ChasuRows.Item("chasu_gubun") = ChasuTmpTables.Rows(0).Item("chasu_gubun")
                    ChasuRows.Item("chasu_chasu") = ChasuTmpTables.Rows(0).Item("chasu_chasu")
                    ChasuRows.Item("chasu_weibgu") = ChasuTmpTables.Rows(0).Item("chasu_weibgu")
                    ChasuRows.Item("chasu_han") = ChasuTmpTables.Rows(0).Item("chasu_han")
                    ChasuRows.Item("chasu_ymd") = ChasuTmpTables.Rows(0).Item("chasu_ymd")
                    ChasuRows.Item("chasu_week") = ChasuTmpTables.Rows(0).Item("chasu_week")
                    ChasuRows.EndEdit()
                    ChasuRows.AcceptChanges()
                Else
                    ' A claim with no matching round is marked Deleted. It stays counted in
                    ' dt.Rows but is left out of the sorted Select below.
                    ChasuRows.Delete()
                End If

                ChasuTmpTables.Dispose()
                ChasuTmpTables = Nothing
            Next

            ' dt.Rows.Count still counts the deleted rows, so this row count is an upper bound.
            ' For example, 5 claims with 2 unmatched reserve 6 rows here, fill rows 0 to 2, and
            ' are trimmed to 3 at the end.
            sprChasu.Sheets(0).RowCount = dt.Rows.Count + 1

            ' The other chasu_* columns are untyped, so they hold strings and sort as text, while
            ' chasu_chasu is an Integer column, so 9 sorts before 10. Select with a sort and no row-state argument
            ' returns current rows, so deleted rows are left out.
            chasuRow = dt.Select("", " ym ASC, chasu_weibgu, chasu_gubun ASC, chasu_chasu ASC, chasu_week ASC ")


            With sprChasu.Sheets(0)

                ' i is still 0 from its declaration and only advances for rows written, so the
                ' filled grid rows are contiguous from row 0.
                For j As Integer = 0 To chasuRow.Count - 1
                    ChasuSubRow = chasuRow(j)
                    If ChasuSubRow.RowState <> DataRowState.Deleted Then
                        ' A new checkbox cell type is made for each row; it shows the okCheck
                        ' image when checked and no image when unchecked. Both branches below set
                        ' True, so every listed claim starts checked.
                        Dim checkBoxcellt As New FarPoint.Win.Spread.CellType.CheckBoxCellType
                        checkBoxcellt.Picture.True = My.Resources.okCheck
                        checkBoxcellt.Picture.False = Nothing
                        .Cells(i, .Columns("C").Index).CellType = checkBoxcellt
                        If Trim(sGubunCode) = "z" Then
                            .Cells(i, .Columns("C").Index).Value = True
                        Else
                            .Cells(i, .Columns("C").Index).Value = True
                        End If

                        ' Cells are located by column name, so each name used here must exist
                        ' among the sheet's columns.
                        .Cells(i, .Columns("차수").Index).Value = Trim(ChasuSubRow.Item("chasu_chasu") & "")

                        ' The text comes from ChungCodeMyungSeek using boGu and the round type,
                        ' and the raw boGu stays in Tag. Item("bogu") finds the boGu alias because
                        ' DataTable column lookup falls back to a case-insensitive match.
                        .Cells(i, .Columns("유형").Index).Value = ChungCodeMyungSeek(ChasuSubRow.Item("bogu"), Trim(ChasuSubRow.Item("chasu_gubun") & ""))
                        .Cells(i, .Columns("유형").Index).Tag = Trim(ChasuSubRow.Item("bogu") & "")


                        .Cells(i, .Columns("청구유형").Index).Value = ChungguSeek(Trim(ChasuSubRow.Item("chunggu") & ""))

                        .Cells(i, .Columns("청구번호").Index).Value = Trim(ChasuSubRow.Item("chungguno") & "")

                        .Cells(i, .Columns("접수번호").Index).Value = Trim(ChasuSubRow.Item("jupsunum") & "")
                        .Cells(i, .Columns("접수일자").Index).Value = Trim(ChasuSubRow.Item("chasu_ymd") & "")
                        .Cells(i, .Columns("sde").Index).Value = Trim(ChasuSubRow.Item("chasu_sde") & "")
                        .Cells(i, .Columns("청구유형구분").Index).Value = Trim(ChasuSubRow.Item("chasu_gubun") & "")
                        .Cells(i, .Columns("외/입").Index).Value = Trim(ChasuSubRow.Item("chasu_weibgu") & "")
                        ' Only in/out code "1" is shown as 입원; any other value, including empty,
                        ' is shown as 외래.
                        .Cells(i, .Columns("외래/입원").Index).Value = If(Trim(ChasuSubRow.Item("chasu_weibgu") & "") = "1", "입원", "외래")

                        .Cells(i, .Columns("한방").Index).Value = Trim(ChasuSubRow.Item("chasu_han") & "")
                        ' Val turns the month into a number, which is formatted with a dash:
                        ' "202403" becomes 202403 and then "2024-03". An empty month gives
                        ' "0000-00".
                        .Cells(i, .Columns("진료월").Index).Value = Format(Val(Trim(ChasuSubRow.Item("ym") & "")), "0000-00")

                        ' The 자보기호 cell is filled only when boGu is "07"; other rows leave it
                        ' empty.
                        If Trim(ChasuSubRow.Item("bogu") & "") = "07" Then
                            .Cells(i, .Columns("자보기호").Index).Value = Trim(ChasuSubRow.Item("jabokiho") & "")
                        End If

                        .Cells(i, .Columns("사업").Index).Value = Trim(ChasuSubRow.Item("chasu_saup") & "")
                        ' Shows the name from weekNameSeek while Tag keeps the raw chasu_week code
                        ' for later use.
                        .Cells(i, .Columns("청구단위").Index).Value = weekNameSeek(Trim(ChasuSubRow.Item("chasu_week") & ""))
                        .Cells(i, .Columns("청구단위").Index).Tag = Trim(ChasuSubRow.Item("chasu_week") & "")
                        i += 1

                    End If
                Next

                ' Cuts the extra rows reserved from dt.Rows.Count down to the last row that holds
                ' data.
                .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End With

            dt.Dispose()
            dt = Nothing
        End If

    End Sub

End Class
