' Fills the detail spread with one group of gn rows for a given hCode: a header row, one row per
' matching item, then a subtotal row. Sheet 1 of frmDetail2.sprYs is used when deR.dbYuhyung is
' "08" and sheet 0 otherwise, and that choice also decides which columns are filled. Rows are
' appended after the last non-empty data row, so successive calls stack their groups one below
' another. The item query and the subtotal query share the same filters, except that items skip
' gn_yakgu '0' while the subtotal sums only those rows.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports cspModCommon.modCommon

Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' smCode and emCode are optional filters; when given they pass through Val and a two-digit
    ''' format, so "3" and "03" both match the code "03".
    ''' </summary>
    Private Sub gnRead(ByVal hCode As String, Optional ByVal smCode As String = "", Optional ByVal emCode As String = "")
        Dim ar_lst = 0
        Dim gnDt As DataTable
        Dim sql As String
        Dim yCnt As Long
        Dim EtcItmCode As String = ""

        '-->2010-03-25 정액수가 면허번호 사용
        Dim pIsNo = get정액수가색적용안함()
        Dim kumak7 As Single = 0
        '<--

        Dim YakGu As String
        Dim etcCode As String

        sql = " SELECT gn_hcode, gn_mcode, gn_yscode, gn_ycode, gn_yewe, gn_ilto, gn_haesu, gn_chongto, gn_toyak, gn_kumak, gn_yscode, gn_danga, gn_myung, gn_wecode, gn_dup, gn_gidup, "
        sql += vbCrLf & " gn_junyong, gn_gumymd, gn_sutakgu, gn_yoyangno, gn_ymd, gn_whakcode, gn_yakgu, gn_mdanga, gn_drugmargin, gn_etc1, gn_etc2, gn_etc3, gn_etc4, gn_etc5, gn_ehcode, gn_emcode, "
        sql += vbCrLf & " gn_gasangu, gn_etc7, gn_etc8, gn_drgindex, gn_etc9, gn_symd, gn_eymd "
        ' The ys_danwi subquery is added only for dbYuhyung "08", because only that layout fills
        ' the 단위 column from it.
        If deR.dbYuhyung = "08" Then
            sql += vbLf & ", (SELECT ys_danwi FROM " & WSREC.DBDir & ".ys WHERE ys_code = gn_yscode ) as ys_danwi"

        End If
        ' The table name is "gn" followed by the deR.dbGFile suffix, and the query runs against
        ' deR.dbGDbName.
        sql += vbCrLf & " FROM gn" & deR.dbGFile & " "
        sql += vbCrLf & " WHERE gn_saup = '" & SqlText(deR.dbSaup) & "' "
        ' The week filter applies only when dbWeibgu is "2"; the subtotal query repeats this same
        ' rule so both queries cover the same rows.
        If deR.dbWeibgu = "2" Then
            sql += vbCrLf & " AND gn_week = '" & SqlText(deR.dbWeek) & "' "
        End If
        sql += vbCrLf & " AND gn_weibgu = '" & SqlText(deR.dbWeibgu) & "'   "


        sql += vbCrLf & " AND gn_chart = '" & SqlText(gData.Chart) & "' "
        sql += vbCrLf & " AND gn_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        sql += vbCrLf & " AND gn_ackgubun = '" & SqlText(gData.ackGubun) & "' "
        sql += vbCrLf & " AND gn_gidup = " & gData.giDup & " "
        sql += vbCrLf & " AND gn_hcode = '" & SqlText(hCode) & "' "
        If Trim(smCode) <> "" Then sql += vbCrLf & " AND gn_mcode = '" & Format(Val(smCode), "00") & "' "
        If Trim(emCode) <> "" Then sql += vbCrLf & " AND gn_emcode = '" & Format(Val(emCode), "00") & "' "
        sql += vbCrLf & " AND gn_yakgu <> '0' "
        ' Items are listed in gn_dup order, which is also what the NO and 순번 columns show.
        sql += vbCrLf & " ORDER BY gn_dup ASC "

        gnDt = My_SELECT(myCon, sql, deR.dbGDbName)
        ' With no item rows, the method returns before writing a header or a subtotal, even if
        ' gn_yakgu '0' rows exist for the same code.
        If gnDt.Rows.Count = 0 Then
            gnDt = Nothing
            Exit Sub
        End If

        With Me.frmDetail2.sprYs.Sheets(If(deR.dbYuhyung = "08", 1, 0))
            Dim lastRow = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            ' lastRow is a row index, so this makes room for one header row plus one row per item;
            ' with lastRow 9 and 3 items, RowCount becomes 14, the header goes to row 10 and the
            ' items to rows 11 to 13.
            .RowCount = lastRow + 2 + gnDt.Rows.Count '1은 호코드 2001-04-09
            yCnt = lastRow + 1

            ' The header spans columns 1 to 9 and carries the tag "HCODE", which marks it apart
            ' from item and subtotal rows.
            .AddSpanCell(yCnt, 1, 1, 9)
            .Cells(yCnt, 1).Text = hCodeNameSeek(hCode, smCode, UCase(deR.dbYh) = "H")
            .Cells(yCnt, 1).Tag = "HCODE"
            .Cells(yCnt, 1, yCnt, 11).BackColor = Color.FromArgb(210, 211, 234)
            yCnt += 1

            For Each iRow As DataRow In gnDt.Rows
                ' Stopping here leaves the rows written so far in place, with no subtotal row.
                If (StopDetail) Then Exit Sub
                YakGu = Trim(iRow("gn_etc1") & "")
                etcCode = Trim(iRow("gn_etc2") & "")
                EtcItmCode = Trim(iRow("gn_emcode") & "")
                .Cells(yCnt, .Columns("NO").Index).Text = Trim(iRow("gn_dup") & "")
                .Cells(yCnt, .Columns("코드").Index).Text = Trim(iRow("gn_ycode") & "")
                .Cells(yCnt, .Columns("약품명").Index).Text = Trim(iRow("gn_myung") & "")
                .Cells(yCnt, .Columns("예").Index).Text = Trim(iRow("gn_wecode") & "")
                If deR.dbYuhyung = "08" Then
                    ' gn_ymd is split after its fourth character, so "202403" becomes "2024-03".
                    .Cells(yCnt, .Columns("기간").Index).Text = Microsoft.VisualBasic.Left(Trim(iRow("gn_ymd") & ""), 4) & "-" & Mid(Trim(iRow("gn_ymd") & ""), 5)
                    .Cells(yCnt, .Columns("일수").Index).Text = Trim(iRow("gn_chongto") & "")
                    .Cells(yCnt, .Columns("단위").Index).Text = Trim(iRow("ys_danwi") & "")
                    .Cells(yCnt, .Columns("일투").Index).Text = Trim(iRow("gn_ilto") & "")
                    .Cells(yCnt, .Columns("횟수").Index).Text = Trim(iRow("gn_haesu") & "")
                    .Cells(yCnt, .Columns("단가").Index).Text = Format(Val(Trim(iRow("gn_danga") & "")), "#,0")
                    .Cells(yCnt, .Columns("금액").Index).Text = Format(Val(Trim(iRow("gn_kumak") & "")), "#,0")
                Else

                    ' Only when dbYh is "H" and gn_etc1 is "03" and gn_etc2 is "12" is the unit
                    ' price kept to two decimals; every other price is rounded to a whole number
                    ' with separators, so 1234.56 shows as "1,234.56" here but "1,235" otherwise.
                    If UCase(deR.dbYh) = "H" AndAlso Trim(YakGu) = "03" AndAlso Trim(etcCode) = "12" Then
                        .Cells(yCnt, .Columns("단가").Index).Text = Format(Val(Trim(iRow("gn_danga") & "")), "#,0.00") '-->2012년 07월부터 요양기관 소수점계산

                    Else
                        .Cells(yCnt, .Columns("단가").Index).Text = Format(Val(Trim(iRow("gn_danga") & "")), "#,0")
                    End If
                    .Cells(yCnt, .Columns("일투여량").Index).Text = Trim(iRow("gn_ilto") & "")
                    .Cells(yCnt, .Columns("D").Index).Text = Trim(iRow("gn_haesu") & "")
                    .Cells(yCnt, .Columns("총").Index).Text = Trim(iRow("gn_chongto") & "")
                    .Cells(yCnt, .Columns("1회투약").Index).Text = Trim(iRow("gn_toyak") & "")
                    .Cells(yCnt, .Columns("금액").Index).Text = Format(Val(Trim(iRow("gn_kumak") & "")), "#,0")
                    '20230828 - 상한차액
                    .Cells(yCnt, .Columns("상한차액").Index).Text = Format(Val(Trim(iRow("gn_drugmargin") & "")), "#,0")
                    .Cells(yCnt, .Columns("상한가").Index).Text = Format(Val(Trim(iRow("gn_mdanga") & "")), "#,0")
                End If
                .Cells(yCnt, .Columns("면허종류").Index).Text = Trim(iRow("gn_etc4") & "")
                .Cells(yCnt, .Columns("면허번호").Index).Text = Trim(iRow("gn_etc5") & "")
                .Cells(yCnt, .Columns("항").Index).Text = Trim(iRow("gn_hcode") & "")
                .Cells(yCnt, .Columns("수탁일자").Index).Text = Dtrim(Trim(iRow("gn_gumymd") & ""))
                .Cells(yCnt, .Columns("수탁구분").Index).Text = Trim(iRow("gn_sutakgu") & "")
                .Cells(yCnt, .Columns("요양기호").Index).Text = Trim(iRow("gn_yoyangno") & "")
                .Cells(yCnt, .Columns("변경일자").Index).Text = Dtrim(Trim(iRow("gn_ymd") & ""))
                .Cells(yCnt, .Columns("확인코드").Index).Text = Trim(iRow("gn_whakcode") & "")
                .Cells(yCnt, .Columns("준용코드").Index).Text = Trim(iRow("gn_junyong") & "")
                .Cells(yCnt, .Columns("약수가코드").Index).Text = Trim(iRow("gn_yscode") & "")
                .Cells(yCnt, .Columns("코드구분").Index).Text = Trim(iRow("gn_yakgu") & "")
                .Cells(yCnt, .Columns("약수가항코드").Index).Text = Trim(iRow("gn_etc1") & "")
                .Cells(yCnt, .Columns("약수가목코드").Index).Text = Trim(iRow("gn_etc2") & "")
                .Cells(yCnt, .Columns("순번").Index).Text = Trim(iRow("gn_dup") & "")
                .Cells(yCnt, .Columns("청구항코드").Index).Text = Trim(iRow("gn_ehcode") & "")
                .Cells(yCnt, .Columns("청구목코드").Index).Text = Trim(iRow("gn_emcode") & "")
                .Cells(yCnt, .Columns("구분").Index).Text = "GN" '--> 20040603
                .Cells(yCnt, .Columns("가산").Index).Text = Trim(iRow("gn_gasangu") & "")

                ' DRG fields, date range and the gn_etc3 value exist only in the non-"08" layout.
                If Trim(deR.dbYuhyung) <> "08" Then
                    .Cells(yCnt, .Columns("DRG항코드").Index).Text = Trim(iRow("gn_etc7") & "")
                    .Cells(yCnt, .Columns("DRG목코드").Index).Text = Trim(iRow("gn_etc8") & "")
                    .Cells(yCnt, .Columns("drgIndex").Index).Text = Trim(iRow("gn_drgindex") & "")
                    .Cells(yCnt, .Columns("자동여부").Index).Text = Trim(iRow("gn_etc9") & "")

                    '2016-04-14
                    .Cells(yCnt, .Columns("시작일자").Index).Text = Format(Val(Trim(iRow("gn_symd") & "")), "0000-00-00")
                    .Cells(yCnt, .Columns("종료일자").Index).Text = Format(Val(Trim(iRow("gn_eymd") & "")), "0000-00-00")
                    .Cells(yCnt, .Columns("가감구분").Index).Text = Trim(iRow("gn_etc3") & "")
                End If

                '구분 수탁구분
                Select Case Trim(iRow("gn_sutakgu") & "")
                    Case "L"
                        .Cells(yCnt, .Columns("코드").Index, yCnt, .Columns("금액").Index).BackColor = Color.FromArgb(227, 254, 201)
                    Case "T"
                        .Cells(yCnt, .Columns("코드").Index, yCnt, .Columns("금액").Index).BackColor = Color.FromArgb(201, 220, 254)
                    Case "K"
                        .Cells(yCnt, .Columns("코드").Index, yCnt, .Columns("금액").Index).BackColor = Color.FromArgb(254, 216, 214)
                    Case "P"
                        .Cells(yCnt, .Columns("코드").Index, yCnt, .Columns("금액").Index).BackColor = Color.FromArgb(236, 194, 254)
                    Case Else
                        .Cells(yCnt, .Columns("코드").Index, yCnt, .Columns("금액").Index).BackColor = Color.White
                End Select


                '--> 2010-03-25 정액수가 면허번호 사용
                If pIsNo = False AndAlso Trim(hCode) = "14" AndAlso Trim(EtcItmCode) > "30" Then
                    ' The emcode test compares text, not numbers: "31" and "4" both count as above
                    ' "30", while "100" does not.
                    .Cells(yCnt, 1, yCnt, .ColumnCount - 1).ForeColor = Color.DarkGray
                End If

                Dim Mokflag = Trim(iRow("gn_hcode") & "")


                ' After the loop yCnt points at the row just below the last item, where the
                ' subtotal is placed.
                yCnt += 1
            Next
        End With


        gnDt = Nothing
        ' SUM with no matching rows still returns one row whose value is NULL, which is why the
        ' NULL check below is needed as well as the row count check.
        sql = " SELECT SUM(gn_Kumak1 + gn_kumak2) AS gnkumak FROM gn" & deR.dbGFile & "  "
        sql += vbCrLf & " WHERE gn_saup = '" & SqlText(deR.dbSaup) & "' "
        If deR.dbWeibgu = "2" Then
            sql += vbCrLf & " AND gn_week = '" & SqlText(deR.dbWeek) & "' "
        End If
        sql += vbCrLf & " AND gn_weibgu = '" & SqlText(deR.dbWeibgu) & "'   "

        sql += vbCrLf & " AND gn_chart = '" & SqlText(gData.Chart) & "' "
        sql += vbCrLf & " AND gn_yuhyung = '" & SqlText(gData.Yuhyung) & "' "
        sql += vbCrLf & " AND gn_ackgubun = '" & SqlText(gData.ackGubun) & "' "
        sql += vbCrLf & " AND gn_gidup = " & gData.giDup & " "
        sql += vbCrLf & " AND gn_hcode = '" & SqlText(hCode) & "' "
        If Trim(smCode) <> "" Then sql += vbCrLf & " AND gn_mcode = '" & Format(Val(smCode), "00") & "' "
        ' emCode is passed as a query parameter here, padded to two digits the same way as in the
        ' item query.
        If Trim(emCode) <> "" Then sql += vbCrLf & " AND gn_emcode = @emcode "
        sql += vbCrLf & " AND gn_yakgu = '0' "

        gnDt = My_SELECT(myCon, sql, deR.dbGDbName, New With {.emcode = Format(Val(emCode), "00")})
        Dim dr() As DataRow
        If gnDt.Rows.Count = 0 Then
            kumak7 = 0
        Else
            dr = gnDt.Select()
            If IsDBNull(dr(0).Item("GnKumak")) = True Then
                kumak7 = 0
            Else
                ' The text of the sum is converted to Single on assignment.
                kumak7 = Trim(dr(0).Item("GnKumak") & "")
            End If
        End If
        gnDt = Nothing

        With Me.frmDetail2.sprYs.Sheets(If(deR.dbYuhyung = "08", 1, 0))
            ' RowCount grows by exactly one, so the subtotal row sits directly under the last
            ' item.
            Dim sumImag As New ImageCellType : .RowCount = yCnt + 1
            .Cells(yCnt, 1).CellType = sumImag
            .Cells(yCnt, 1).Value = My.Resources.손
            .Cells(yCnt, 1).Tag = "소계"
            .AddSpanCell(yCnt, 2, 1, 6)
            ' The label spans columns 2 to 7 and the amount goes into column 9, formatted as a
            ' whole number with separators.
            .Cells(yCnt, 2).Text = " 소      계 ========================>"
            .Cells(yCnt, 9).Text = Format(kumak7, "#,0")
            Dim mFont = New Font("돋움", 9, FontStyle.Bold)
            ' Bold font and dark colour cover every column from 2 to the end of the subtotal row.
            .Cells(yCnt, 2, yCnt, .ColumnCount - 1).Font = mFont
            .Cells(yCnt, 2, yCnt, .ColumnCount - 1).ForeColor = Color.FromArgb(64, 0, 0)
        End With

        ar_lst = Format(ar_lst + kumak7, "#,0")
    End Sub

End Class
