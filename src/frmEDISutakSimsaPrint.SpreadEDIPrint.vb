' Looks up a code and its name in the database, prints or exports the form's result spread, and
' resets the form. gmCodeSeek takes the newest ys_gmcode joined through jk for a given jk_ycode,
' then reads that code's gm_myung, returning both through ByRef arguments. One click handler
' serves both the Print and Excel buttons. Printing goes through SpreadEDIPrint, which sets the
' sheet's PrintInfo and then prints. Cancel clears the labels and empties sheets 0 to 4.
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Partial Public Class frmEDISutakSimsaPrint
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend Shared Sub gmCodeSeek(ByVal yCode As String, ByRef gmCode As String, ByRef GmMyung As String)
        Dim strSql As String
        Dim dt As DataTable

        strSql = " SELECT ys_gmcode FROM ys, jk "
        strSql = strSql + " WHERE ys_code = jk_code "
        strSql = strSql + " AND jk_ycode = '" & Replace(yCode, "'", "''") & "' "
        ' Sorting newest jk_ymd first makes row 0 the most recent match.
        strSql = strSql + " ORDER BY jk_ymd DESC "

        dt = My_SELECT(myCon, strSql, WSREC.DBDir)

        ' When nothing matches, the second query still runs with "00000". GmMyung then ends as
        ' that code's gm_myung if a gm row exists, and stays the placeholder otherwise.
        If dt.Rows.Count = 0 Then
            gmCode = "00000"
            GmMyung = "미등록"
        Else
            ' Appending "" turns a DBNull into an empty string before Trim.
            gmCode = Trim(dt.Rows(0)("ys_gmcode") & "")
        End If
        dt = Nothing

        strSql = " SELECT gm_myung FROM gm "
        strSql = strSql + " WHERE gm_code = '" & Replace(gmCode, "'", "''") & "' "
        dt = My_SELECT(myCon, strSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            gmCode = "00000"
            GmMyung = "미등록"
        Else
            GmMyung = Trim(dt.Rows(0)("gm_myung") & "")
        End If

        dt = Nothing
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click, btnExcel.Click
        Dim tTitle As String

        If Msg("출력하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If

        If sprJungsan.ActiveSheet.RowCount = 0 Then
            Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
        Else

            tTitle = "원외처방 약제비 심사결과 출력" & "(" & pGubunStr & ")"
            ' sender is late-bound, so the button's Name picks the branch.
            Select Case sender.Name
                Case btnPrint.Name
                    Call SpreadEDIPrint(sprJungsan, sprJungsan.ActiveSheetIndex, tTitle)

                Case btnExcel.Name
                    ' The period comes from pYm: "202403" gives "2024년 03월".
                    tTitle = tTitle + " " + Strings.Left(pYm, 4) + "년 " + Mid(pYm, 5, 2) + "월"
                    SaveExcel(tTitle, sprJungsan, True)
            End Select
        End If

    End Sub

    Friend Shared Sub SpreadEDIPrint(ByVal Spread As FarPoint.Win.Spread.FpSpread, ByVal nSheet As Integer, ByVal tTitle As String)
        Dim FileNames As String
        Dim sFont As String

        With Spread.Sheets(nSheet)
            ' An empty sheet shows the same message as the click handler and prints nothing.
            If .RowCount = 0 Then
                Msg("출력할 자료가 없습니다", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
            ' These are FarPoint header codes that set font name, size and style. In myTitle, /c
            ' centres the text, /f1 selects the first font and /n breaks the line.
            FileNames = "/fn""돋움""/fz""16""/fb1/fi0/fu1/fk0/fs1"
            sFont = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

            Dim myTitle As String = FileNames + "/c" + FileNames + "/f1" + tTitle + "/n/n"
            ' /l puts the print date on the left, and /r puts "Page: p//pc" on the right.
            Dim myFooter As String = sFont + "/l" + sFont + "/f2" + "출력일자 : " + Format(DateTime.Now, "yyyy-MM-dd") + "/r" + sFont + "Page: /p" + "/" + "/" + "/pc/n"

            Dim smartRules As New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' Scales from 1 down to 0.4 in steps of 0.01 until the sheet fits one page wide and at
            ' most 1000 pages tall.
            smartRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1, 0.4, 0.01))
            .PrintInfo.SmartPrintRules = smartRules
            .PrintInfo.SmartPrintRules = smartRules
            .PrintInfo.SmartPrintPagesWide = 1
            .PrintInfo.SmartPrintPagesTall = 1000
            .PrintInfo.UseSmartPrint = True

            .PrintInfo.Orientation = FarPoint.Win.Spread.PrintOrientation.Landscape
            .PrintInfo.ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide
            .PrintInfo.ShowBorder = True
            .PrintInfo.ShowColor = True
            .PrintInfo.ShowShadows = False
            .PrintInfo.UseMax = True

            .PrintInfo.Margin.Left = 10
            .PrintInfo.Margin.Right = 10
            .PrintInfo.Margin.Top = 40
            .PrintInfo.Margin.Bottom = 10

            .PrintInfo.PrintType = FarPoint.Win.Spread.PrintType.All
            ' The title and the date/page line both go into Header, so both print at the top,
            ' which is why the top margin is the larger one.
            .PrintInfo.Header = myTitle + myFooter
            Spread.PrintSheet(nSheet)

            Application.DoEvents()
        End With

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dim i As Integer

        lblJChasu.Text = ""
        lblTYmd.Text = ""
        lblYoyangKiho.Text = ""

        ' Needs at least five sheets in sprJungsan.
        For i = 0 To 4
            sprJungsan.Sheets(i).RowCount = 0
        Next
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
