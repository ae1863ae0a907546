' Builds a month-by-month review summary in the sprList grid from an aggregate MySQL table named
' by stTable, and prepares and fills that table. TmpTableCreate drops and recreates the table.
' dataAdd walks the checked rows of sprChasu and sends each one, with a rate from GasanyulRead, to
' tmp04Add, tmp05Add or tmp07Add depending on its claim type. MonthDisplay reads the table grouped
' by month, gubun and weibgu, and writes detail rows, a "합 계" row per month and a closing "총합계"
' row. It also feeds each written row to GetSimsaListValue and passes the month keys to
' CmbGubunKtItem. ChasuRead looks up one chasu row for a month and claim number, limited by a
' chasu range only in the boundary months.
Imports VB = Microsoft.VisualBasic
Imports cspModCommon
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Keeps three sets of running totals: the b* values for the current row, the ym* values for
    ''' the current month (cleared after each month's "합 계" row) and the all* values for the whole
    ''' run. nCol serves as the sheet row index, not a column index.
    ''' </summary>
    Private Sub MonthDisplay()
        Dim dt As DataTable, SqlErr As Boolean
        Dim strSql As String, nRow As Long, i As Long, k As Long = 0, nCol As Long = 0
        Dim StartCol As Long
        Dim vSimsaGubun As String = "", SimsaGubun As String = ""
        Dim OldYm As String = "", OldSimsaGubun As String = "", OldWonoe As String = ""
        Dim bChung As Double, bSimsa As Double, bSimsaAdd As Double, bBonA As Double, bBonM As Double
        Dim bJoJung As Double, bJoJungRate As Single, bBoRyu As Double
        Dim aChung As Double, aSimsa As Double, aSimsaAdd As Double, aBonA As Double, aBonM As Double
        Dim aJoJung As Double, aJoJungRate As Single, aBoRyu As Double

        Dim ymChung As Double, ymSimsa As Double, ymSimsaAdd As Double, ymBonA As Double, ymBonM As Double
        Dim ymJoJung As Double, ymJoJungRate As Single, ymBoRyu As Double

        Dim allChung As Double, allSimsa As Double, allSimsaAdd As Double, allBonA As Double, allBonM As Double
        Dim allJoJung As Double, allJoJungRate As Single, allBoRyu As Double


        Dim bChungkumak As Double, aChungkumak As Double, ymChungkumak As Double, allChungkumak As Double
        Dim bSimsakumak As Double, aSimsakumak As Double, ymSimsakumak As Double, allSimsakumak As Double


        Dim bR_Chungkumak As Double, aR_Chungkumak As Double, ymR_Chungkumak As Double, allR_Chungkumak As Double
        Dim bR_Simsakumak As Double, aR_Simsakumak As Double, ymR_Simsakumak As Double, allR_Simsakumak As Double

        Dim SaveYM As String
        Dim r As Integer = -1
        Dim GubunList() As String = Nothing
        Dim vGuibunHg As String = ""
        Dim WeibguGubun As String = ""
        Dim bHanbang As Boolean

        ' Paired with TongChkGraphChecked(True) after the loop, so that call only runs when the
        ' loop has finished.
        Call TongChkGraphChecked(False)
        Call simList.Clear()
        ' When the aggregate table is missing, the method shows a message and returns before the
        ' grid is cleared, so earlier output stays on screen.
        If TableExist(myCon, "", "test", stTable) = False Then
            Call Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ' The sheet is emptied and then oversized so the loop can write to any row index without
        ' growing it. The closing RowCount = nCol + 1 trims it back to the rows actually written.
        If sprList.ActiveSheet.RowCount > 0 Then sprList.ActiveSheet.RemoveRows(0, sprList.ActiveSheet.RowCount)
        sprList.ActiveSheet.RowCount = 9999999
        Bar.Value = 0
        Bar.Text = ""

        ' One result row per (st_ym, st_gubun, st_weibgu); jojung is the sum of st_rsogae1 +
        ' st_rsogae2. The ORDER BY must match the grouping, because the loop detects a new month
        ' or gubun only by comparing each row with the previous one.
        strSql = " SELECT st_ym, st_gubun, st_weibgu, SUM(st_chung) AS chung, SUM(st_pchungkumak) AS pchungkumak, SUM(st_rsimsa) AS simsa, SUM(st_r_pchungkumak) AS rpchungkumak, "
        strSql += vbLf & " SUM(st_rsogae1 + st_rsogae2) AS jojung, SUM(st_bonminus) AS bonminus, "
        strSql += vbLf & " SUM(st_bonadd) AS bonadd, SUM(st_boryu) AS boryu "
        strSql += vbLf & " FROM " & stTable & " "
        strSql += vbLf & " GROUP BY st_ym, st_gubun, st_weibgu "
        strSql += vbLf & " ORDER BY st_ym, st_gubun, st_weibgu "
        dt = My_SELECT(myCon, strSql, "test")
        ' With no data the oversized sheet is cut back to zero rows before returning.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            sprList.ActiveSheet.RowCount = 0
            Exit Sub
        End If
        nRow = dt.Rows.Count

        aChung = 0 : aSimsa = 0 : aSimsaAdd = 0
        aJoJung = 0 : aBonM = 0 : aBonA = 0 : aBoRyu = 0
        aR_Chungkumak = 0 : aR_Simsakumak = 0

        ymChung = 0 : ymSimsa = 0 : ymSimsaAdd = 0
        ymJoJung = 0 : ymBonM = 0 : ymBonA = 0 : ymBoRyu = 0

        allChung = 0 : allSimsa = 0 : allSimsaAdd = 0
        allJoJung = 0 : allBonM = 0 : allBonA = 0 : allBoRyu = 0


        ' Starts at -1 so that the first increment writes to row 0.
        nCol = -1
        bHanbang = False

        ymChungkumak = 0 : ymR_Chungkumak = 0
        allChungkumak = 0 : allR_Chungkumak = 0


        For Each Row As DataRow In dt.Rows
            ' Lets the form repaint, including the progress bar, while the rows are processed.
            Call Application.DoEvents()
            k = k + 1
            bChung = 0 : bSimsa = 0 : bSimsaAdd = 0
            bJoJung = 0 : bBonM = 0 : bBonA = 0 : bBoRyu = 0
            bChungkumak = 0 : bR_Chungkumak = 0
            With sprList.ActiveSheet
                ' A change in st_ym adds a month header row. For st_ym "201003" the header shows
                ' "2010년 03월" and GubunList gets "1003" (characters 3–4 plus 5–6). r is the index
                ' of the current month in GubunList, and ReDim Preserve grows the array by one per
                ' month.
                If Trim(OldYm) <> Trim(Row("st_ym")) Then
                    nCol += 1
                    .Cells(nCol, 0).Value = VB.Left(Trim(Row("st_ym")), 4) & "년 " & Mid(Trim(Row("st_ym")), 5, 2) & "월"
                    .Cells(nCol, 0, nCol, 1).ForeColor = Color.White
                    .Cells(nCol, 0, nCol, 1).BackColor = Color.Blue
                    r += 1
                    ReDim Preserve GubunList(r)
                    GubunList(r) = Mid(Trim(Row("st_ym")), 3, 2) & Mid(Trim(Row("st_ym")), 5, 2)
                    OldYm = Trim(Row("st_ym"))
                    ' Clearing SimsaGubun makes the first gubun of every month print its name,
                    ' even if it equals the last gubun of the previous month.
                    SimsaGubun = ""
                End If

                ' Each grouped row gets its own sheet row. The gubun name goes into column 0 only
                ' on the first row of a gubun run, and vGuibunHg keeps that name for the later
                ' rows and for the month's "합 계" row.
                nCol += 1
                If Trim(SimsaGubun) <> Trim(Row("st_gubun")) Then
                    .Cells(nCol, 0).Value = stGubunNameSeek(Trim(Row("st_gubun")))
                    vGuibunHg = stGubunNameSeek(Trim(Row("st_gubun")))
                    SimsaGubun = Trim(Row("st_gubun"))
                End If
                ' st_weibgu "1" shows as "입 원"; any other value shows as "외 래".
                If Trim(Row("st_weibgu")) = "1" Then
                    .Cells(nCol, .Columns("구분").Index).Value = "입 원"
                    WeibguGubun = "입 원"
                Else
                    .Cells(nCol, .Columns("구분").Index).Value = "외 래"
                    WeibguGubun = "외 래"

                End If

                ' These names match the SQL aliases; DataRow lookup by column name falls back to a
                ' case-insensitive match, so "Chung" finds "chung".
                bChung = CDbl(Row("Chung"))
                bSimsa = CDbl(Row("Simsa"))               '<< ##### 201010 수정
                bJoJung = CDbl(Row("Jojung"))
                bBonM = CDbl(Row("BonMinus"))               '<< ##### 201010 수정
                bBonA = CDbl(Row("BonAdd"))
                bBoRyu = CDbl(Row("Boryu"))


                bChungkumak = CDbl(Row("pchungkumak"))
                bR_Chungkumak = CDbl(Row("rpchungkumak"))


                ' Adjustment rate = jojung / (chung − boryu) × 100. Example: chung 1,000,000,
                ' boryu 200,000, jojung 40,000 gives 40,000 / 800,000 × 100 = 5, shown as "5.00%".
                ' When chung − boryu is zero or negative, the rate is 0.
                If bChung - bBoRyu > 0 Then
                    bJoJungRate = (bJoJung / (bChung - bBoRyu)) * 100
                Else
                    bJoJungRate = 0
                End If
                .Cells(nCol, .Columns("청구액").Index).Value = VB.Format(bChung, "#,##0")
                .Cells(nCol, .Columns("100/100미만청구액").Index).Value = VB.Format(bChungkumak, "#,##0")
                .Cells(nCol, .Columns("심사결정액").Index).Value = VB.Format(bSimsa, "#,##0")
                ' This column is filled from rpchungkumak, the sum of st_r_pchungkumak.
                .Cells(nCol, .Columns("100/100미만심사결정액").Index).Value = VB.Format(bR_Chungkumak, "#,##0")
                .Cells(nCol, .Columns("조정금액").Index).Value = VB.Format(bJoJung, "#,##0")
                .Cells(nCol, .Columns("조정비율").Index).Value = VB.Format(bJoJungRate, "##0.00") & "%"
                .Cells(nCol, .Columns("심사보류액").Index).Value = VB.Format(bBoRyu, "#,##0")
                .Cells(nCol, .Columns("본인환급금").Index).Value = VB.Format(bBonM, "#,##0")
                .Cells(nCol, .Columns("본인추가금").Index).Value = VB.Format(bBonA, "#,##0")
                ' Passes the same values as formatted strings: the rate has no "%" suffix and the
                ' month key GubunList(r) is added. The strings are cut off at the first "." or "%"
                ' only in the grid cell, not here.
                Call GetSimsaListValue(vGuibunHg, WeibguGubun, VB.Format(bChung, "#,##0"), VB.Format(bSimsa, "#,##0"), VB.Format(bJoJung, "#,##0"),
                                    VB.Format(bJoJungRate, "##0.00"), VB.Format(bBoRyu, "#,##0"), VB.Format(bBonM, "#,##0"), VB.Format(bBonA, "#,##0"), GubunList(r))

                ' Each row's amounts are added to every level of totals at once, so month and
                ' grand totals never re-read the data.
                aChung += bChung : aSimsa += bSimsa
                aJoJung += bJoJung
                aBonM += bBonM : aBonA += bBonA : aBoRyu += bBoRyu

                ymChung += bChung : ymSimsa += bSimsa
                ymJoJung += bJoJung
                ymBonM += bBonM : ymBonA += bBonA : ymBoRyu += bBoRyu

                allChung += bChung : allSimsa += bSimsa
                allJoJung += bJoJung
                allBonM += bBonM : allBonA += bBonA : allBoRyu += bBoRyu

                aChungkumak += bChungkumak : aR_Chungkumak += bR_Chungkumak
                ymChungkumak += bChungkumak : ymR_Chungkumak += bR_Chungkumak
                allChungkumak += bChungkumak : allR_Chungkumak += bR_Chungkumak
            End With
            ' A month total is due when this is the last result row, or when the next row's st_ym
            ' differs from the month just processed. IndexOf searches the rows linearly each time.
            If dt.Rows.IndexOf(Row) = dt.Rows.Count - 1 Then
                bHanbang = True
            Else
                i = dt.Rows.IndexOf(Row) + 1
                If i > dt.Rows.Count Then
                    bHanbang = True
                ElseIf Trim(OldYm) <> Trim(dt.Rows(i)("st_ym")) Then
                    bHanbang = True
                End If
            End If

            ' The month rate is computed from the month sums, not averaged from the row rates. For
            ' example, rows of 100/0 boryu/5 jojung and 300/100/20 give 25 / 300 × 100 = 8.33%.
            ' The result is stored in aJoJungRate.
            If bHanbang = True Then
                nCol += 1
                If ymChung - ymBoRyu > 0 Then
                    aJoJungRate = (ymJoJung / (ymChung - ymBoRyu)) * 100
                Else
                    aJoJungRate = 0
                End If
                With sprList.ActiveSheet
                    .Cells(nCol, .Columns("구분").Index).Value = "합 계"
                    .Cells(nCol, .Columns("청구액").Index).Value = VB.Format(ymChung, "#,##0")
                    .Cells(nCol, .Columns("100/100미만청구액").Index).Value = VB.Format(ymChungkumak, "#,##0")
                    .Cells(nCol, .Columns("심사결정액").Index).Value = VB.Format(ymSimsa, "#,##0")
                    .Cells(nCol, .Columns("100/100미만심사결정액").Index).Value = VB.Format(ymR_Chungkumak, "#,##0")
                    .Cells(nCol, .Columns("조정금액").Index).Value = VB.Format(ymJoJung, "#,##0")
                    .Cells(nCol, .Columns("조정비율").Index).Value = VB.Format(aJoJungRate, "##0.00") & "%"
                    .Cells(nCol, .Columns("심사보류액").Index).Value = VB.Format(ymBoRyu, "#,##0")
                    .Cells(nCol, .Columns("본인환급금").Index).Value = VB.Format(ymBonM, "#,##0")
                    .Cells(nCol, .Columns("본인추가금").Index).Value = VB.Format(ymBonA, "#,##0")
                    ' The label passed is the gubun name of the month's last gubun run, together
                    ' with "합 계" in place of the weibgu text.
                    Call GetSimsaListValue(vGuibunHg, "합 계", VB.Format(ymChung, "#,##0"), VB.Format(ymSimsa, "#,##0"), VB.Format(ymJoJung, "#,##0"),
                        VB.Format(aJoJungRate, "##0.00"), VB.Format(ymBoRyu, "#,##0"), VB.Format(ymBonM, "#,##0"), VB.Format(ymBonA, "#,##0"), GubunList(r))
                    ' Only columns 1–8 are coloured, so column 0 of the total row keeps its
                    ' default look.
                    .Cells(nCol, 1, nCol, 8).ForeColor = Color.FromArgb(192, 64, 0)
                    .Cells(nCol, 1, nCol, 8).BackColor = Color.FromArgb(222, 242, 247)
                End With
                ' Month accumulators are cleared here, so the next month's total starts from zero.
                ymChung = 0 : ymSimsa = 0 : ymSimsaAdd = 0
                ymJoJung = 0 : ymBonM = 0 : ymBonA = 0 : ymBoRyu = 0
                ymChungkumak = 0 : ymR_Chungkumak = 0
                bHanbang = False

            End If
            ' Percentage of grouped rows done. Example: after 3 of 12 rows, Bar shows 25 %.
            Bar.Value = CLng((k / nRow) * 100)
            Bar.Text = Bar.Value & " %"
        Next Row

        ' GubunList holds one "yymm" key per month, in query order; at least one row exists here,
        ' so it is never Nothing.
        Call CmbGubunKtItem(GubunList)
        Call TongChkGraphChecked(True)


        dt = Nothing

        ' The grand-total row is added only when the total claimed amount is positive; otherwise
        ' the grid ends with the last month total.
        If allChung > 0 Then

            nCol += 1
            ' The same rate rule as the row and month levels, applied to the whole run's sums.
            If allChung - allBoRyu > 0 Then
                allJoJungRate = (allJoJung / (allChung - allBoRyu)) * 100
            Else
                allJoJungRate = 0
            End If
            With sprList.ActiveSheet
                .Cells(nCol, .Columns("구분").Index).Value = "총합계"
                .Cells(nCol, .Columns("청구액").Index).Value = VB.Format(allChung, "#,##0")
                .Cells(nCol, .Columns("100/100미만청구액").Index).Value = VB.Format(allChungkumak, "#,##0")
                .Cells(nCol, .Columns("심사결정액").Index).Value = VB.Format(allSimsa, "#,##0")
                .Cells(nCol, .Columns("100/100미만심사결정액").Index).Value = VB.Format(allR_Chungkumak, "#,##0")
                .Cells(nCol, .Columns("조정금액").Index).Value = VB.Format(allJoJung, "#,##0")
                .Cells(nCol, .Columns("조정비율").Index).Value = VB.Format(allJoJungRate, "##0.00") & "%"
                .Cells(nCol, .Columns("심사보류액").Index).Value = VB.Format(allBoRyu, "#,##0")
                .Cells(nCol, .Columns("본인환급금").Index).Value = VB.Format(allBonM, "#,##0")
                .Cells(nCol, .Columns("본인추가금").Index).Value = VB.Format(allBonA, "#,##0")

                .Cells(nCol, 0, nCol, 8).ForeColor = Color.White
                .Cells(nCol, 0, nCol, 8).BackColor = Color.FromArgb(0, 3, 123)
            End With
        End If

        ' Trims the oversized sheet to exactly the rows written, headers and totals included.
        sprList.ActiveSheet.RowCount = nCol + 1


    End Sub
    ''' <summary>
    ''' Any existing table of this name is dropped first, so all earlier aggregate rows are lost
    ''' before the new empty table is created.
    ''' </summary>
    Private Sub TmpTableCreate()
        Dim strSql As String

        If TableExist(myCon, "", "test", stTable) = True Then
            strSql = " DROP TABLE " & stTable & " "
            Call My_EXECUTE(myCon, strSql, "test")
        End If
        strSql = " CREATE TABLE " & stTable & " ( "
        strSql += " st_saup VARCHAR(02) NOT NULL, "
        strSql += " st_ym VARCHAR(08) NOT NULL, "
        strSql += " st_weibgu VARCHAR(1) NOT NULL, "
        strSql += " st_gubun VARCHAR(1) NOT NULL, "
        strSql += " st_yuhyung VARCHAR(2) NOT NULL, "
        strSql += " st_kwamok VARCHAR(2) NOT NULL, "
        strSql += " st_saupkiho VARCHAR(15) NOT NULL, "
        strSql += " st_gubunmyung VARCHAR(20) DEFAULT '', "
        strSql += " st_saupmyung VARCHAR(20) DEFAULT '', "
        strSql += " st_chong DOUBLE DEFAULT 0, "
        strSql += " st_chung DOUBLE DEFAULT 0, "
        strSql += " st_bon DOUBLE DEFAULT 0, "
        strSql += " st_ct DOUBLE DEFAULT 0, "
        strSql += " st_jang DOUBLE DEFAULT 0, "
        strSql += " st_daebul DOUBLE DEFAULT 0, "
        strSql += " st_sogae1 DOUBLE DEFAULT 0, "
        strSql += " st_sogae2 DOUBLE DEFAULT 0, "
        strSql += " st_rsogae1 DOUBLE DEFAULT 0, "
        strSql += " st_rsogae2 DOUBLE DEFAULT 0, "
        strSql += " st_rchong DOUBLE DEFAULT 0, "
        strSql += " st_rchung DOUBLE DEFAULT 0, "
        strSql += " st_rbon DOUBLE DEFAULT 0, "
        strSql += " st_rjang DOUBLE DEFAULT 0, "
        strSql += " st_rdaebul DOUBLE DEFAULT 0, "
        strSql += " st_rsutak DOUBLE DEFAULT 0, "
        strSql += " st_rsimsa DOUBLE DEFAULT 0, "
        strSql += " st_bonadd DOUBLE DEFAULT 0, "
        strSql += " st_bonminus DOUBLE DEFAULT 0, "
        strSql += " st_boryu DOUBLE DEFAULT 0, "
        strSql += " st_count INTEGER DEFAULT 0, "
        strSql += " st_bcount INTEGER DEFAULT 0, "
        strSql += " st_jcount INTEGER DEFAULT 0, "
        strSql += " st_simsa DOUBLE DEFAULT 0, "
        strSql += " st_jsimsa DOUBLE DEFAULT 0, "
        strSql += " st_jchung DOUBLE DEFAULT 0, "
        strSql += " st_pchongkumak DOUBLE DEFAULT 0, "
        strSql += " st_pchungkumak DOUBLE DEFAULT 0, "
        strSql += " st_pbonkumak DOUBLE DEFAULT 0, "
        strSql += " st_pbchungkumak DOUBLE DEFAULT 0, "
        strSql += " st_r_pchongkumak DOUBLE DEFAULT 0, "
        strSql += " st_r_pchungkumak DOUBLE DEFAULT 0, "
        strSql += " st_r_pbonkumak DOUBLE DEFAULT 0, "
        strSql += " st_r_pbchungkumak DOUBLE DEFAULT 0, "

        ' The seven-column primary key allows only one row per business, month, weibgu, gubun,
        ' type, subject and business code. MySQL rejects an insert that repeats all seven values.
        strSql += " PRIMARY KEY ( st_saup, st_ym, st_weibgu, st_gubun, st_yuhyung, st_kwamok, st_saupkiho )) "
        Call My_EXECUTE(myCon, strSql, "test")


    End Sub


    ''' <summary>
    ''' Only rows whose "C" cell value is True are processed, up to the last row that holds data.
    ''' For each row, the Saup parameter is overwritten from the "사업" cell.
    ''' </summary>
    Private Sub dataAdd(Saup As String, Sym As String, Eym As String)
        Dim ChasuNew As Boolean, strSql As String, ChungNo As String = ""
        Dim Sde As String = "", Saupname As String = "", Gubunname As String = ""
        Dim Yuhyung As String = "", kwamok As String = ""
        Dim SimsaChasu As String = "", Ym As String = "", bonbu As String = "", bonbuSaup As String = ""
        Dim vDate As String = "", gasanji As String = ""
        Dim OldWoi As String = ""
        Dim Weibgu As String = "", gubun As String = "", xClaimType As String = ""
        Dim dGasanyul As Double, vWonGubun As String = ""
        Dim Hanbang As String = "", dbWeek As String = ""
        Dim xWondo As String = ""

        Dim SqlErr As Boolean
        Dim nRow As Integer


        With sprChasu.Sheets(0)
            nRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For i As Integer = 0 To nRow
                If .Cells(i, .Columns("C").Index).Value = True Then

                    ChungNo = Trim(.Cells(i, .Columns("차수").Index).Text)
                    xClaimType = Trim(.Cells(i, .Columns("유형").Index).Tag)
                    SimsaChasu = Trim(.Cells(i, .Columns("접수번호").Index).Text)
                    Sde = Trim(.Cells(i, .Columns("sde").Index).Text)
                    Gubunname = Trim(.Cells(i, .Columns("청구유형구분").Index).Text)
                    Weibgu = Trim(.Cells(i, .Columns("외/입").Index).Tag)
                    Saup = Trim(.Cells(i, .Columns("사업").Index).Value)
                    Hanbang = Trim(.Cells(i, .Columns("한방").Index).Text)
                    ' The displayed month loses its dashes, e.g. "2010-03" becomes "201003". That
                    ' value is used in SelectNo and, with "31" appended ("20100331"), as the date
                    ' for GasanyulRead.
                    Ym = Replace(.Cells(i, .Columns("진료월").Index).Text, "-", "")
                    dbWeek = Trim(.Cells(i, .Columns("청구단위").Index).Tag)

                    Dim SelectNo As String

                    ' SelectNo joins sde, the type name, the claim number and the month without
                    ' separators.
                    SelectNo = Sde & Gubunname & ChungNo & Ym
                    ' Claim type tag "4" uses rate code "04" with tmp04Add, "5" uses "05" with
                    ' tmp05Add, and any other tag uses "07" with tmp07Add. Only tmp07Add also
                    ' receives xWondo.
                    If xClaimType = "4" Then
                        dGasanyul = GasanyulRead(Saup, Ym & "31", "04")
                        tmp04Add(SimsaChasu, Saup, Weibgu, Gubunname, SelectNo, Ym, dbWeek, dGasanyul, Hanbang)
                    ElseIf xClaimType = "5" Then
                        dGasanyul = GasanyulRead(Saup, Ym & "31", "05")
                        tmp05Add(SimsaChasu, Saup, Weibgu, Gubunname, SelectNo, Ym, dbWeek, dGasanyul, Hanbang)
                    Else
                        dGasanyul = GasanyulRead(Saup, Ym & "31", "07")
                        tmp07Add(xWondo, SimsaChasu, Saup, Weibgu, Gubunname, SelectNo, Ym, dbWeek, dGasanyul, Hanbang)
                    End If
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Returns True and fills the ByRef outputs from the first matching chasu row. With no match it
    ''' returns False, leaving Sde, dbGubun, Chasu and Hanbang cleared and Weibgu as the caller
    ''' passed it.
    ''' </summary>
    Private Function ChasuRead(JupNo As String, Saup As String, ChungNO As Integer, ByRef Sde As String, ByRef dbGubun As String, ByRef Chasu As String,
                               Ym As String, ByRef Weibgu As String, Sym As String, Eym As String, sChasu As String, eChasu As String, Optional ByRef Hanbang As String = "") As Boolean
        Dim rs As DataTable
        Dim GasanyulGubun As String = ""
        Dim strSql As String

        Sde = ""
        dbGubun = ""
        Chasu = 0
        Hanbang = ""

        strSql = " SELECT chasu_sde, chasu_gubun, chasu_chasu, chasu_weibgu, chasu_han FROM chasu "
        ' Text values are escaped with MySqlHelper.EscapeString before being placed inside quotes.
        ' ChungNO is an Integer and the chasu bounds go through Val, so those parts are written as
        ' plain numbers.
        strSql += vbLf & " WHERE chasu_ym = '" & MySqlHelper.EscapeString(If(Ym, "")) & "' "
        strSql += vbLf & " AND chasu_chungno = " & ChungNO & " "
        strSql += vbLf & " AND chasu_saup = '" & MySqlHelper.EscapeString(If(Saup, "")) & "' "
        ' The chasu bounds apply only in the boundary months. If Ym is both the start and end
        ' month, both bounds apply; only the start month gives just the lower bound; only the end
        ' month gives just the upper bound; a month in between has no chasu filter. Val turns
        ' non-numeric text into 0.
        If Trim(Sym) = Trim(Ym) And Trim(Eym) = Trim(Ym) Then
            strSql += vbLf & " AND chasu_chasu >= " & Val(sChasu) & " "
            strSql += vbLf & " AND chasu_chasu <= " & Val(eChasu) & " "
        ElseIf Trim(Sym) = Trim(Ym) Then
            strSql += vbLf & " AND chasu_chasu >= " & Val(sChasu) & " "
        ElseIf Trim(Eym) = Trim(Ym) Then
            strSql += vbLf & " AND chasu_chasu <= " & Val(eChasu) & " "
        End If
        rs = My_SELECT(myCon, strSql, "")

        If rs.Rows.Count = 0 Then
            rs = Nothing
            ChasuRead = False
            Exit Function

        End If
        ' Only the first returned row is used. The query has no ORDER BY, so when several rows
        ' match, the server decides which one comes first.
        Sde = Trim(rs.Rows(0)("chasu_sde"))
        dbGubun = Trim(rs.Rows(0)("chasu_gubun"))
        Chasu = Trim(rs.Rows(0)("chasu_chasu"))
        Weibgu = Trim(rs.Rows(0)("chasu_weibgu"))
        Hanbang = Trim(rs.Rows(0)("chasu_han"))
        rs = Nothing
        ChasuRead = True



    End Function

End Class
