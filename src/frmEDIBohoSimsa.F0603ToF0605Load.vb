' Loads one EDI review submission onto the form. F0603Load writes one row per claimed item to
' sheet 0 of sprF and overlays review result lines from a gi/gn table pair chosen per item.
' F0604Load puts the one-row f0604 totals into labels and sprF4 and derives two percentages.
' F0605Load binds the f0605 rows to sheet 4 of sprF. Each loader filters on Chasu, jupNum, mcNum,
' Chilyun and cNum, plus mIlyun for f0603 and f0605, all passed through EscapeSqlValue. Each
' queries myCon through My_SELECT and returns False, leaving the display unchanged, when nothing
' matches.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports FarPoint.Excel
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.Design
Imports FarPoint.Win

Imports cspCalculate.Calculation
Imports ComPublic.AppInfo
Imports ComPublic.ComFunction
Imports ComPublic.HCode
Imports cspCalculate.SumToFro
Imports ComPublic.KeyPad
Imports cspModels
Imports cspModCommon.modCommon
Imports cspModComSpread.SpreadSub
Imports cspControls.UserClass
Imports cspDrawPrint
Imports cspModComRecord.ComFunctionForRecord
Imports cspVarSetup

Imports Newtonsoft.Json
Imports cspCalculate
Imports cspCalculate.ComputeClass
Imports cspCalculate.PayBase
Imports MySql.Data.MySqlClient

Partial Public Class frmEDIBohoSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Makes a value safe to place between single quotes in the concatenated MySQL text. Nothing
    ''' becomes an empty string, so an unset key filters on '' rather than failing, and
    ''' MySqlHelper.EscapeString escapes quotes and backslashes in any other value.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

