' Prints the grid on sprPrint as a landscape report after the user confirms, with a header built
' from the year-month in dtpYM and a basis label chosen by optJupsu. The print settings are
' written to the sheet's PrintInfo before SafePrint is called. The month picker's handlers call
' listLoad only while FormLoad is True.
Imports braneTec
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports cspModCommon.modCommon

Partial Public Class frmEDIAccept
    Inherits DevComponents.DotNetBar.OfficeForm


#Region "'폼로드 변수"
#End Region


    Private Sub JupsuPrint()
        Dim JupsuYear As String
        Dim SelYearA As String
        Dim strJupsu As String
        If Msg("출력하시겠습니까", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then Exit Sub
        ' Dropping the dashes leaves a six-digit number, which the "0000년 00월" format splits into
        ' a four-digit year and a two-digit month.
        SelYearA = Replace(dtpYM.Text, "-", "")

        ' A checked option gives the receipt-month label, and any other state gives the
        ' treatment-month label.
        If optJupsu.CheckState = CheckState.Checked Then
            strJupsu = "접수월 기준"
        Else
            strJupsu = "진료월 기준"
        End If

        Dim ss = "/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "10" & Chr(34) & "/fb1/fi0/fu0/fk0/fs2"
        Dim mTitle = "◈ 요양급여비용 청구명세서등 접수(반송)증 ◈"

        JupsuYear = ss & "/f2/l해당년월 : " & Format(Val(SelYearA), "0000년 00월") & "/c출력기준 : " & strJupsu & "/rPage: /p///pc/n"

        ' Add a smart print rule to reduce the scaling to 40%.
        Dim info As PrintInfo = sprPrint.Sheets(0).PrintInfo
        Dim rules As New SmartPrintRulesCollection
        ' The scale starts at 1 and drops in steps of 0.01 down to no less than 0.4 until the
        ' sheet fits.
        rules.Add(New ScaleRule(ResetOption.None, 1, 0.4F, 0.01F))
        info.SmartPrintRules = rules

        ' Set the number of pages to display when printing
        info.SmartPrintRules = rules
        ' The sheet must fit one page across, while rows may run down as many as 1000 pages.
        info.SmartPrintPagesWide = 1
        info.SmartPrintPagesTall = 1000
        info.UseSmartPrint = True

        info.Orientation = PrintOrientation.Landscape
        info.Centering = Centering.Horizontal
        info.ShowBorder = True
        info.ShowColor = True
        info.ShowShadows = False
        info.UseMax = True
        info.Margin.Left = 10
        info.Margin.Right = 10
        info.Margin.Top = 40
        info.Margin.Bottom = 10
        info.PrintType = PrintType.All

        ' Here /c, /l and /r align text, /fn, /fz and /fb set the font, and /n starts a new line.
        info.Header = "/c/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "16" & Chr(34) & "/fb1" & mTitle
        info.Header = info.Header & "/n /n /fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "10" & Chr(34) & "/l해당년월 :" & Format(Val(SelYearA), "0000년 00월")
        info.Header = info.Header & "/fn" & Chr(34) & "돋움" & Chr(34) & "/fz" & Chr(34) & "10" & Chr(34) & "/c출력기준 :" & strJupsu
        ' The // is a literal slash, so page 3 of 10 prints as "Page: 3/10".
        info.Header = info.Header & "/rPage: /p///pc /n /n"

        sprPrint.SafePrint(sprPrint, 0)

    End Sub

    Private Sub Panel5_Paint(sender As Object, e As PaintEventArgs) Handles Panel5.Paint

    End Sub
    Private Sub dtpYM_CloseUp(sender As Object, e As EventArgs) Handles dtpYM.CloseUp
        If FormLoad = True Then
            listLoad()
        End If
    End Sub
    ''' <summary>
    ''' Only the Enter key reloads the list, so other keys can edit the month without a reload.
    ''' </summary>
    Private Sub dtpYM_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYM.KeyDown
        If FormLoad = True Then
            If e.KeyCode = Keys.Enter Then
                listLoad()
            End If
        End If
    End Sub

End Class

