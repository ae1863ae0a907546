' Builds a summary grid of review amounts from a pre-aggregated table, grouped by category name,
' then by st_gubun and inpatient/outpatient. KwamokDisplay reads sums per group from the table
' named by stTable, joined with the kt table, and walks them in sorted order. Each category gets a
' header row, then one row per gubun and inpatient/outpatient pair, then a subtotal row when the
' category ends. A grand total row comes last. Every detail and subtotal row is also passed to
' GetSimsaListValue, and the distinct category names are handed to CmbGubunKtItem once the loop
' ends.
Option Explicit On

Imports cspChungGu.ModChungGu
Imports cspModCommon.modCommon
Imports cspVarSetup.modGrid
Imports cspModCommon.modControlSeek
Imports cspModComRecord.modApp
Imports FarPoint.Win.Spread
Imports cspCalculate
Imports ComPublic.clsPublicVar

Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "변수설정"

#End Region

    ''' <summary>
    ''' Relies on the ORDER BY in the query. Group breaks are found by comparing kt_myung with the
    ''' row before and the row after, so unsorted rows would split one category into several headers
    ''' and subtotals.
    ''' </summary>
    Private Sub KwamokDisplay()

        Dim dt As DataTable
        Dim stSql As String

        ' inI1 counts rows already processed and intCount holds the total, which together drive
        ' the progress bar.
        Dim inI1 As Long, intCount As Long
        Dim stKtMyung As String = ""
        Dim inRow As Long

        Dim dbChung As Double, dbSimsa As Double, dbJojung As Double
        Dim fpJojungRate As Single, dbBoryu As Double
        Dim dbBonMinus As Double, dbBonAdd As Double
        Dim dbTJojung As Double, fpTJojungRate As Single, dbTBoryu As Double
        Dim dbTBonMinus As Double, dbTBonAdd As Double
        Dim fpJTJojungRate As Single
        Dim dbJJojung As Double, dbJBoryu As Double
        Dim dbJBonMinus As Double, dbJBonAdd As Double
        Dim bchange As Boolean
        Dim issuList As String()
        ' Starts at -1 so the first ReDim Preserve makes a one-element array with the first name
        ' at index 0.
        Dim issuPoint As Integer = -1
        Dim txtIssuKwangu As String = ""
        Dim txtGubun As String = ""
        Dim txtWeibgu As String = ""
        Dim txtKwamokGubun As String = ""

        Dim dbTChung As Double
        Dim dbTSimsa As Double
        Dim dbJTChung As Double
        Dim dbJTSimsa As Double
        Dim TPchungkumak As Double
        Dim TRpchungkumak As Double
        Dim JTPchungkumak As Double
        Dim JTRPchungkumak As Double
        Dim GTPchungkumak As Double
        Dim GTRPchungkumak As Double

        ' simList is emptied so that the GetSimsaListValue calls in this run start from a clean
        ' list.
        simList.Clear()

        TongChkGraphChecked(False)
        ' If the aggregate table does not exist, a message is shown and the method returns before
        ' the grid is cleared.
        If TableExist(myCon, "", "test", stTable, False) = False Then
            Msg("집계자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If sprList.ActiveSheet.RowCount > 0 Then sprList.ActiveSheet.RemoveRows(0, sprList.ActiveSheet.RowCount)
        ' The grid is first emptied, then oversized so that cells can be written by index without
        ' growing it. It is cut back to inRow + 1 at the end.
        sprList.ActiveSheet.RowCount = 9999999

        Bar.Value = 0
        Bar.Text = ""

        ' jojung is the sum of st_rsogae1 and st_rsogae2. The remaining columns are plain sums per
        ' group.
        stSql = " SELECT kt_myung, st_gubun, st_weibgu, SUM(st_chung) AS chung, SUM(st_pchungkumak) AS pchungkumak, SUM(st_rsimsa) AS simsa, SUM(st_r_pchungkumak) AS rpchungkumak, "
        stSql = stSql & vbLf & " SUM(st_rsogae1 + st_rsogae2) AS jojung, SUM(st_bonminus) AS bonminus, "
        stSql = stSql & vbLf & " SUM(st_bonadd) AS bonadd, SUM(st_boryu) AS boryu "
        stSql = stSql & vbLf & " FROM " & stTable & ", " & WSREC.DBDir & ".kt "
        ' The join matches characters 3 and 4 of kt_code to st_kwamok, and only kt codes starting
        ' with "16" are used. For example, kt_code "1623" pairs with st_kwamok "23".
        stSql = stSql & vbLf & " WHERE MID(kt_code, 3, 2) = st_kwamok "
        stSql = stSql & vbLf & " AND LEFT(kt_code, 2) = '16' "
        stSql = stSql & vbLf & " GROUP BY kt_myung, st_gubun, st_weibgu "
        stSql = stSql & vbLf & " ORDER BY kt_myung, st_gubun, st_weibgu "

        dt = My_SELECT(myCon, stSql, "test")
        ' An empty result leaves an empty grid and returns without touching the totals or the
        ' combo list.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            sprList.ActiveSheet.RowCount = 0
            Exit Sub
        End If

        intCount = dt.Rows.Count

        dbTChung = 0
        dbTSimsa = 0
        dbTJojung = 0
        dbTBoryu = 0
        dbTBonMinus = 0
        dbTBonAdd = 0

        dbJTChung = 0
        dbJTSimsa = 0
        dbJJojung = 0
        dbJBoryu = 0
        dbJBonMinus = 0
        dbJBonAdd = 0

        ' Starts at -1 because every row write first increments it, so the first row written is
        ' row 0.
        inRow = -1
        bchange = False
        JTPchungkumak = 0
        JTRPchungkumak = 0
        GTPchungkumak = 0
        GTRPchungkumak = 0

        For Each dtRow As DataRow In dt.Rows
            Application.DoEvents()
            inI1 += 1

            dbChung = 0
            dbSimsa = 0
            dbJojung = 0
            dbBoryu = 0
            dbBonMinus = 0
            dbBonAdd = 0

            TPchungkumak = 0
            TRpchungkumak = 0

            With sprList.ActiveSheet
                ' A new kt_myung gets a header row in column 0, shown white on blue, and its name
                ' is added to issuList. Clearing txtKwamokGubun makes sure the first gubun under a
                ' new category always prints its name, even if it matches the last gubun of the
                ' category before.
                If Trim(stKtMyung) <> Trim(dtRow.Item("kt_myung")) Then
                    inRow += 1
                    .Cells(inRow, 0).Value = Trim(dtRow.Item("kt_myung"))

                    .Cells(inRow, 0, inRow, 1).ForeColor = Color.White
                    .Cells(inRow, 0, inRow, 1).BackColor = Color.Blue

                    issuPoint += 1
                    ReDim Preserve issuList(issuPoint)

                    issuList(issuPoint) = Trim(dtRow.Item("kt_myung"))

                    txtIssuKwangu = Trim(dtRow.Item("kt_myung"))
                    stKtMyung = Trim(dtRow.Item("kt_myung"))
                    txtKwamokGubun = ""
                End If

                ' Each result row gets its own grid row. The gubun name is printed only on the
                ' first row of a run with the same st_gubun, but txtGubun keeps it for the later
                ' calls.
                inRow += 1
                If Trim(txtKwamokGubun) <> Trim(dtRow.Item("st_gubun")) Then
                    .Cells(inRow, 0).Value = stGubunNameSeek(Trim(dtRow.Item("st_gubun")))
                    txtGubun = stGubunNameSeek(Trim(dtRow.Item("st_gubun")))
                    txtKwamokGubun = Trim(dtRow.Item("st_gubun"))
                End If

                ' Only st_weibgu "1" counts as inpatient; any other value is shown as outpatient.
                If Trim(dtRow.Item("st_weibgu")) = "1" Then
                    .Cells(inRow, .Columns("구분").Index).Value = "입 원"
                    txtWeibgu = "입 원"
                Else
                    .Cells(inRow, .Columns("구분").Index).Value = "외 래"
                    txtWeibgu = "외 래"
                End If

                ' The aliases in the query are lowercase. These lookups rely on DataTable column
                ' names matching without regard to case.
                dbChung = dtRow.Item("Chung")
                dbSimsa = dtRow.Item("Simsa")
                dbJojung = dtRow.Item("Jojung")
                dbBonMinus = dtRow.Item("BonMinus")
                dbBonAdd = dtRow.Item("BonAdd")
                dbBoryu = dtRow.Item("Boryu")

                TPchungkumak = dtRow.Item("pchungkumak")
                TRpchungkumak = dtRow.Item("rpchungkumak")

                ' The adjustment rate is jojung / (chung - boryu) * 100, so held amounts are left
                ' out of the base. For example, chung 1,000,000, boryu 200,000 and jojung 40,000
                ' give 40,000 / 800,000 * 100 = 5.00%. A zero or negative base gives 0 instead of
                ' dividing.
                If dbChung - dbBoryu > 0 Then
                    fpJojungRate = dbJojung / (dbChung - dbBoryu) * 100
                Else
                    fpJojungRate = 0
                End If

                .Cells(inRow, .Columns("청구액").Index).Value = Format(dbChung, "#,##0")
                .Cells(inRow, .Columns("100/100미만청구액").Index).Value = Format(TPchungkumak, "#,##0")
                .Cells(inRow, .Columns("심사결정액").Index).Value = Format(dbSimsa, "#,##0")
                .Cells(inRow, .Columns("100/100미만심사결정액").Index).Value = Format(TRpchungkumak, "#,##0")
                .Cells(inRow, .Columns("조정금액").Index).Value = Format(dbJojung, "#,##0")
                .Cells(inRow, .Columns("조정비율").Index).Value = Format(fpJojungRate, "##0.00") & "%"
                .Cells(inRow, .Columns("심사보류액").Index).Value = Format(dbBoryu, "#,##0")
                .Cells(inRow, .Columns("본인환급금").Index).Value = Format(dbBonMinus, "#,##0")
                .Cells(inRow, .Columns("본인추가금").Index).Value = Format(dbBonAdd, "#,##0")

                'simsalist
                GetSimsaListValue(txtGubun, txtWeibgu, Format(dbChung, "#,##0"), Format(dbSimsa, "#,##0"), Format(dbJojung, "#,##0"), Format(fpJojungRate, "##0.00"), Format(dbBoryu, "#,##0"), Format(dbBonMinus, "#,##0"), Format(dbBonAdd, "#,##0"), txtIssuKwangu)

                ' Every detail row is added to both the current category subtotal and the grand
                ' total.
                dbTChung += dbChung
                dbTSimsa += dbSimsa
                dbTJojung += dbJojung
                dbTBonMinus += dbBonMinus
                dbTBonAdd += dbBonAdd
                dbTBoryu += dbBoryu

                dbJTChung += dbChung
                dbJTSimsa += dbSimsa
                dbJJojung += dbJojung
                dbJBonMinus += dbBonMinus
                dbJBonAdd += dbBonAdd
                dbJBoryu += dbBoryu

                ' The amounts below 100/100 have their own totals. Here JT* is the per-category
                ' subtotal and GT* the grand total, which reverses the meaning JT has in the dbJT*
                ' names.
                JTPchungkumak += TPchungkumak
                JTRPchungkumak += TRpchungkumak
                GTPchungkumak += TPchungkumak
                GTRPchungkumak += TRpchungkumak
            End With

            '정렬시 1번째 코드로 정렬하여 중간에 합계있어  그룹 체인지 되어 합계행  생성하는데 같은 그룹 모두 구하기
            '그룹변경 하는 조건 구하기
            ''다음 행이 없으면  change로 설정
            ''아니면  전 행과  그룹 키항목을 비교하여 변경이면 change로 설정한다.
            If dt.Rows.IndexOf(dtRow) = dt.Rows.Count - 1 Then
                ' The last row of the result always closes its category, so the final group still
                ' gets a subtotal.
                bchange = True
            Else
                Dim intNext As Integer
                ' Otherwise the next row's kt_myung is compared with the current category, trimmed
                ' in the same way as the header check.
                intNext = dt.Rows.IndexOf(dtRow) + 1
                If intNext > dt.Rows.Count Then
                    bchange = True
                Else
                    If Trim(stKtMyung) <> Trim(dt.Rows(intNext)("kt_myung")) Then
                        bchange = True
                    End If
                End If

            End If

            If bchange = True Then
                ' The subtotal row goes right after the category's detail rows. It uses the same
                ' rate formula, applied to the summed values.
                inRow += 1
                If dbTChung - dbTBoryu > 0 Then
                    fpTJojungRate = dbTJojung / (dbTChung - dbTBoryu) * 100
                Else
                    fpTJojungRate = 0
                End If

                With sprList.ActiveSheet
                    .Cells(inRow, .Columns("구분").Index).Value = "합 계"
                    .Cells(inRow, .Columns("청구액").Index).Value = Format(dbTChung, "#,##0")
                    .Cells(inRow, .Columns("100/100미만청구액").Index).Value = Format(JTPchungkumak, "#,##0")
                    .Cells(inRow, .Columns("심사결정액").Index).Value = Format(dbTSimsa, "#,##0")
                    .Cells(inRow, .Columns("100/100미만심사결정액").Index).Value = Format(JTRPchungkumak, "#,##0")
                    .Cells(inRow, .Columns("조정금액").Index).Value = Format(dbTJojung, "#,##0")
                    .Cells(inRow, .Columns("조정비율").Index).Value = Format(fpTJojungRate, "##0.00") & "%"
                    .Cells(inRow, .Columns("심사보류액").Index).Value = Format(dbTBoryu, "#,##0")
                    .Cells(inRow, .Columns("본인환급금").Index).Value = Format(dbTBonMinus, "#,##0")
                    .Cells(inRow, .Columns("본인추가금").Index).Value = Format(dbTBonAdd, "#,##0")

                    'simsalist
                    GetSimsaListValue(txtGubun, "합 계", Format(dbTChung, "#,##0"), Format(dbTSimsa, "#,##0"), Format(dbTJojung, "#,##0"), Format(fpTJojungRate, "##0.00"), Format(dbTBoryu, "#,##0"), Format(dbTBonMinus, "#,##0"), Format(dbTBonAdd, "#,##0"), txtIssuKwangu)

                    ' Only columns 1 to 8 are styled, so column 0 of a subtotal row keeps the
                    ' default look.
                    .Cells(inRow, 1, inRow, 8).ForeColor = Color.FromArgb(192, 64, 0)
                    .Cells(inRow, 1, inRow, 8).BackColor = Color.FromArgb(222, 242, 247)

                    ' Resetting the subtotals and bchange here is required: the break check only
                    ' ever sets bchange to True, so without this every later row would also write
                    ' a subtotal.
                    dbTChung = 0
                    dbTSimsa = 0
                    dbTJojung = 0
                    dbTBoryu = 0
                    dbTBonMinus = 0
                    dbTBonAdd = 0

                    JTPchungkumak = 0
                    JTRPchungkumak = 0

                    bchange = False
                End With
            End If

            ' Progress is rows processed over total rows. For example, 3 of 12 rows gives 25.
            Bar.Value = (inI1 / intCount) * 100
            Bar.Text = Bar.Value & " %"
        Next

        ' issuList holds each category name once, in order of first appearance. Because the empty
        ' result returned earlier, it has at least one element here.
        CmbGubunKtItem(issuList)

        TongChkGraphChecked(True)
        dt = Nothing

        ' The grand total row is written only when the summed claim is positive. A zero or
        ' negative total leaves the last row as a subtotal.
        If dbJTChung > 0 Then
            inRow += 1
            If dbJTChung - dbJBoryu > 0 Then
                fpJTJojungRate = dbJJojung / (dbJTChung - dbJBoryu) * 100
            Else
                fpJTJojungRate = 0
            End If

            With sprList.ActiveSheet
                .Cells(inRow, .Columns("구분").Index).Value = "총합계"
                .Cells(inRow, .Columns("청구액").Index).Value = Format(dbJTChung, "#,##0")
                .Cells(inRow, .Columns("100/100미만청구액").Index).Value = Format(GTPchungkumak, "#,##0")
                .Cells(inRow, .Columns("심사결정액").Index).Value = Format(dbJTSimsa, "#,##0")
                .Cells(inRow, .Columns("100/100미만심사결정액").Index).Value = Format(GTRPchungkumak, "#,##0")
                .Cells(inRow, .Columns("조정금액").Index).Value = Format(dbJJojung, "#,##0")
                .Cells(inRow, .Columns("조정비율").Index).Value = Format(fpJTJojungRate, "##0.00") & "%"
                .Cells(inRow, .Columns("심사보류액").Index).Value = Format(dbJBoryu, "#,##0")
                .Cells(inRow, .Columns("본인환급금").Index).Value = Format(dbJBonMinus, "#,##0")
                .Cells(inRow, .Columns("본인추가금").Index).Value = Format(dbJBonAdd, "#,##0")

                ' Unlike the subtotal rows, the whole row from column 0 to 8 is styled, in white
                ' on dark blue.
                .Cells(inRow, 0, inRow, 8).ForeColor = Color.White
                .Cells(inRow, 0, inRow, 8).BackColor = Color.FromArgb(0, 3, 123)

            End With
        End If

        ' Cuts the grid down to the rows actually written. For example, a last written row of 14
        ' leaves 15 rows.
        sprList.ActiveSheet.RowCount = inRow + 1

    End Sub

End Class