#Region "f0603 테이블 READ"
    ''' <summary>
    ''' Fills sheet 0 of sprF with one row per claimed item, overlays the matching review result
    ''' (each further result line gets a row of its own), and returns False when the submission has
    ''' no items.
    ''' </summary>
    Private Function F0603Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean
        Dim strQuery As String
        Dim f0603Tab As DataTable
        Dim r As DataRow

        Dim wkSayu As String, Bsayu As String, BSebu As String
        Dim TbName As String, julNum As String, tDate As String

        Dim CheckX As FarPoint.Win.Spread.CellType.CheckBoxCellType
        Dim Weibgu As String
        Dim dbGubun As String
        Dim gWeek As String
        Dim getBason As String
        Dim Saup As String
        Dim OpOk As Boolean

        Dim newCol As String, newBon As String, newEdi As String
        Dim lastds As DataTable

        Dim Hanbang As String

        wkSayu = ""
        Bsayu = ""
        BSebu = ""
        getBason = ""
        TbName = ""
        julNum = ""
        tDate = ""
        Saup = ""
        Weibgu = ""
        dbGubun = ""
        gWeek = ""
        Hanbang = ""
        newCol = ""
        newBon = ""
        newEdi = ""

        ' Strips the dashes from the date shown in lblTYmd so it reaches OpChk as digits only; it
        ' is used nowhere else in this method.
        tDate = Replace(lblTYmd.Text, "-", "")

        strQuery = " SELECT * FROM f0603 "
        strQuery += vbCrLf + " WHERE f0603_schasu = '" & EscapeSqlValue(Chasu) & "' "
        strQuery += vbCrLf + " AND f0603_jupnum = '" & EscapeSqlValue(jupNum) & "' "
        strQuery += vbCrLf + " AND f0603_mcnum = '" & EscapeSqlValue(mcNum) & "' "
        strQuery += vbCrLf + " AND f0603_chilyun = '" & EscapeSqlValue(Chilyun) & "' "
        strQuery += vbCrLf + " AND f0603_cnum = '" & EscapeSqlValue(cNum) & "' "
        strQuery += vbCrLf + " AND f0603_milyun   = '" & EscapeSqlValue(mIlyun) & "' "
        ' Ordering by julnum and then dup makes the sheet rows follow the item sequence, with
        ' duplicate entries for the same sequence kept together.
        strQuery += vbCrLf + " ORDER BY f0603_julnum ASC, f0603_dup ASC "

        f0603Tab = My_SELECT(myCon, strQuery, "")

        ' No item rows means no sheet changes at all, and the caller gets False.
        If f0603Tab.Rows.Count = 0 Then
            f0603Tab = Nothing
            Return False
        End If

        ' rowCnt always points at the sheet row being written next. RowCount grows one row at a
        ' time, so the sheet ends with exactly as many rows as were written.
        Dim rowCnt As Integer = 0
        With sprF.Sheets(0)

            For Each r In f0603Tab.Rows
                ' Appending "" turns a DBNull field into an empty string before Trim and UCase, so
                ' blank columns read as "" instead of raising an error.
                wkSayu = UCase(Trim(r("f0603_sayu") & ""))
                BSebu = UCase(Trim(r("f0603_sebusayu") & ""))
                Bsayu = Trim(r("f0603_bsayu") & "")
                getBason = ""

                ' When bsayu is blank, the patient code itself becomes the reason and the detail
                ' code is passed on. For example, sayu "A" with sebusayu "B1" and no bsayu calls
                ' SayuNameSeek with "A" and "B1". When bsayu is set, getBason stays "" because it
                ' was reset just above.
                If Trim(Bsayu) = "" Then        '응급환자
                    Bsayu = Trim(wkSayu)
                    getBason = Trim(BSebu)
                End If

                '각 선별조건 만족한 요양기호만....
                julNum = Trim(r("f0603_julnum") & "")       '전체 순번

                .RowCount = rowCnt + 1

                .Cells(rowCnt, 0).Text = julNum
                .Cells(rowCnt, 1).Text = Trim(r("f0603_gubun") & "") '구분
                .Cells(rowCnt, 2).Text = Trim(wkSayu) '환자구분
                .Cells(rowCnt, 3).Text = Trim(BSebu) '환자세부구분

                ' Column 4 stays empty when the row has no patient code, even if bsayu is filled.
                If Trim(wkSayu) <> "" Then
                    .Cells(rowCnt, 4).Text = SayuNameSeek("0", Bsayu, getBason, "", False)
                End If

                .Cells(rowCnt, 5).Text = Trim(r("f0603_ycode") & "") '보험코드
                ' The "#,###" format groups thousands, so 1234567 shows as 1,234,567, while zero
                ' gives an empty cell instead of 0.
                .Cells(rowCnt, 7).Text = Format(r("f0603_jokumak"), "#,###")  '조제료(청구)
                ' The rate columns 8 to 10 are written only for nonzero values, so a zero rate
                ' shows as a blank cell.
                If r("f0603_ilto") <> 0 Then    '1,2종
                    .Cells(rowCnt, 8).Text = r("f0603_ilto")
                End If

                If r("f0603_chongto") <> 0 Then  '총금액 차등
                    .Cells(rowCnt, 9).Text = r("f0603_chongto")
                End If

                If r("f0603_htoyak") <> 0 Then    '공단부담률(청구)
                    .Cells(rowCnt, 10).Text = r("f0603_htoyak")
                End If

                .Cells(rowCnt, 11).Text = Format(r("f0603_mdanga"), "#,###")        '매입단가(청구)
                .Cells(rowCnt, 12).Text = Format(r("f0603_drugmargin"), "#,###")        '약품마진율

                '확인사항
                .Cells(rowCnt, 20).Text = Trim(r("f0603_bigo") & "")        '확인사항

                TbName = ""
                'select 여부
                CheckX = New FarPoint.Win.Spread.CellType.CheckBoxCellType
                ' Each row gets its own checkbox cell type. Its checked state comes from OpChk for
                ' this item's julNum.
                .Cells(rowCnt, 21).CellType = CheckX
                OpOk = OpChk(jupNum, mcNum, Chasu, tDate, mIlyun, julNum, "")
                If OpOk Then
                    .Cells(rowCnt, 21).Value = True
                Else
                    .Cells(rowCnt, 21).Value = False
                End If

                ' When no cNum was supplied, Chilyun is used from here on. The f0603 query above
                ' already ran with the original value, and because cNum is ByVal the replacement
                ' lasts only for the remaining rows of this call.
                If cNum = "" Then
                    ChNumQuery(jupNum, Chilyun)
                    cNum = Chilyun
                End If

                ' The result lookup runs only when ChasuChk returns True. TbName, Saup, Weibgu,
                ' gWeek and Hanbang are read after this call to name and filter the result tables.
                If ChasuChk(cNum, TbName, Saup, Weibgu, dbGubun, gWeek, Hanbang, "", "", "") Then

                    '건보 결과 찾아야.....
                    newCol = EDIResultDBNmsetting(Weibgu, Saup, Hanbang)
                    ' Both table names drop the first two characters of TbName and share the rest,
                    ' so the gi and gn tables always pair up. For example, "AB1234" gives gi1234
                    ' and gn1234.
                    newBon = "gi" + Mid(TbName, 3)
                    newEdi = "gn" + Mid(TbName, 3)

                    ' Both tables of the pair go through TableExist under newCol, the same value
                    ' later passed to My_SELECT for the joined query.
                    TableExist(myCon, "gumsaek", newCol, newBon, True)
                    TableExist(myCon, "gumsaek", newCol, newEdi, True)

                    ' lblDup is cleared for every item that reaches the lookup. After the loop it
                    ' reflects only the last such item: either blank or the gi_dup of that item's
                    ' first result row.
                    Me.lblDup.Text = ""

                    ' The gi table holds result headers and the gn table holds result lines,
                    ' joined on week, saup, weibgu, chart, yuhyung, inymd, ackgubun and gi_dup =
                    ' gn_gidup. Because the WHERE clause also tests gn_dup, only gi rows that have
                    ' a matching gn line are returned.
                    strQuery = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,  "
                    strQuery += vbCrLf + "    gn_ycode, gn_myung, gn_ilto, gn_chongto, gn_toyak, gn_kumak, gn_danga, gn_mdanga, gn_drugmargin "
                    strQuery += vbCrLf + " FROM " & newBon & " left outer join " & newEdi & " "
                    strQuery += vbCrLf + "  ON  gi_week = gn_week  AND gi_saup = gn_saup AND gi_weibgu = gn_weibgu AND gi_chart = gn_chart  "
                    strQuery += vbCrLf + " AND gi_yuhyung = gn_yuhyung AND gi_inymd = gn_inymd AND gi_ackgubun = gn_ackgubun AND gi_dup = gn_gidup "
                    strQuery += vbCrLf + " WHERE gi_week = '" & EscapeSqlValue(gWeek) & "' "
                    strQuery += vbCrLf + " AND gi_saup  = '" & EscapeSqlValue(Saup) & "' "
                    strQuery += vbCrLf + " AND gi_weibgu  = '" & EscapeSqlValue(Weibgu) & "' "
                    ' gn_dup is matched against the item's julNum, so only result lines for this
                    ' item's sequence come back.
                    strQuery += vbCrLf + " AND gn_dup = " & julNum & " "
                    ' mIlyun is padded to five digits, so "12" becomes "00012". A non-numeric
                    ' value gives Val 0 and therefore "00000".
                    strQuery += vbCrLf + " AND gi_ilyun = '" & Format(Val(mIlyun), "00000") & "' "
                    strQuery += vbCrLf + " AND gi_yuhyung = '05' "

                    lastds = My_SELECT(myCon, strQuery, newCol)

                    ' With no result rows, the item row keeps only its claimed values and its own
                    ' ycode in column 5.
                    If lastds.Rows.Count > 0 Then

                        For Each Row As DataRow In lastds.Rows
                            ' The first result line lands on the item's own row, because rowCnt
                            ' has not moved yet, and replaces column 5 with gn_ycode. Each further
                            ' line adds a new row holding only columns 5, 6 and 13 to 19.
                            .RowCount = rowCnt + 1
                            lblDup.Text = lastds.Rows(0).Item("gi_dup")

                            .Cells(rowCnt, 5).Text = Trim(Row("gn_ycode") & "")
                            .Cells(rowCnt, 6).Text = Trim(Row("gn_myung") & "")
                            .Cells(rowCnt, 13).Text = Format(Row("gn_kumak"), "#,###")
                            .Cells(rowCnt, 14).Text = Format(Row("gn_danga"), "#,###")
                            If Row("gn_ilto") <> 0 Then  '1,2종
                                .Cells(rowCnt, 15).Text = Row("gn_ilto")
                            End If

                            If Row("gn_chongto") <> 0 Then  '총금액 차등
                                .Cells(rowCnt, 16).Text = Row("gn_chongto")
                            End If

                            If Row("gn_toyak") <> 0 Then    '공단부담률(청구)
                                .Cells(rowCnt, 17).Text = Row("gn_toyak")
                            End If

                            ' Val turns the stored value into a number before the thousands format
                            ' is applied. As above, zero shows as an empty cell.
                            .Cells(rowCnt, 18).Text = Format(Val(Row("gn_mdanga")), "#,###")     '매입단가(청구)
                            .Cells(rowCnt, 19).Text = Format(Val(Row("gn_drugmargin")), "#,###")     '약품마진율

                            rowCnt += 1
                        Next
                        ' The loop leaves rowCnt one past the last result row. Stepping back makes
                        ' the height adjustment below apply to that last row, and the shared
                        ' increment then moves past it.
                        rowCnt -= 1
                    End If

                    lastds = Nothing
                End If

                ' Only the last row written for this item is resized to fit its contents, for
                ' example the wrapped note in column 20.
                .Rows(rowCnt).Height = .Rows(rowCnt).GetPreferredHeight()
                rowCnt += 1
            Next
        End With

        f0603Tab = Nothing
        Return True
    End Function
#End Region

#Region "f0604 테이블 READ"
    ''' <summary>
    ''' Shows the f0604 totals for one submission, using only the first matching row. Unlike the
    ''' other two loaders, it has no mIlyun filter. Returns False and changes nothing when no row
    ''' matches.
    ''' </summary>
    Private Function F0604Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal cNum As String) As Boolean
        Dim strQuery As String
        Dim f0604Tab As DataTable

        strQuery = " SELECT * FROM f0604 "
        strQuery += vbCrLf + " WHERE f0604_schasu = '" & EscapeSqlValue(Chasu) & "' "
        strQuery += vbCrLf + " AND f0604_jupnum = '" & EscapeSqlValue(jupNum) & "' "
        strQuery += vbCrLf + " AND f0604_mcnum = '" & EscapeSqlValue(mcNum) & "' "
        strQuery += vbCrLf + " AND f0604_chilyun = '" & EscapeSqlValue(Chilyun) & "' "
        strQuery += vbCrLf + " AND f0604_cnum = '" & EscapeSqlValue(cNum) & "' "

        f0604Tab = My_SELECT(myCon, strQuery, "")

        If f0604Tab.Rows.Count = 0 Then
            f0604Tab = Nothing
            Return False
        End If

        ' These labels use "#,##0", so a zero count or amount shows as 0 rather than blank.
        lblF4Sub1.Text = Format(f0604Tab.Rows(0).Item("f0604_jgunsu"), "#,##0")     'J 진정내역 * 실진단건수
        lblF4Sub2.Text = Format(f0604Tab.Rows(0).Item("f0604_jchongsogae"), "#,##0")     'J 진정내역 * 실진단건수
        lblF4Sub3.Text = Format(f0604Tab.Rows(0).Item("f0604_ggunsu"), "#,##0")     'G 결과내역 * 실진료건수
        lblF4Sub4.Text = Format(f0604Tab.Rows(0).Item("f0604_gjosogae"), "#,##0")     'G 결과내역 * 실진료건수

        Dim jSilCnt As Long             'J진정
        Dim gSilCnt As Long             'G결과
        Dim jptSogaeDanga As Double           '[진정내역] * 환자부담금액
        Dim jTotSbonKumak As Double          '[진정내역] * 건보부담금액
        Dim gTptSogaeDanga As Double          '[결과내역] * 환자부담금액

        ' gSilCnt comes from the total case count and jSilCnt from the jgunsu count. Their ratio
        ' becomes the first percentage below.
        jSilCnt = f0604Tab.Rows(0).Item("f0604_jgunsu")
        gSilCnt = f0604Tab.Rows(0).Item("f0604_cgunsusogae")
        gTptSogaeDanga = f0604Tab.Rows(0).Item("f0604_gjosogae")
        jptSogaeDanga = f0604Tab.Rows(0).Item("f0604_sbonsogae")        '********************** 사본 결과에 있는 건보 부담금액
        jTotSbonKumak = f0604Tab.Rows(0).Item("f0604_sbohosogae")
        Dim jJangKumak As Double = f0604Tab.Rows(0).Item("f0604_sJangkumak")
        ' The amount total is the sum of sbonsogae, sbohosogae and sJangkumak. For example,
        ' 200,000 + 300,000 + 0 gives 500,000.
        Dim jTotBohumKumak As Double = jptSogaeDanga + jTotSbonKumak + jJangKumak

        Dim FalsePer As Single = 0, RearPer As Single

        ' With 3 jgunsu cases out of 120 total cases, FalsePer is 3 / 120 * 100 = 2.5, shown as
        ' "2.50 %". A zero total skips the division and leaves 0.
        If gSilCnt <> 0 Then
            FalsePer = jSilCnt / gSilCnt * 100      '2010.10.14
        End If

        RearPer = 0
        ' With gjosogae at 50,000 and the summed total at 500,000, RearPer is 10, shown as "10.00
        ' %". A zero total skips the division and shows "0.00 %".
        If jTotBohumKumak <> 0 Then
            RearPer = gTptSogaeDanga / jTotBohumKumak * 100        '2010.10.26
        End If

        ' Column 1 of sprF4 takes the c-prefixed fields and column 3 the s-prefixed fields. The
        ' rows whose column 1 is not set here keep whatever they already held.
        With sprF4.Sheets(0)
            .Cells(0, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cgunsusogae"), "#,###")     '총건수 소계
            .Cells(1, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cchongSogae"), "#,###")     '진료비 총액소계
            .Cells(2, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cbonsogae"), "#,###")     '부담금액 보험자소계
            .Cells(3, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cjangkumak"), "#,###")     '부담금액 장기입원소계
            .Cells(4, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cbohosogae"), "#,###")     '부보후 보험자소계
            .Cells(5, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_csangkumak"), "#,###")     '상한금장기입원소계
            ' The two percentages use "0.00" with a % suffix. Unlike the "#,###" cells, a zero
            ' still prints as 0.00 %.
            .Cells(8, 1).Text = Format(FalsePer, "0.00") & " %"
            .Cells(9, 1).Text = Format(RearPer, "0.00") & " %"     '혜택비율

            .Cells(11, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cchong"), "#,###")     '총금액 차등계산 총액
            .Cells(12, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cbchung"), "#,###")     '총금액 차등계산 본인부담액 * 실진료건수

            .Cells(14, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cdrugmargin"), "#,###")     '약품마진율
            .Cells(15, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cschong"), "#,###")     '본인상한차등액
            .Cells(16, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_sjahwakgunsu"), "#,###")     '자활사업건수
            .Cells(17, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cachongkumak"), "#,###")     '보험자부담금총계금액

            .Cells(20, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cbhbonkumak"), "#,###")     '보훈보호대상자금액
            .Cells(21, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cpchongkumak"), "#,###")     '희귀난치총액
            .Cells(22, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cpbonkumak"), "#,###")     '희귀난치본인부담총액
            .Cells(23, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cpchungkumak"), "#,###")     '희귀난치공단부담금 총액
            .Cells(24, 1).Text = Format(f0604Tab.Rows(0).Item("f0604_cpbchungkumak"), "#,###")     '희귀난치공단부담금 본인부담총액

            .Cells(0, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sgunsusogae"), "#,###")     '총건수 소계
            ' This cell shows the amount total summed above, not a stored field.
            .Cells(1, 3).Text = Format(Val(jTotBohumKumak), "#,###")     '진료비 총액소계
            .Cells(2, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbonsogae"), "#,###")     '부담금액 보험자소계
            .Cells(3, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sjangkumak"), "#,###")     '부담금액 장기입원소계
            .Cells(4, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbohosogae"), "#,###")     '부보후 보험자소계
            .Cells(5, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_ssangkumak"), "#,###")     '상한금장기입원소계
            .Cells(6, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sdaebulkumak"), "#,###")     '대불금
            .Cells(7, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbonhwankumak"), "#,###")     '본인부담환불금
            .Cells(8, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbonaddkumak"), "#,###")     '본인부담추가금
            .Cells(9, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_ssutakkumak"), "#,###")     '보험자부담금수탁액(회수금)
            .Cells(10, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_ssimsakumak"), "#,###")     '심사금
            .Cells(11, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_schong"), "#,###")     '총금액 차등계산 총액
            .Cells(12, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbchung"), "#,###")     '총금액 차등계산 본인부담액 * 실진료건수

            .Cells(13, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_ssbchung"), "#,###")     '본인부담차등적용 총액
            .Cells(14, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sdrugmargin"), "#,###")     '약품마진율
            .Cells(15, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sschong"), "#,###")     '본인상한차등액
            .Cells(16, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_jdrugmargin"), "#,###")     '보험자부담총계금액
            .Cells(17, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sachongkumak"), "#,###")     '보험자부담금총계금액

            .Cells(18, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbhbonminus"), "#,###")     '보훈보호대상자금액
            .Cells(19, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbhbonadd"), "#,###")     '보훈보호대상자금액
            .Cells(20, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbhbonkumak"), "#,###")     '보훈보호대상자금액
            .Cells(21, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_spchongkumak"), "#,###")     '희귀난치총액
            .Cells(22, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_spbonkumak"), "#,###")     '희귀난치본인부담총액
            .Cells(23, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_spchungkumak"), "#,###")     '희귀난치공단부담금 총액
            .Cells(24, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_spbchungkumak"), "#,###")     '희귀난치공단부담금 본인부담총액

            .Cells(25, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_pbonminus"), "#,###")      '본인 본인액 감액
            .Cells(26, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_pbonadd"), "#,###")      '본인 본인액 증액
            .Cells(27, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbonminus"), "#,###")      '본인 본인액 감액
            .Cells(28, 3).Text = Format(f0604Tab.Rows(0).Item("f0604_sbonadd"), "#,###")      '본인 본인액 증액
        End With
        ' Dropping the table reference only releases the local variable. The values have already
        ' been copied into the sheet as text.
        f0604Tab = Nothing
        Return True
    End Function
#End Region

#Region "f0605 테이블 READ"
    ''' <summary>
    ''' Binds the f0605 rows for one submission, ordered by julnum, directly to sheet 4 of sprF.
    ''' Returns False and leaves the sheet untouched when no row matches.
    ''' </summary>
    Private Function F0605Load(ByVal Chasu As String, ByVal jupNum As String, ByVal mcNum As String, ByVal Chilyun As String, ByVal mIlyun As String, ByVal cNum As String) As Boolean
        Dim strQuery As String
        Dim f0605Tab As DataTable

        ' MySQL FORMAT with 0 decimals returns sutakkumak as a grouped string, so 1234567 becomes
        ' '1,234,567'. The bound column is headed by that expression text rather than by the field
        ' name.
        strQuery = " SELECT  f0605_julnum, f0605_sutakkiho, format(f0605_sutakkumak, 0), f0605_chcode,  f0605_bigo FROM f0605 "
        strQuery += vbCrLf + " WHERE f0605_schasu = '" & EscapeSqlValue(Chasu) & "' "
        strQuery += vbCrLf + " AND f0605_jupnum = '" & EscapeSqlValue(jupNum) & "' "
        strQuery += vbCrLf + " AND f0605_mcnum = '" & EscapeSqlValue(mcNum) & "' "
        strQuery += vbCrLf + " AND f0605_chilyun = '" & EscapeSqlValue(Chilyun) & "' "
        strQuery += vbCrLf + " AND f0605_cnum = '" & EscapeSqlValue(cNum) & "' "
        strQuery += vbCrLf + " AND f0605_milyun = '" & EscapeSqlValue(mIlyun) & "' "
        strQuery += vbCrLf + " ORDER BY f0605_julnum ASC "

        f0605Tab = My_SELECT(myCon, strQuery, "")

        If f0605Tab.Rows.Count = 0 Then
            f0605Tab = Nothing
            Return False
        End If

        ' The sheet takes its columns and rows from the DataTable, in the order of the SELECT
        ' list.
        sprF.Sheets(4).DataSource = f0605Tab
        ' Clearing the local variable does not unbind the sheet, because DataSource still holds
        ' the table.
        f0605Tab = Nothing
        Return True

    End Function
#End Region

End Class
