Partial Public Class frmSimsa
    Inherits System.Windows.Forms.Form

    '조회 결과
    Private Function resultLoad() As Boolean
        ' chgNO holds the claim number found for this receipt. The header loader fills chasulS,
        ' mcnumber and chIlyun through ByRef, and the same three values are then passed to each
        ' tab loader.
        Dim chgNO As String
        Dim chasulS As String
        Dim mcnumber As String
        Dim chIlyun As String
        Dim yhC As String

        ' The claim number is looked up by receipt number and deR.dbYm. It is the first key for
        ' every query that follows.
        chgNO = modEDIResult.ChungguNOSeek(gData.jupsuNO, deR.dbYm)
        ' A blank claim number for this receipt and deR.dbYm means there is no result to show, so
        ' nothing below runs.
        If Trim(chgNO) = "" Then
            resultLoad = False
            Exit Function
        End If

        ' These start empty before the header loader overwrites them. If that loader returns
        ' False, the function exits and the values are never used.
        chasulS = ""
        mcnumber = ""
        chIlyun = ""


        ' Trimming lets a padded value such as "04 " still match Case "04". A value that matches
        ' no case loads no tab, and the function still returns True.
        yhC = Trim(gData.Yuhyung)

        Select Case yhC
            ' The header row must load first because its three ByRef outputs are inputs to all
            ' five tab loaders that follow.
            Case "04"

                '심사는 끝난 경우
                If Not F0202Load(chgNO, gData.jupsuNO, gData.Ilyun, chasulS, mcnumber, chIlyun) Then
                    ' A missing header row ends the whole load with False, and none of the five
                    ' tab loaders is called.
                    resultLoad = False
                    Exit Function
                End If

                '내과
                If F0203Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    ' Each loader is checked separately. True tints its tab light green, RGB(130,
                    ' 253, 130). False leaves that background untouched, and the next loader still
                    ' runs.
                    CType(Me.tabResult.Tabs(0), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

                '약국
                If F0208Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    ' Tab indexes are fixed positions from 0 to 4. The loader order and the index
                    ' passed to Tabs must stay matched.
                    CType(Me.tabResult.Tabs(1), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

                '이송
                If F0206Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    CType(Me.tabResult.Tabs(2), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

                '재활
                If F0209Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    CType(Me.tabResult.Tabs(3), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

                '맛사지
                If F0205Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    ' Index 4 is the last tab touched. A result from this loader does not change
                    ' the function's return value.
                    CType(Me.tabResult.Tabs(4), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

            ' This branch has the same shape as "04" but calls the F06 loaders. Their numeric
            ' suffixes do not line up with the F02 ones by tab: pharmacy uses F0607 against F0208,
            ' and rehabilitation uses F0608 against F0209. Match them by tab index, not by suffix.
            Case "05"

                '심사는 끝난 경우
                If Not F0602Load(chgNO, gData.jupsuNO, gData.Ilyun, chasulS, mcnumber, chIlyun) Then
                    ' This exit works the same way as in the "04" branch.
                    resultLoad = False
                    Exit Function
                End If

                '내과
                If F0603Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    CType(Me.tabResult.Tabs(0), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

                '약국
                If F0607Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    CType(Me.tabResult.Tabs(1), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

                '이송
                If F0606Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    CType(Me.tabResult.Tabs(2), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

                '재활
                If F0608Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    CType(Me.tabResult.Tabs(3), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

                '맛사지
                If F0605Load(chasulS, gData.jupsuNO, mcnumber, chIlyun, gData.Ilyun, chgNO) = True Then
                    CType(Me.tabResult.Tabs(4), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(Color.FromArgb(130, 253, 130))
                End If

        End Select

        ' The function reaches True whenever the claim number is not blank and no header load
        ' failed. That holds even if no tab loader returned True or no case matched.
        resultLoad = True
    End Function

    '내과 의원 View
    Private Function F0202Load(ByVal chungguNO As String, ByVal jupsuNO As String, ByVal mIlyun As String, ByRef sChasu As String, ByRef mcNumber As String, ByRef chIlyun As String) As Boolean
        ' The method reads one f0202 row keyed by claim number, receipt number and mIlyun. It
        ' writes the labels, the memo box and the result grid. It returns the row's three key
        ' values through ByRef for the tab loaders, and returns False only when no row matches.
        Dim oDS As DataTable
        Dim sSql As String

        ' SELECT * returns every column. Each column name read below must exist in the result, or
        ' DataRow.Item throws an ArgumentException.
        sSql = " SELECT * FROM f0202 "
        ' MySQL treats a backslash inside a quoted literal as an escape by default, so backslashes
        ' are doubled along with single quotes. For example, O'K\ becomes O''K\\.
        sSql += ControlChars.CrLf + " WHERE f0202_cnum = '" & Replace(Replace(chungguNO, "\", "\\"), "'", "''") & "' "
        ' All three conditions are joined with AND, so a row must match the claim, the receipt and
        ' mIlyun together.
        sSql += ControlChars.CrLf + " AND f0202_jupnum = '" & Replace(Replace(jupsuNO, "\", "\\"), "'", "''") & "' "
        sSql += ControlChars.CrLf + " AND f0202_milyun =  '" & Replace(Replace(mIlyun, "\", "\\"), "'", "''") & "' "
        oDS = cspModCommon.modCommon.My_SELECT(cspModCommon.modCommon.myCon, sSql, "")

        ' No matching row means the review is not recorded, and the caller stops loading.
        If oDS.Rows.Count = 0 Then
            ' The table is released before the early return so it is not held after this path.
            oDS.Dispose()
            oDS = Nothing
            ' This False is what makes resultLoad stop and return False.
            F0202Load = False
            Exit Function
        End If
        ' Only the first row is read. Appending "" turns a DBNull into an empty string before
        ' Trim.
        sChasu = Trim(oDS.Rows(0).Item("f0202_schasu") & "")
        ' mcNumber and chIlyun become key arguments for every tab loader in resultLoad, so a wrong
        ' value here affects all five tabs.
        mcNumber = Trim(oDS.Rows(0).Item("f0202_mcnum") & "")
        chIlyun = Trim(oDS.Rows(0).Item("f0202_chilyun") & "")

        ' "#,##0" shows a zero amount as "0", so these fields are never blank.
        lblBonMinus.Text = Format(Val(oDS.Rows(0).Item("f0202_bonhwankumak")), "#,##0")
        ' Each amount goes through Val and then Format, so -2500 shows as "-2,500" and 1234567
        ' shows as "1,234,567".
        lblBonAdd.Text = Format(Val(oDS.Rows(0).Item("f0202_bonaddkumak")), "#,##0")
        lblBohunMinus.Text = Format(Val(oDS.Rows(0).Item("f0202_bhbonminus")), "#,##0")
        lblBohunAdd.Text = Format(Val(oDS.Rows(0).Item("f0202_bhbonadd")), "#,##0")
        lblSBonMinus.Text = Format(Val(oDS.Rows(0).Item("f0202_sbonminus")), "#,##0")
        lblSBonAdd.Text = Format(Val(oDS.Rows(0).Item("f0202_sbonadd")), "#,##0")
        ' The memo is free text. It is trimmed and shown as stored, and a null value shows as an
        ' empty box.
        txtResultChamgo.Text = Trim(oDS.Rows(0).Item("f0202_bigo") & "")

        ' Column 1 takes the c-prefixed fields and column 3 the s-prefixed ones, row by row.
        ' "#,###" shows zero as an empty cell and rounds fractions, so 0 gives "" and 1234567.6
        ' gives "1,234,568".
        With Me.sprResult.Sheets(0)
            ' Cells takes a zero-based row first and a column second, on the first sheet only.
            ' Rows 0 to 15 of column 1 follow the order of the c-prefixed fields listed here.
            .Cells(0, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cchongkumak")), "#,###")
            .Cells(1, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cboninkumak")), "#,###")
            .Cells(2, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cjangkumak")), "#,###")
            .Cells(3, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cchungkumak")), "#,###")
            .Cells(4, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cjiwon")), "#,###")
            .Cells(5, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_csangkumak")), "#,###")
            ' Row 6 holds the cchong total, separate from the cchongkumak value in row 0.
            .Cells(6, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cchong")), "#,###")
            .Cells(7, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cachong")), "#,###")
            .Cells(8, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cbchong")), "#,###")
            .Cells(9, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cbchung")), "#,###")
            .Cells(10, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cctkumak")), "#,###")
            .Cells(11, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cjaeryokumak")), "#,###")
            .Cells(12, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cdrugmargin")), "#,###")
            .Cells(13, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cschong")), "#,###")
            .Cells(14, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cachongkumak")), "#,###")
            .Cells(15, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cbhbonkumak")), "#,###")
            ' Rows 16 and 17 of column 1 are not written here. Only column 3 fills them.
            .Cells(18, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cpchongkumak")), "#,###")
            ' Rows 18 to 21 of column 1 take the cp-prefixed fields, which match the sp-prefixed
            ' fields in column 3.
            .Cells(19, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cpbonkumak")), "#,###")
            .Cells(20, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cpchungkumak")), "#,###")
            .Cells(21, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_cpbchungkumak")), "#,###")

            ' The names on the same row do not always match across the two columns. Row 3 pairs
            ' cchungkumak with sbokumak, and row 7 pairs cachong with sbchung. Check both lists
            ' when moving a row.
            .Cells(0, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_schongkumak")), "#,###")
            .Cells(1, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sboninkumak")), "#,###")
            .Cells(2, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sjangkumak")), "#,###")
            .Cells(3, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sbokumak")), "#,###")
            .Cells(4, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sjiwon")), "#,###")
            .Cells(5, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_ssangkumak")), "#,###")
            .Cells(6, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_schong")), "#,###")
            .Cells(7, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sbchung")), "#,###")
            .Cells(8, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_ssbchung")), "#,###")
            ' Rows 9 and 10 of column 3 take ssutakkumak and ssimsakumak, while column 1 has
            ' cbchung and cctkumak on those rows.
            .Cells(9, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_ssutakkumak")), "#,###")
            .Cells(10, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_ssimsakumak")), "#,###")
            .Cells(11, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sjaeryokumak")), "#,###")
            .Cells(12, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sdrugmargin")), "#,###")
            .Cells(13, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sschong")), "#,###")
            .Cells(14, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sachongkumak")), "#,###")
            .Cells(15, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_sbhbonkumak")), "#,###")
            ' Rows 16 and 17 of column 3 take pbonminus and pbonadd. These are different fields
            ' from the bhbonminus and bhbonadd values shown above the grid.
            .Cells(16, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_pbonminus")), "#,###")
            ' In column 1 these two rows keep whatever text they already had, because this method
            ' never writes them.
            .Cells(17, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_pbonadd")), "#,###")
            .Cells(18, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_spchongkumak")), "#,###")
            .Cells(19, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_spbonkumak")), "#,###")
            .Cells(20, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_spchungkumak")), "#,###")
            ' Row 21 is the last row of the paired s and p fields. Row 22 follows with the jo
            ' fields.
            .Cells(21, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_spbchungkumak")), "#,###")
            ' Row 22 holds jo1kumak in column 1 and jo2kumak in column 3.
            .Cells(22, 1).Text = Format(Val(oDS.Rows(0).Item("f0202_jo1kumak")), "#,###")
            ' Row 22 is the last grid row written. A zero in either field shows as an empty cell.
            .Cells(22, 3).Text = Format(Val(oDS.Rows(0).Item("f0202_jo2kumak")), "#,###")
        End With


        ' The table is disposed on both the empty and the filled path before returning.
        oDS.Dispose()
        ' Clearing the reference after Dispose matches the early-return path, so no disposed table
        ' is left referenced.
        oDS = Nothing

        ' True is reached only after every label and cell above has been written. A missing column
        ' throws an exception before this line instead of returning False.
        F0202Load = True
    End Function

End Class
