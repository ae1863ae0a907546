' Shows one insurance review claim on this form. F2Clear wipes the result labels, spreads and tab
' colours. HanBangYes reports whether a receipt's claim batch is flagged "Y" in chasu. The Load
' handler sets the month picker, checks the tables and loads the list. F0201Load fills the header
' labels from the f0201 row that matches five keys. HanBangYes needs two lookups in order: f0102
' gives the batch code, which is split into year-month and number before chasu is searched.
Imports cspCalculateStructure.clsCalculateStructure
Imports cspModComSpread.modComSpread
Imports cspModCommon.modCommon
Imports cspModComRecord.modComRecord

Partial Public Class frmEDIBohumSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Empties each result label and the note box. On sprF2 it clears only columns 1 and 3, leaving
    ''' the other columns as they are. On all five sheets of sprF it clears the data and drops the
    ''' rows, so the next claim shows no leftover values.
    ''' </summary>
    Private Sub F2Clear()
        lblMiLyun.Text = ""
        lblSuname.Text = ""
        lblSGubun.Text = ""
        lblSaupkiho.Text = ""
        lblJungno.Text = ""
        lblJinYuhyung.Text = ""
        lblSpecial.Text = ""
        lblJuSkcode.Text = ""
        lblGaesi.Text = ""
        lblGongsang.Text = ""
        lblNeWon.Text = ""
        lblCherbang.Text = ""
        lblToyak.Text = ""
        lblChojin.Text = ""
        lblJaejin.Text = ""
        lblChoHaesu.Text = ""
        lblJaeHaesu.Text = ""
        lblChoGaHaesu.Text = ""
        lblJaeGaHaesu.Text = ""
        lblBonAdd.Text = ""
        lblBonHwan.Text = ""
        lblBhBonMinus.Text = ""
        lblBhBonAdd.Text = ""
        lblSBonMinus.Text = ""
        lblSBonAdd.Text = ""

        txtF2Chamgo.Text = ""

        With sprF2.Sheets(0)
            ' Each call clears one column across all rows, because the column count argument is 1.
            .ClearRange(0, 1, .RowCount, 1, True)
            .ClearRange(0, 3, .RowCount, 1, True)
        End With

        With sprF.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            ' Setting RowCount to 0 after clearing removes the rows themselves, so a later load
            ' starts from an empty sheet.
            .RowCount = 0
        End With

        With sprF.Sheets(4)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        With sprF.Sheets(2)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        With sprF.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        With sprF.Sheets(3)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' Sets the normal background of tabs 0 to 4 back to white, then selects the first tab. The
        ' form must have at least five tabs, or the indexing fails.
        With tabF020
            CType(tabF020.Tabs(0), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(System.Drawing.Color.White)
            CType(tabF020.Tabs(1), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(System.Drawing.Color.White)
            CType(tabF020.Tabs(2), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(System.Drawing.Color.White)
            CType(tabF020.Tabs(3), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(System.Drawing.Color.White)
            CType(tabF020.Tabs(4), DevComponents.DotNetBar.SuperTabItem).TabColor.Default.Normal.Background = New DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable(System.Drawing.Color.White)

            .SelectedTabIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when the receipt has an f0102 row, its batch code gives a numeric number,
    ''' and the matching chasu row has chasu_han equal to "Y", ignoring case and surrounding spaces.
    ''' Each other path returns False. Only the first row of each query is read.
    ''' </summary>
    Private Function HanBangYes(ByVal JupNO As String) As Boolean
        Dim dt As DataTable
        Dim sChasu As String
        Dim sChungNo As Integer
        Dim sNoText As String
        Dim sQry As String

        ' Every exit path below overwrites this initial True.
        HanBangYes = True

        sQry = " SELECT f0102_chnum "
        sQry += ControlChars.CrLf & " FROM f0102 "
        sQry += ControlChars.CrLf & " WHERE f0102_jupnum = '" & SqlText(JupNO) & "' "

        dt = My_SELECT(myCon, sQry, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            HanBangYes = False
            Exit Function
        End If

        ' The first six characters of the trimmed code become the chasu_ym key.
        sChasu = Strings.Left(Trim(dt.Rows(0).Item("f0102_chnum") & ""), 6)

        ' With "D" in position 7, the number is the three digits after it: "202401D012" gives ym
        ' "202401" and number 12. Otherwise positions 7 to 10 are read: "2024010123" gives
        ' "202401" and 123. If those characters are not numeric, the result is False.
        If UCase(Mid(dt.Rows(0).Item("f0102_chnum") & "", 7, 1)) = "D" Then
            sNoText = Mid(Trim(dt.Rows(0).Item("f0102_chnum") & ""), 8, 3)
        Else
            sNoText = Mid(Trim(dt.Rows(0).Item("f0102_chnum") & ""), 7, 4)
        End If

        If Not IsNumeric(sNoText) Then
            dt = Nothing
            HanBangYes = False
            Exit Function
        End If

        ' CInt drops leading zeros, so "012" becomes 12 before the numeric comparison.
        sChungNo = CInt(sNoText)

        dt = Nothing

        sQry = " SELECT * FROM chasu "
        sQry += ControlChars.CrLf & " WHERE chasu_ym = '" & SqlText(sChasu) & "' "
        ' The number goes into the query without quotes, so chasu_chungno is compared as a number.
        sQry += ControlChars.CrLf & " AND chasu_chungno = " & sChungNo & " "

        dt = My_SELECT(myCon, sQry, "")

        ' If no batch row matches, the result is False.
        If dt.Rows.Count = 0 Then
            HanBangYes = False
        Else
            If UCase(Trim(dt.Rows(0).Item("chasu_han") & "")) = "Y" Then
                HanBangYes = True
            Else
                HanBangYes = False
            End If
        End If

        dt = Nothing
    End Function

    Private Sub frmEDIBohumSimsa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The picker shows the current month in yyyy-MM form.
        dtpYm.Text = Format(Today, "yyyy-MM")

        SpreadSetCursor(Me)

        ' TableCreate runs before listLoad. FormLoad is set only after both return, so the flag
        ' marks a finished load.
        TableCreate()
        listLoad()
        FormLoad = True
    End Sub

    Private Sub TableCreate()
        ' Calls TableExist for chasu, op and resimsa, each with the same connection, database
        ' directory and final True argument.
        TableExist(myCon, "", WSREC.DBDir, "chasu", True)

        TableExist(myCon, "", WSREC.DBDir, "op", True)
        TableExist(myCon, "", WSREC.DBDir, "resimsa", True)
    End Sub

    ''' <summary>
    ''' Matches f0201 on batch, receipt number, mcNumber, Chilyun and claim number. With no row it
    ''' returns False and leaves the labels untouched. Otherwise it fills the labels from the first
    ''' row and returns True.
    ''' </summary>
    Private Function F0201Load(ByVal sChasu As String, ByVal acNumber As String, ByVal mcNumber As String,
        ByVal Chilyun As String, ByVal ChungguNO As String) As Boolean
        Dim dt As DataTable
        Dim sQry As String

        Dim sSaup As String = ""
        Dim sJungmok As String = ""
        Dim sChaNo As String = ""
        Dim sChungNo As String = ""
        Dim sGigan As String = ""

        sQry = " SELECT * FROM f0201 "
        sQry += ControlChars.CrLf & " WHERE f0201_schasu = '" & SqlText(sChasu) & "' "
        sQry += ControlChars.CrLf & " AND f0201_jupnum = '" & SqlText(acNumber) & "' "
        sQry += ControlChars.CrLf & " AND f0201_mcnum = '" & SqlText(mcNumber) & "' "
        sQry += ControlChars.CrLf & " AND f0201_chilyun = '" & SqlText(Chilyun) & "' "
        sQry += ControlChars.CrLf & " AND f0201_cnum = '" & SqlText(ChungguNO) & "' "

        dt = My_SELECT(myCon, sQry, "")

        If dt.Rows.Count = 0 Then
            dt = Nothing
            F0201Load = False
            Exit Function
        Else
            ' f0201_gigan holds two 8-character parts. Characters 1 to 8 go to lblJinGigan1 and
            ' characters 9 to 16 go to lblJinGigan2, each passed through Dtrim.
            sGigan = Trim(dt.Rows(0).Item("f0201_gigan") & "")

            ' The locals passed here are shown in the labels below. Any that ChasuSeek leaves
            ' unset display as empty strings.
            ChasuSeek(ChungguNO, sSaup, sJungmok, "", "", "", sChaNo, "", sChungNo)

            lblSNum.Text = Trim(dt.Rows(0).Item("f0201_snum") & "")
            lblVersion.Text = Trim(dt.Rows(0).Item("f0201_version") & "")
            lblYoyangNum.Text = Trim(dt.Rows(0).Item("f0201_yoyangnum") & "")

            lblSaup.Text = sSaup
            lblChungNo.Text = sChungNo
            ' Text shows the sChungNo value from ChasuSeek, while Tag keeps the claim number
            ' passed in.
            lblChungNo.Tag = ChungguNO

            lblChasu.Text = sChaNo
            lblSChasu.Text = sChasu

            lblBoJong.Text = Trim(dt.Rows(0).Item("f0201_bojonggubun") & "")

            lblTYmd.Text = Dtrim(Trim(dt.Rows(0).Item("f0201_tymd") & ""))

            ' These key labels show the trimmed parameters, not the row's values.
            lblMcNum.Text = Trim(mcNumber)
            lblChIlyun.Text = Trim(Chilyun)
            lblJupNum.Text = Trim(acNumber)
            lblJiwoncode.Text = Trim(dt.Rows(0).Item("f0201_jiwoncode") & "")

            lblJinGigan1.Text = Dtrim(Strings.Left(sGigan, 8))
            lblJinGigan2.Text = Dtrim(Mid(sGigan, 9, 8))
            lblDamdangJo.Text = Trim(dt.Rows(0).Item("f0201_damdangjo") & "")
            lblDamdangKwa.Text = Trim(dt.Rows(0).Item("f0201_damdangtim") & "")
            lblDamdangName.Text = Trim(dt.Rows(0).Item("f0201_damdangname") & "")
            lblTel.Text = Trim(dt.Rows(0).Item("f0201_tel") & "")
            txtChamgo.Text = Trim(dt.Rows(0).Item("f0201_chamgo") & "")

            dt = Nothing

            F0201Load = True
        End If
    End Function
End Class
