' Loads the stored review results for one claim from the main connection into this form's labels,
' memo box and spread sheets. F0602Load reads one summary row keyed by claim number, receipt
' number and mIlyun, and returns three values through ByRef. Those values match the Chasu, mcNum
' and Chilyun parameters of F0603Load, F0605Load and F0606Load. Each of those three queries its
' own table by the same six keys and fills sheet 0, 4 or 2 of sprResultList. Every loader returns
' False and leaves its controls untouched when its query finds no rows. F0603Load also reads
' matching detail rows from a second database chosen per claim and writes them onto the same
' sheet.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports cspModCommon
Imports FarPoint.Win.Spread

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the f0602 summary for the claim, receipt and mIlyun keys. If several rows match, only
    ''' the first is used. On a match it fills the three ByRef outputs, the amount labels, the memo
    ''' box and sheet 1 of sprResult, then returns True.
    ''' </summary>
    Private Function F0602Load(ByVal chungguNO As String, ByVal jupsuNO As String,
                                               ByVal mIlyun As String,
                                               ByRef sChasu As String,
                                               ByRef mcNumber As String,
                                               ByRef chIlyun As String) As Boolean

        Dim sSql As String
        Dim myDR As DataTable

        sSql = " SELECT * FROM f0602 "
        sSql = sSql & vbCrLf & " WHERE f0602_cnum = '" & SqlText(chungguNO) & "' "
        sSql = sSql & vbCrLf & " AND f0602_jupnum = '" & SqlText(jupsuNO) & "' "
        sSql = sSql & vbCrLf & " AND f0602_milyun =  '" & SqlText(mIlyun) & "' "


        myDR = modCommon.My_SELECT(myCon, sSql, "")
        If myDR.Rows.Count = 0 Then
            myDR = Nothing
            F0602Load = False
            Exit Function
        End If

        ' Appending "" before Trim turns a DBNull column into an empty string instead of failing,
        ' so an unset key comes back as "".
        sChasu = Trim(myDR.Rows(0)("f0602_schasu") & "")
        mcNumber = Trim(myDR.Rows(0)("f0602_mcnum") & "")
        chIlyun = Trim(myDR.Rows(0)("f0602_chilyun") & "")

        ' "#,##0" groups thousands and keeps zero visible: 1234567 shows as "1,234,567" and 0 as
        ' "0".
        lblBonMinus.Text = Format(myDR.Rows(0)("f0602_shbkumak"), "#,##0")
        lblBonAdd.Text = Format(myDR.Rows(0)("f0602_saddkumak"), "#,##0")
        lblBohunMinus.Text = Format(myDR.Rows(0)("f0602_bhbonminus"), "#,##0")
        lblBohunAdd.Text = Format(myDR.Rows(0)("f0602_bhbonadd"), "#,##0")
        lblSBonMinus.Text = Format(myDR.Rows(0)("f0602_sbonminus"), "#,##0")
        lblSBonAdd.Text = Format(myDR.Rows(0)("f0602_sbonadd"), "#,##0")

        txtResultChamgo.Text = Trim(myDR.Rows(0)("f0602_bigo") & "")

        ' The "#,###" pattern used here leaves a zero amount blank, while 1500 shows as "1,500".
        ' Column 1 holds the c-prefixed amounts in rows 0 to 17. Column 3 holds the s-prefixed
        ' amounts and has one extra row, 18.
        With sprResult.Sheets(1)
            .Cells(0, 1).Text = Format(myDR.Rows(0)("f0602_cchongkumak"), "#,###")
            .Cells(1, 1).Text = Format(myDR.Rows(0)("f0602_cbonkumak"), "#,###")
            .Cells(2, 1).Text = Format(myDR.Rows(0)("f0602_jangkumak"), "#,###")
            .Cells(3, 1).Text = Format(myDR.Rows(0)("f0602_bohokumak"), "#,###")
            .Cells(4, 1).Text = Format(myDR.Rows(0)("f0602_csangkumak"), "#,###")
            .Cells(5, 1).Text = Format(myDR.Rows(0)("f0602_cchong"), "#,###")
            .Cells(6, 1).Text = Format(myDR.Rows(0)("f0602_cachong"), "#,###")
            .Cells(7, 1).Text = Format(myDR.Rows(0)("f0602_cbchong"), "#,###")
            .Cells(8, 1).Text = Format(myDR.Rows(0)("f0602_cbchung"), "#,###")
            .Cells(9, 1).Text = Format(myDR.Rows(0)("f0602_ctkumak"), "#,###")
            .Cells(10, 1).Text = Format(myDR.Rows(0)("f0602_cdrugmargin"), "#,###")
            .Cells(11, 1).Text = Format(myDR.Rows(0)("f0602_cschong"), "#,###")
            .Cells(12, 1).Text = Format(myDR.Rows(0)("f0602_cachongkumak"), "#,###")
            .Cells(13, 1).Text = Format(myDR.Rows(0)("f0602_cbhbonkumak"), "#,###")
            .Cells(14, 1).Text = Format(myDR.Rows(0)("f0602_cpchongkumak"), "#,###")
            .Cells(15, 1).Text = Format(myDR.Rows(0)("f0602_cpbonkumak"), "#,###")
            .Cells(16, 1).Text = Format(myDR.Rows(0)("f0602_cpchungkumak"), "#,###")
            .Cells(17, 1).Text = Format(myDR.Rows(0)("f0602_cpbchungkumak"), "#,###")

            .Cells(0, 3).Text = Format(myDR.Rows(0)("f0602_schongkumak"), "#,###")
            .Cells(1, 3).Text = Format(myDR.Rows(0)("f0602_sbonkumak"), "#,###")
            .Cells(2, 3).Text = Format(myDR.Rows(0)("f0602_sjangkumak"), "#,###")
            .Cells(3, 3).Text = Format(myDR.Rows(0)("f0602_sbohokumak"), "#,###")
            .Cells(4, 3).Text = Format(myDR.Rows(0)("f0602_ssangkumak"), "#,###")
            .Cells(5, 3).Text = Format(myDR.Rows(0)("f0602_schong"), "#,###")
            .Cells(6, 3).Text = Format(myDR.Rows(0)("f0602_sbchung"), "#,###")
            .Cells(7, 3).Text = Format(myDR.Rows(0)("f0602_ssbchung"), "#,###")
            .Cells(8, 3).Text = Format(myDR.Rows(0)("f0602_ssutakkumak"), "#,###")
            .Cells(9, 3).Text = Format(myDR.Rows(0)("f0602_ssimsakumak"), "#,###")
            .Cells(10, 3).Text = Format(myDR.Rows(0)("f0602_sdrugmargin"), "#,###")
            .Cells(11, 3).Text = Format(myDR.Rows(0)("f0602_sschong"), "#,###")
            .Cells(12, 3).Text = Format(myDR.Rows(0)("f0602_sachongkumak"), "#,###")
            .Cells(13, 3).Text = Format(myDR.Rows(0)("f0602_sbhbonkumak"), "#,###")
            .Cells(14, 3).Text = Format(myDR.Rows(0)("f0602_spchongkumak"), "#,###")
            .Cells(15, 3).Text = Format(myDR.Rows(0)("f0602_spbonkumak"), "#,###")
            .Cells(16, 3).Text = Format(myDR.Rows(0)("f0602_spchungkumak"), "#,###")
            .Cells(17, 3).Text = Format(myDR.Rows(0)("f0602_spbchungkumak"), "#,###")
            .Cells(18, 3).Text = Format(myDR.Rows(0)("f0602_sdaebulkumak"), "#,###")

            ' Row 19 places the jo1 and jo2 amounts side by side in the two value columns.
            .Cells(19, 1).Text = Format(myDR.Rows(0)("f0602_jo1kumak"), "#,###")
            .Cells(19, 3).Text = Format(myDR.Rows(0)("f0602_jo2kumak"), "#,###")

        End With

        myDR = Nothing
        F0602Load = True

    End Function

    ''' <summary>
    ''' Writes one sheet-0 row per f0603 line and ticks a checkbox from OpChk. When ChasuChk
    ''' succeeds it also writes gi/gn detail rows from another database over that line's row and
    ''' onto the rows below it. Returns False with the sheet unchanged when no f0603 line matches.
    ''' </summary>
    Private Function F0603Load(ByVal Chasu As String, ByVal jupNum As String,
                                           ByVal mcNum As String, ByVal Chilyun As String,
                                           ByVal mIlyun As String, ByVal cNum As String) As Boolean

        Dim sSql As String
        Dim myDR As DataTable
        Dim sdr As DataTable
        Dim Row As DataRow
        Dim bSayuse As CellType.CheckBoxCellType
        Dim DBName As String = ""

        Dim Weibgu As String = ""
        Dim julNum As String = ""
        Dim srow As Integer

        Dim mySayu As String = "", mySayu2 As String = ""
        Dim SebuGubun As String = "", sGubun As String = ""

        Dim gWeek As String = ""
        Dim gyName As String = "", gnName As String = ""
        Dim dbGubun As String = "", Hanbang As String = ""

        Dim TbName As String = "", Saup As String = "", mg As String = ""

        sSql = " SELECT * FROM f0603 "
        sSql = sSql & vbCrLf & " WHERE f0603_schasu = '" & SqlText(Chasu) & "' "
        sSql = sSql & vbCrLf & " AND f0603_jupnum = '" & SqlText(jupNum) & "' "
        sSql = sSql & vbCrLf & " AND f0603_mcnum = '" & SqlText(mcNum) & "' "
        sSql = sSql & vbCrLf & " AND f0603_chilyun = '" & SqlText(Chilyun) & "' "
        sSql = sSql & vbCrLf & " AND f0603_cnum = '" & SqlText(cNum) & "' "
        sSql = sSql & vbCrLf & " AND f0603_milyun   = '" & SqlText(mIlyun) & "' "
        ' Sorting by line number and then dup keeps the sheet in line order, with repeated line
        ' numbers kept in dup order.
        sSql = sSql & vbCrLf & " ORDER BY f0603_julnum ASC, f0603_dup ASC "

        myDR = modCommon.My_SELECT(myCon, sSql, "")

        If myDR.Rows.Count = 0 Then

            myDR.Dispose()
            myDR = Nothing

            F0603Load = False

            Exit Function

        End If

        ' srow is the next sheet row to write. The f0603 loop and the nested gn loop both advance
        ' it, so detail rows push later lines down.
        srow = 0

        With sprResultList.Sheets(0)

            For Each Row In myDR.Rows

                sGubun = UCase(Trim(Row("f0603_sayu") & ""))        '급여분류
                SebuGubun = UCase(Trim(Row("f0603_sebusayu") & "")) '급여분류세부사유
                mySayu = Trim(Row("f0603_bsayu") & "")
                mySayu2 = ""
                ' When f0603_bsayu is blank, the reason name is looked up from the category code
                ' plus its detail code. Otherwise bsayu is used alone with an empty second code.
                If Trim(mySayu) = "" Then
                    mySayu = Trim(sGubun)
                    mySayu2 = Trim(SebuGubun)
                End If

                'spread 시트에 quert 한 rowj 내용을 입력...
                julNum = Trim(Row("f0603_julnum") & "")  '줄번호
                ' The sheet grows as rows are written, so rows left over from a longer earlier
                ' load are cut off.
                .RowCount = srow + 1
                .Cells(srow, 0).Text = julNum            '줄번호
                .Cells(srow, 1).Text = Trim(Row("f0603_gubun") & "")  '상병번호구분
                .Cells(srow, 2).Text = Trim(sGubun)      '급여분류
                .Cells(srow, 3).Text = Trim(SebuGubun)   '급여분류세부사유
                ' A blank category leaves the reason-name column empty even when bsayu has a
                ' value.
                If Trim(sGubun) <> "" Then
                    .Cells(srow, 4).Text = SayuNameSeek("0", mySayu, mySayu2, "", False)   '사유명
                End If
                .Cells(srow, 5).Text = Trim(Row("f0603_ycode") & "")    '청구코드
                .Cells(srow, 7).Text = Format(Row("f0603_jokumak"), "#,###")

                ' Zero counts are left blank rather than shown as 0. Non-zero values are written
                ' as they come from the row.
                If Row("f0603_ilto") <> 0 Then
                    .Cells(srow, 8).Text = Row("f0603_ilto")
                End If
                If Row("f0603_chongto") <> 0 Then
                    .Cells(srow, 9).Text = Row("f0603_chongto")
                End If
                If Row("f0603_htoyak") <> 0 Then
                    .Cells(srow, 10).Text = Row("f0603_htoyak")
                End If
                .Cells(srow, 11).Text = Format(Row("f0603_mdanga"), "#,###")
                .Cells(srow, 12).Text = Format(Row("f0603_drugmargin"), "#,###")

                .Cells(srow, 20).Text = Trim(Row("f0603_bigo") & "")    '비고

                ' TbName is cleared before each line, so a line never starts with the previous
                ' line's table name.
                TbName = ""

                ' Each row gets its own checkbox cell type. The box is checked only when OpChk
                ' returns True for this receipt, line and mIlyun.
                bSayuse = New CellType.CheckBoxCellType
                .Cells(srow, 21).CellType = bSayuse

                If OpChk(jupNum, mcNum, Chasu, mg, mIlyun, julNum, "") Then
                    .Cells(srow, 21).Value = True
                Else
                    .Cells(srow, 21).Value = False
                End If

                ' Only when ChasuChk returns True is the second database queried. Otherwise the
                ' row keeps only its f0603 values.
                If ChasuChk(cNum, TbName, Saup, Weibgu, dbGubun, gWeek, Hanbang, "", "", "") Then

                    ' The detail database is chosen from Weibgu, Saup and Hanbang. Those values,
                    ' like gWeek and TbName, are read after ChasuChk is called.
                    DBName = EDIResultDBNmsetting(Weibgu, Saup, Hanbang)

                    ' Mid(TbName, 3) drops the first two characters, so both table names share the
                    ' rest of TbName. For example, "xy123" gives "gi123" and "gn123".
                    gyName = "gi" & Mid(TbName, 3)
                    gnName = "gn" & Mid(TbName, 3)

                    ' Both tables are passed to TableExist with the chosen database before the
                    ' join is run. The Boolean results are not checked here.
                    TableExist(myCon, "gumsaek", DBName, gyName, True)
                    TableExist(myCon, "gumsaek", DBName, gnName, True)

                    sSql = " SELECT gi_saup, gi_weibgu, gi_chart, gi_yuhyung, gi_ackgubun, gi_inymd, gi_dup,  "
                    sSql = sSql & vbCrLf & "    gn_ycode, gn_myung, gn_ilto, gn_chongto, gn_toyak, gn_kumak, gn_danga, gn_mdanga, gn_drugmargin "
                    ' The table names are joined into the SQL text directly, since they are
                    ' identifiers built from TbName rather than quoted values.
                    sSql = sSql & vbCrLf & " FROM " & gyName & " left outer join " & gnName & " "
                    sSql = sSql & vbCrLf & "  ON  gi_week = gn_week  AND gi_saup = gn_saup AND gi_weibgu = gn_weibgu AND gi_chart = gn_chart  "
                    sSql = sSql & vbCrLf & " AND gi_yuhyung = gn_yuhyung AND gi_inymd = gn_inymd AND gi_ackgubun = gn_ackgubun AND gi_dup = gn_gidup "
                    sSql = sSql & vbCrLf & " WHERE gi_week = '" & SqlText(gWeek) & "' "
                    sSql = sSql & vbCrLf & " AND gi_saup  = '" & SqlText(Saup) & "' "
                    sSql = sSql & vbCrLf & " AND gi_weibgu  = '" & SqlText(Weibgu) & "' "
                    ' The filter on a gn column in WHERE drops gi rows that have no gn match. As a
                    ' result, the outer join yields only joined rows, and only those whose gn_dup
                    ' equals this line number.
                    sSql = sSql & vbCrLf & " AND gn_dup = '" & SqlText(julNum) & "' "
                    ' mIlyun is padded to five digits to match gi_ilyun, so "42" becomes "00042".
                    sSql = sSql & vbCrLf & " AND gi_ilyun = '" & Format(Val(mIlyun), "00000") & "' "
                    sSql = sSql & vbCrLf & " AND gi_yuhyung = '05' "

                    sdr = modCommon.My_SELECT(myCon, sSql, DBName)

                    If sdr.Rows.Count > 0 Then
                        ' Each detail row overwrites column 5 with its own code and fills columns
                        ' 6 and 13 to 19 of the current row. It then moves srow down, so a second
                        ' match lands on a new row that holds only detail columns.
                        For Each subRow As DataRow In sdr.Rows
                            .RowCount = srow + 1
                            .Cells(srow, 5).Text = Trim(subRow("gn_ycode") & "")
                            .Cells(srow, 6).Text = Trim(subRow("gn_myung") & "")
                            .Cells(srow, 13).Text = Format(subRow("gn_kumak"), "#,###")
                            .Cells(srow, 14).Text = Format(subRow("gn_danga"), "#,###")
                            If subRow("gn_ilto") <> 0 Then
                                .Cells(srow, 15).Text = subRow("gn_ilto")
                            End If
                            If subRow("gn_chongto") <> 0 Then
                                .Cells(srow, 16).Text = subRow("gn_chongto")
                            End If
                            If subRow("gn_toyak") <> 0 Then
                                .Cells(srow, 17).Text = subRow("gn_toyak")
                            End If
                            .Cells(srow, 18).Text = Format(Val(subRow("gn_mdanga")), "#,###")
                            .Cells(srow, 19).Text = Format(Val(subRow("gn_drugmargin")), "#,###")

                            srow = srow + 1
                        Next

                    End If

                    ' Steps back so srow points at the last row written for this line. Example: a
                    ' line at row 3 with two matches writes rows 3 and 4, leaves srow at 5, and
                    ' returns to 4. The code below then resizes row 4 and moves on to 5.
                    If sdr.Rows.Count > 0 Then srow = srow - 1
                    sdr = Nothing

                End If

                ' Only the last row written for this line has its height fitted to its contents.
                .Rows(srow).Height = .Rows(srow).GetPreferredHeight()
                srow = srow + 1

            Next

        End With

        myDR.Dispose()
        myDR = Nothing

        F0603Load = True

    End Function

    ''' <summary>
    ''' Shows the matching f0605 lines on sheet 4 by binding the query result as the sheet's data
    ''' source, so the columns appear in SELECT order. Returns False, leaving the sheet unchanged,
    ''' when nothing matches.
    ''' </summary>
    Private Function F0605Load(ByVal Chasu As String, ByVal jupNum As String,
                                           ByVal mcNum As String, ByVal Chilyun As String,
                                           ByVal mIlyun As String, ByVal cNum As String) As Boolean

        Dim sSql As String
        Dim myDR As DataTable


        ' MySQL FORMAT with 0 decimals turns the amount into rounded text with thousands
        ' separators, so 12345.6 arrives as "12,346".
        sSql = " SELECT  f0605_julnum, f0605_sutakkiho, format(f0605_sutakkumak, 0), f0605_chcode, " & " f0605_bigo FROM f0605 "
        sSql = sSql & vbCrLf & " WHERE f0605_schasu = '" & SqlText(Chasu) & "' "
        sSql = sSql & vbCrLf & " AND f0605_jupnum = '" & SqlText(jupNum) & "' "
        sSql = sSql & vbCrLf & " AND f0605_mcnum = '" & SqlText(mcNum) & "' "
        sSql = sSql & vbCrLf & " AND f0605_chilyun = '" & SqlText(Chilyun) & "' "
        sSql = sSql & vbCrLf & " AND f0605_cnum = '" & SqlText(cNum) & "' "
        sSql = sSql & vbCrLf & " AND f0605_milyun = '" & SqlText(mIlyun) & "' "
        sSql = sSql & vbCrLf & " ORDER BY f0605_julnum ASC "

        myDR = modCommon.My_SELECT(myCon, sSql, "")

        If myDR.Rows.Count = 0 Then

            myDR.Dispose()
            myDR = Nothing

            F0605Load = False

            Exit Function

        End If

        sprResultList.Sheets(4).DataSource = myDR


        myDR.Dispose()
        myDR = Nothing

        F0605Load = True

    End Function

    ''' <summary>
    ''' Fills sheet 2 with the matching f0606 rows, one sheet row per record, ordered by gyobu, then
    ''' line number, then dup. Returns False with the sheet unchanged when nothing matches.
    ''' </summary>
    Private Function F0606Load(ByVal Chasu As String, ByVal jupNum As String,
                                           ByVal mcNum As String, ByVal Chilyun As String,
                                           ByVal mIlyun As String, ByVal cNum As String) As Boolean

        Dim sSql As String
        Dim myDR As DataTable
        Dim Row As DataRow
        Dim rowNum As Integer

        sSql = " SELECT f0606_gyobu,  f0606_julnum, f0606_sayu, f0606_sayu, f0606_johaesu, " &
             " f0606_bigo FROM f0606 "
        sSql = sSql & vbCrLf & " WHERE f0606_schasu = '" & SqlText(Chasu) & "' "
        sSql = sSql & vbCrLf & " AND f0606_jupnum = '" & SqlText(jupNum) & "' "
        sSql = sSql & vbCrLf & " AND f0606_mcnum = '" & SqlText(mcNum) & "' "
        sSql = sSql & vbCrLf & " AND f0606_chilyun = '" & SqlText(Chilyun) & "' "
        sSql = sSql & vbCrLf & " AND f0606_cnum = '" & SqlText(cNum) & "' "
        sSql = sSql & vbCrLf & " AND f0606_milyun = '" & SqlText(mIlyun) & "' "
        sSql = sSql & vbCrLf & " ORDER BY f0606_gyobu ASC, f0606_julnum ASC, f0606_dup ASC "

        myDR = modCommon.My_SELECT(myCon, sSql, "")

        If myDR.Rows.Count = 0 Then

            myDR.Dispose()
            myDR = Nothing

            F0606Load = False

            Exit Function

        End If

        rowNum = 0

        With sprResultList.Sheets(2)

            ' Setting RowCount to the record count makes room for every record at once and drops
            ' rows left over from a larger earlier load.
            .RowCount = myDR.Rows.Count

            For Each Row In myDR.Rows

                'spread 시트에 quert 한 rowj 내용을 입력...
                .Cells(rowNum, 0).Text = Trim(Row("f0606_gyobu") & "")  '교부구분
                .Cells(rowNum, 1).Text = Trim(Row("f0606_julnum") & "")  '줄번호
                .Cells(rowNum, 2).Text = Trim(Row("f0606_sayu") & "")    '사유
                ' Only the sayu code is passed, with an empty second code, unlike F0603Load, which
                ' may also pass the detail reason.
                .Cells(rowNum, 3).Text = SayuNameSeek("0", Trim(Row("f0606_sayu") & ""), "", "", False)  '사유명
                .Cells(rowNum, 4).Text = Row("f0606_johaesu")
                .Cells(rowNum, 5).Text = Trim(Row("f0606_bigo") & "") '비고

                .Rows(rowNum).Height = .Rows(rowNum).GetPreferredHeight()
                rowNum = rowNum + 1

            Next

        End With

        myDR.Dispose()
        myDR = Nothing

        F0606Load = True

    End Function

End Class
