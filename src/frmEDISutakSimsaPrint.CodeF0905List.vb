' Fills sheets of the sprJungsan spreadsheet with data for one month, read from MySQL through
' My_SELECT and written with My_EXECUTE. CodeList and F0905List each join f0903 to f0904 or f0905
' on five key columns for rows whose tymd begins with Ym. They write one sheet row per joined
' record, into sheet 2 and sheet 4 respectively. CodeSum builds a totals view. TempADD recreates
' test.sstotal through TempTableCreate and accumulates ilto and jokumak per key into it.
' TempDisplay then reads that table back into sheet 3 with subtotal rows and drops it, so TempADD
' must run before TempDisplay.
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord
Imports MySql.Data.MySqlClient

Partial Public Class frmEDISutakSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Maps Nothing to an empty string before escaping, so unset values can be passed. The result
    ''' carries no quotes of its own, and every caller here wraps it in single quotes.
    ''' </summary>
    Private Shared Function SqlStr(ByVal Value As String) As String
        Return MySqlHelper.EscapeString(If(Value, ""))
    End Function

    ''' <summary>
    ''' Ym must equal the first six characters of f0904_tymd exactly, so a Ym longer than six
    ''' characters matches no row.
    ''' </summary>
    Private Sub CodeList(ByVal Ym As String)
        Dim DtList As DataTable
        Dim Sql As String
        Dim Sv As FarPoint.Win.Spread.SheetView
        Dim i As Integer
        Dim sCode As String
        Dim sSa As String
        Dim A_Data As DataRow

        ' The comma join is an inner join on all five columns, so f0904 rows without a matching
        ' f0903 row are left out. Each detail row gets the f0903 columns, such as suname, of its
        ' own header.
        Sql = " SELECT * FROM f0903, f0904 "
        Sql = Sql & " WHERE f0903_simsachasu = f0904_simsachasu "
        Sql = Sql & " AND f0903_tymd = f0904_tymd "
        Sql = Sql & " AND f0903_jupsuno = f0904_jupsuno "
        Sql = Sql & " AND f0903_chilyun = f0904_chilyun "
        Sql = Sql & " AND f0903_milyun = f0904_milyun "
        Sql = Sql & " AND LEFT(f0904_tymd, 6) = '" & SqlStr(Ym) & "' "
        ' This ordering alone fixes the order of rows on the sheet.
        Sql = Sql & " ORDER BY f0904_jupsuno ASC, f0904_chilyun ASC, f0904_milyun ASC, f0904_gyobu ASC, f0904_julno ASC, f0904_dup ASC "

        DtList = My_SELECT(myCon, Sql, WSREC.DBDir)
        ' On an empty result the sheet keeps whatever it showed before, since RowCount is not
        ' changed.
        If DtList.Rows.Count = 0 Then
            DtList = Nothing
            Exit Sub
        End If

        Sv = Me.sprJungsan.Sheets(2)

        i = 0
        With DtList
            ' RowCount is set to the exact record count before writing, so every index i from 0 to
            ' Count-1 is a valid row.
            Sv.RowCount = .Rows.Count

            For Each A_Data In .Rows
                sCode = Trim(A_Data.Item("f0904_ycode") & "")
                sSa = Trim(A_Data.Item("f0904_sayu") & "")

                Sv.Cells(i, 0).Value = Trim(A_Data.Item("f0903_simsachasu") & "")
                Sv.Cells(i, 1).Value = Trim(A_Data.Item("f0903_jupsuno") & "")
                ' myVal turns the text into a number that the mask splits into groups of four, two
                ' and two digits, e.g. 12345678 becomes "1234-56-78".
                Sv.Cells(i, 2).Value = Format(myVal(Trim(A_Data.Item("f0903_tymd") & "")), "0000-00-00")
                Sv.Cells(i, 3).Value = Trim(A_Data.Item("f0903_chilyun") & "")
                Sv.Cells(i, 4).Value = Trim(A_Data.Item("f0904_milyun") & "")
                Sv.Cells(i, 5).Value = Trim(A_Data.Item("f0903_suname") & "")
                Sv.Cells(i, 6).Value = Trim(A_Data.Item("f0904_gyobu") & "")
                Sv.Cells(i, 7).Value = Trim(A_Data.Item("f0904_julno") & "")
                Sv.Cells(i, 8).Value = sCode
                Sv.Cells(i, 9).Value = ysMyungSeek(sCode)
                ' Writes the sayu code, one space, then SayuSeek's result for that code; an empty
                ' code leaves a leading space.
                Sv.Cells(i, 10).Value = Trim(sSa) & " " & SayuSeek("0", "D", sSa, "")
                ' The mask gives two to four decimals: 1234.5 shows as "1,234.50" and 0.12345 as
                ' "0.1235".
                Sv.Cells(i, 11).Value = Format(A_Data.Item("f0904_htoyak"), "#,##0.00##")
                Sv.Cells(i, 12).Value = Format(A_Data.Item("f0904_ilto"), "#,##0.00")
                Sv.Cells(i, 13).Value = Format(A_Data.Item("f0904_chongto"), "##0")
                ' "#,###" has no zero digit placeholder, so a zero amount becomes an empty string.
                Sv.Cells(i, 14).Value = Format(A_Data.Item("f0904_jokumak"), "#,###")
                Sv.Cells(i, 15).Value = Trim(A_Data.Item("f0904_phamkiho") & "")
                Sv.Cells(i, 16).Value = Trim(A_Data.Item("f0904_phammyung") & "")
                Sv.Cells(i, 17).Value = Trim(A_Data.Item("f0904_phamjupsuno") & "")
                Sv.Cells(i, 18).Value = Trim(A_Data.Item("f0904_phamjupsuyear") & "")
                Sv.Cells(i, 19).Value = Trim(A_Data.Item("f0904_phammilyun") & "")
                ' A blank bigo becomes one space, so the last column always holds data.
                Sv.Cells(i, 20).Value = IIf(Trim(A_Data.Item("f0904_bigo") & "") = "", Space(1), Trim(A_Data.Item("f0904_bigo") & ""))

                i = i + 1
                ' BarValue is given the rows done so far and the total after every row.
                Call BarValue(i, .Rows.Count, "조회 중...")
            Next
        End With

        ' Every row up to the last one holding data is made 1.1 times its preferred height, e.g.
        ' 20 becomes 22.
        Dim lastrow As Integer = Sv.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
        i = 0
        Do While i <= lastrow
            Sv.Rows(i).Height = Sv.Rows(i).GetPreferredHeight * 1.1
            i = i + 1
        Loop

        Sv = Nothing
        DtList = Nothing
    End Sub

    ''' <summary>
    ''' Dropping first means the following CREATE always builds a fresh, empty table, so totals
    ''' never carry over from an earlier run. The five-column primary key matches the lookup in
    ''' TempADD, which is why TempADD checks before inserting.
    ''' </summary>
    Friend Shared Sub TempTableCreate()
        Dim Sql As String

        Sql = " DROP TABLE IF EXISTS test.sstotal "
        Call My_EXECUTE(myCon, Sql, WSREC.DBDir)

        Sql = " CREATE TABLE IF NOT EXISTS test.sstotal ( "
        Sql = Sql & " sst_simsachasu VARCHAR(8) NOT NULL, "
        Sql = Sql & " sst_tymd VARCHAR(8) NOT NULL, "
        Sql = Sql & " sst_jupsuno VARCHAR(7) NOT NULL, "
        Sql = Sql & " sst_chilyun VARCHAR(3) NOT NULL, "
        Sql = Sql & " sst_ycode VARCHAR(9) NOT NULL, "
        Sql = Sql & " sst_ymyung VARCHAR(255) DEFAULT ' ', "
        Sql = Sql & " sst_ilto FLOAT DEFAULT 0, "
        Sql = Sql & " sst_jokumak DOUBLE DEFAULT 0, "
        Sql = Sql & " sst_gmcode VARCHAR(8) DEFAULT ' ', "
        Sql = Sql & " sst_gmmyung VARCHAR(255) DEFAULT ' ', "
        Sql = Sql & " PRIMARY KEY ( sst_simsachasu, sst_tymd, sst_jupsuno, sst_chilyun, sst_ycode )) ;"
        Call My_EXECUTE(myCon, Sql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' TempADD fills test.sstotal and TempDisplay reads it, so this order is required.
    ''' </summary>
    Private Sub CodeSum(ByVal Ym As String)
        Call TempADD(Ym)
        Call TempDisplay(Me.sprJungsan.Sheets(3))
    End Sub

    ''' <summary>
    ''' Collapses f0904 rows of month Ym into one sstotal row per simsachasu, tymd, jupsuno, chilyun
    ''' and ycode, summing ilto and jokumak. milyun is not part of that key. For example, two rows
    ''' sharing the key with ilto 1.5 and 2.0 give one row with ilto 3.5.
    ''' </summary>
    Private Sub TempADD(ByVal Ym As String)
        Dim Sql As String
        Dim DtList As DataTable
        Dim sSimsachasu As String
        Dim sJupsuno As String
        Dim sTymd As String
        Dim sChilyun As String
        Dim sYmyung As String
        Dim fIlto As Single
        Dim dJokumak As Double

        Dim sG As String = ""
        Dim sGM As String = ""

        '테이블 생성
        Call TempTableCreate()

        Sql = " SELECT f0904_simsachasu, f0904_jupsuno, f0904_tymd, f0904_chilyun, f0904_ycode, f0904_ilto, f0904_jokumak FROM f0904 "
        Sql = Sql & " WHERE LEFT(f0904_tymd, 6) = '" & SqlStr(Ym) & "' "
        Sql = Sql & " ORDER BY f0904_jupsuno ASC, f0904_chilyun ASC, f0904_ycode "

        DtList = My_SELECT(myCon, Sql, WSREC.DBDir)
        If DtList.Rows.Count = 0 Then
            DtList = Nothing
            Exit Sub
        End If

        With DtList
            Dim i As Integer
            Dim iCnt As Integer

            i = 0
            iCnt = .Rows.Count

            For Each A_Data As DataRow In .Rows
                sSimsachasu = Trim(A_Data.Item("f0904_simsachasu") & "")
                sJupsuno = Trim(A_Data.Item("f0904_jupsuno") & "")
                sTymd = Trim(A_Data.Item("f0904_tymd") & "")
                sChilyun = Trim(A_Data.Item("f0904_chilyun") & "")
                ' YCODE is not declared in this method, so the value assigned here stays visible
                ' outside it after the loop.
                YCODE = Trim(A_Data.Item("f0904_ycode") & "")
                sYmyung = ysMyungSeek(YCODE)
                ' These assignments convert the column value directly with no & "" guard, so a
                ' DBNull here raises a cast error.
                fIlto = A_Data.Item("f0904_ilto")
                dJokumak = A_Data.Item("f0904_jokumak")

                ' sG and sGM are not reset for each row, so whatever they hold after this call is
                ' what gets inserted.
                Call gmCodeSeek(YCODE, sG, sGM)

                '검색
                Sql = " SELECT 1 FROM test.sstotal "
                Sql = Sql & " WHERE sst_simsachasu = '" & SqlStr(sSimsachasu) & "' "
                Sql = Sql & " AND sst_tymd = '" & SqlStr(sTymd) & "' "
                Sql = Sql & " AND sst_jupsuno = '" & SqlStr(sJupsuno) & "' "
                Sql = Sql & " AND sst_chilyun = '" & SqlStr(sChilyun) & "' "
                Sql = Sql & " AND sst_ycode = '" & SqlStr(YCODE) & "' "
                ' Decides between creating the key's row and adding to it, which avoids a
                ' duplicate primary key on the INSERT.
                If My_SELECT(myCon, Sql, WSREC.DBDir).Rows.Count = 0 Then
                    '생성
                    Sql = " INSERT INTO test.sstotal VALUES ( "
                    Sql = Sql & " '" & SqlStr(sSimsachasu) & "', '" & SqlStr(sTymd) & "', '" & SqlStr(sJupsuno) & "', '" & SqlStr(sChilyun) & "', '" & SqlStr(YCODE) & "', "
                    ' The VALUES list is positional, so its order must match the column order in
                    ' TempTableCreate.
                    Sql = Sql & " '" & SqlStr(sYmyung) & "', " & fIlto & ", " & dJokumak & ", '" & SqlStr(sG) & "', '" & SqlStr(sGM) & "' ) "
                    Call My_EXECUTE(myCon, Sql, WSREC.DBDir)
                Else
                    Sql = " UPDATE test.sstotal SET "
                    ' Adds to the stored totals instead of replacing them; this is where the
                    ' summing happens.
                    Sql = Sql & " sst_ilto = sst_ilto + " & fIlto & ", "
                    Sql = Sql & " sst_jokumak = sst_jokumak + " & dJokumak & " "
                    Sql = Sql & " WHERE sst_simsachasu = '" & SqlStr(sSimsachasu) & "' "
                    Sql = Sql & " AND sst_tymd = '" & SqlStr(sTymd) & "' "
                    Sql = Sql & " AND sst_jupsuno = '" & SqlStr(sJupsuno) & "' "
                    Sql = Sql & " AND sst_chilyun = '" & SqlStr(sChilyun) & "' "
                    Sql = Sql & " AND sst_ycode = '" & SqlStr(YCODE) & "' "
                    Call My_EXECUTE(myCon, Sql, WSREC.DBDir)
                End If

                i = i + 1
                Call BarValue(i, iCnt, "TempTable데이터 생성 중...")
            Next
        End With

        DtList = Nothing
    End Sub

    ''' <summary>
    ''' Rows come back ordered by jupsuno, chilyun, gmcode and ycode and are grouped on two levels.
    ''' The outer group is keyed by simsachasu, jupsuno, tymd and chilyun; the inner group is keyed
    ''' by gmcode within it. Because the method is Shared, it takes the target sheet as a parameter.
    ''' </summary>
    Friend Shared Sub TempDisplay(ByVal Sv As FarPoint.Win.Spread.SheetView)
        Dim DtList As DataTable
        Dim Sql As String
        Dim i As Integer, iCnt As Integer
        Dim iRow As Integer

        Dim sJupsu As String
        Dim sTymd As String
        Dim sSimsaCha As String
        Dim sYcode As String
        Dim sYmyung As String
        Dim fIlto As Single
        Dim dJOkumak As Double
        Dim sG As String
        Dim sGM As String
        Dim sJung As String

        ' Wk_SimsaCha and Wk_G hold the current group keys. SUM11/SUM21 total the gmcode group,
        ' SUM12/SUM22 the outer group, and SUM13/SUM23 the whole table.
        Dim Wk_SimsaCha As String = ""
        Dim Wk_G As String = ""
        Dim fSUM11 As Single = 0
        Dim dSUM21 As Double = 0
        Dim fSUM12 As Single = 0
        Dim dSUM22 As Double = 0
        Dim fSUM13 As Single = 0
        Dim dSUM23 As Double = 0

        Sql = " SELECT * FROM test.sstotal "
        Sql = Sql & " ORDER BY sst_jupsuno ASC, sst_chilyun ASC, sst_gmcode ASC, sst_ycode ASC "

        DtList = My_SELECT(myCon, Sql, WSREC.DBDir)
        If DtList.Rows.Count = 0 Then
            DtList = Nothing
            Exit Sub
        End If

        With DtList
            i = 0
            iCnt = .Rows.Count
            iRow = 0
            Sv.RowCount = iCnt

            For Each A_Data As DataRow In .Rows
                sSimsaCha = Trim(A_Data.Item("sst_simsachasu") & "")
                sJupsu = Trim(A_Data.Item("sst_jupsuno") & "")
                sTymd = Trim(A_Data.Item("sst_tymd") & "")
                sJung = Trim(A_Data.Item("sst_chilyun") & "")
                sYcode = Trim(A_Data.Item("sst_ycode") & "")
                sYmyung = Trim(A_Data.Item("sst_ymyung") & "")
                fIlto = A_Data.Item("sst_ilto")
                dJOkumak = A_Data.Item("sst_jokumak")
                sG = Trim(A_Data.Item("sst_gmcode") & "")
                sGM = Trim(A_Data.Item("sst_gmmyung") & "")

                Dim vChasuChk As String = sSimsaCha & sJupsu & sTymd & sJung

                ' When the outer key changes, both open groups are closed: first the inner
                ' subtotal at level 1, then the outer subtotal at level 2, each taking one row.
                ' This is skipped for the very first record, which has no earlier group.
                If Trim(vChasuChk) <> Trim(Wk_SimsaCha) Then
                    If Trim(Wk_SimsaCha) <> "" Then
                        Call ST_Tot(Sv, iRow, 1, "제약회사 합계", fSUM11, dSUM21) '제약회사합
                        iRow = iRow + 1
                        Call ST_Tot(Sv, iRow, 2, "심사차수 합계", fSUM12, dSUM22) '심사차수합
                        iRow = iRow + 1

                        fSUM11 = 0
                        dSUM21 = 0
                        fSUM12 = 0
                        dSUM22 = 0
                    End If

                    ' RowCount starts at the record count, but subtotal rows push iRow past it, so
                    ' the sheet grows in steps of 100 whenever needed.
                    If Sv.RowCount <= iRow Then Sv.RowCount += 100

                    Sv.Cells(iRow, 0).Value = sSimsaCha
                    Sv.Cells(iRow, 1).Value = sJupsu
                    Sv.Cells(iRow, 2).Value = Format(myVal(sTymd), "0000-00-00")
                    Sv.Cells(iRow, 3).Value = sJung

                    Wk_SimsaCha = Trim(vChasuChk)
                    ' Clearing Wk_G makes the first gmcode of a new outer group always print its
                    ' header cells, even if it equals the previous group's code.
                    Wk_G = ""
                End If

                ' A blank gmcode equals the cleared Wk_G, so it writes no header cells and closes
                ' no subtotal.
                If Trim(sG) <> Trim(Wk_G) Then
                    If Trim(Wk_G) <> "" Then
                        Call ST_Tot(Sv, iRow, 1, "제약회사 합계", fSUM11, dSUM21) '제약회사합
                        iRow = iRow + 1

                        fSUM11 = 0
                        dSUM21 = 0
                    End If

                    If Sv.RowCount <= iRow Then Sv.RowCount += 100
                    Sv.Cells(iRow, 4).Value = sG
                    Sv.Cells(iRow, 5).Value = sGM

                    Wk_G = Trim(sG)
                End If

                If Sv.RowCount <= iRow Then Sv.RowCount += 100
                Sv.Cells(iRow, 6).Value = sYcode
                Sv.Cells(iRow, 7).Value = sYmyung
                Sv.Cells(iRow, 8).Value = Format(fIlto, "#,##0.00")
                ' Zero or negative amounts are shown as a single space instead of a number.
                Sv.Cells(iRow, 9).Value = IIf(dJOkumak > 0, Format(dJOkumak, "#,###"), Space(1))

                ' Each detail row adds to all three levels of totals at once.
                fSUM11 = fSUM11 + fIlto
                dSUM21 = dSUM21 + dJOkumak
                fSUM12 = fSUM12 + fIlto
                dSUM22 = dSUM22 + dJOkumak
                fSUM13 = fSUM13 + fIlto
                dSUM23 = dSUM23 + dJOkumak

                iRow = iRow + 1

                i = i + 1
                Call BarValue(i, iCnt, "데이터 조회 중...")
            Next
        End With

        DtList = Nothing

        ' After the last record, the still-open inner and outer groups are closed, then the grand
        ' total is written at level 3.
        Call ST_Tot(Sv, iRow, 1, "제약회사 합계", fSUM11, dSUM21) '제약회사합
        iRow = iRow + 1
        Call ST_Tot(Sv, iRow, 2, "심사차수 합계", fSUM12, dSUM22) '심사차수합
        iRow = iRow + 1
        Call ST_Tot(Sv, iRow, 3, "총    합    계", fSUM13, dSUM23) '총합

        ' Cuts off the unused rows left over from the growth in steps of 100.
        Sv.RowCount = Sv.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        Sv = Nothing

        ' This drop is not reached when the table was empty; TempTableCreate drops the table again
        ' on the next run.
        Sql = " DROP TABLE IF EXISTS test.sstotal "
        Call My_EXECUTE(myCon, Sql, WSREC.DBDir)
    End Sub

    ''' <summary>
    ''' Follows the same pattern as CodeList, but joins f0905 into sheet 4. Here tymd is shown as
    ''' stored, column 8 holds only the sayu code, and the amount comes from f0905_kumak.
    ''' </summary>
    Private Sub F0905List(ByVal Ym As String)
        Dim DtList As DataTable
        Dim Sql As String
        Dim Sv As FarPoint.Win.Spread.SheetView
        Dim i As Integer
        Dim sCode As String
        Dim A_Data As DataRow

        Sql = " SELECT * FROM f0903, f0905 "
        Sql = Sql & " WHERE f0903_simsachasu = f0905_simsachasu "
        Sql = Sql & " AND f0903_tymd = f0905_tymd "
        Sql = Sql & " AND f0903_jupsuno = f0905_jupsuno "
        Sql = Sql & " AND f0903_chilyun = f0905_chilyun "
        Sql = Sql & " AND f0903_milyun = f0905_milyun "
        Sql = Sql & " AND LEFT(f0905_tymd, 6) = '" & SqlStr(Ym) & "' "
        Sql = Sql & " ORDER BY f0905_jupsuno ASC, f0905_chilyun ASC, f0905_milyun ASC, f0905_gyobu ASC, f0905_julno ASC, f0905_dup ASC "

        DtList = My_SELECT(myCon, Sql, WSREC.DBDir)
        If DtList.Rows.Count = 0 Then
            DtList = Nothing
            Exit Sub
        End If

        ' Sheet 4 is filled only when the query returned rows; otherwise its earlier contents
        ' remain.
        Sv = Me.sprJungsan.Sheets(4)

        i = 0
        With DtList
            Sv.RowCount = .Rows.Count

            For Each A_Data In .Rows
                sCode = Trim(A_Data.Item("f0905_ycode") & "")
                Sv.Cells(i, 0).Value = Trim(A_Data.Item("f0903_simsachasu") & "")
                Sv.Cells(i, 1).Value = Trim(A_Data.Item("f0903_jupsuno") & "")
                Sv.Cells(i, 2).Value = Trim(A_Data.Item("f0903_tymd") & "")
                Sv.Cells(i, 3).Value = Trim(A_Data.Item("f0903_chilyun") & "")
                Sv.Cells(i, 4).Value = Trim(A_Data.Item("f0905_milyun") & "")
                Sv.Cells(i, 5).Value = Trim(A_Data.Item("f0903_suname") & "")
                Sv.Cells(i, 6).Value = Trim(A_Data.Item("f0905_gyobu") & "")
                Sv.Cells(i, 7).Value = Trim(A_Data.Item("f0905_julno") & "")
                Sv.Cells(i, 8).Value = Trim(A_Data.Item("f0905_sayu") & "")
                Sv.Cells(i, 9).Value = sCode
                Sv.Cells(i, 10).Value = ysMyungSeek(sCode)
                Sv.Cells(i, 11).Value = Format(A_Data.Item("f0905_htoyak"), "#,##0.00##")
                Sv.Cells(i, 12).Value = Format(A_Data.Item("f0905_ilto"), "#,##0.00")
                Sv.Cells(i, 13).Value = Format(A_Data.Item("f0905_chongto"), "##0")
                Sv.Cells(i, 14).Value = Format(A_Data.Item("f0905_kumak"), "#,###")
                Sv.Cells(i, 15).Value = Trim(A_Data.Item("f0905_phamkiho") & "")
                Sv.Cells(i, 16).Value = Trim(A_Data.Item("f0905_phammyung") & "")
                Sv.Cells(i, 17).Value = Trim(A_Data.Item("f0905_phamjupsuno") & "")
                Sv.Cells(i, 18).Value = Trim(A_Data.Item("f0905_phamjupsuyear") & "")
                Sv.Cells(i, 19).Value = Trim(A_Data.Item("f0905_phammilyun") & "")
                Sv.Cells(i, 20).Value = IIf(Trim(A_Data.Item("f0905_bigo") & "") = "", Space(1), Trim(A_Data.Item("f0905_bigo") & ""))

                i = i + 1
                Call BarValue(i, .Rows.Count, "조회 중...")
            Next
        End With

        ' Rows up to the last one holding data get 1.1 times their preferred height, as in
        ' CodeList.
        Dim lastrow As Integer = Sv.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
        i = 0
        Do While i <= lastrow
            Sv.Rows(i).Height = Sv.Rows(i).GetPreferredHeight * 1.1
            i = i + 1
        Loop

        Sv = Nothing
        DtList = Nothing
    End Sub

End Class
