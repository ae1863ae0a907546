' Shows one month's settlement review receipts and, on a double-click, the header details of a
' single receipt. On load the month picker is set to the current month and JupsuListLoad fills
' sprJungsanList from table f0502; pressing Enter in the picker reloads the list. A double-click
' reads the row's key columns, clears both detail panels and passes the same five keys to
' F0501Display, F0502Display and IlyunListLoad, in that order. Clear resets the first panel and
' nClear resets the second, including the sprF050 sheets. Print opens a separate form for the
' month that is shown in the picker.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Excel
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Partial Public Class frmEDIBohoJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        With Me.sprList.Sheets(0)
            ' Cell contents are cleared first and the row count is then set to zero, so sprList is
            ' left with no rows at all.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
        Call Clear()
        Call nClear()


    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub dtpYm_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpYm.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call JupsuListLoad()
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Only one print form may be open at a time. If one is already active, the user gets a
        ' message and no second form is created.
        If FormActing("frmEDIBohoJungsanPrint") Then
            Msg("의료급여 정산심사내역서 출력은 이미 사용 중입니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The picker text is in "yyyy-MM" form, so removing the hyphen gives the six-character
        ' "yyyyMM" value the print form takes.
        Dim JYm = Replace(dtpYm.Text, "-", "")

        Dim frmBohoChungsosPrint As New frmEDIBohoJungsanPrint

        With frmBohoChungsosPrint
            .JYm = Trim(JYm)
            .StartPosition = FormStartPosition.CenterParent
            ' Show opens the print form without blocking, so this form stays usable. JYm is
            ' assigned before Show.
            .Show()
        End With


    End Sub

    ''' <summary>
    ''' Clears the first panel. In sprF0502 only columns 1 and 3 are cleared, so the contents of
    ''' columns 0 and 2 stay.
    ''' </summary>
    Private Sub Clear()
        lblSeosik.Text = ""
        lblVersion.Text = ""
        lblYoyangKiho.Text = ""
        lblSimsaChasu.Text = ""

        lblTYmd.Text = ""
        lblSaup.Text = ""
        lblChungguNO.Text = ""
        lblJiwoncode.Text = ""
        lblMcNumber.Text = ""
        lblJupsuNO.Text = ""
        lblChilyun.Text = ""
        lblChasu.Text = ""
        lblChungDanwi.Text = ""
        lblJChasu.Text = ""
        lblYeonNO.Text = ""
        lblSimsaGubun.Text = ""
        lblDamdangBuseo.Text = ""

        lblDamdangJo.Text = ""
        lblDamdangJa.Text = ""
        lblDamdangNumber.Text = ""
        lblWorkName.Text = ""
        lblDamdangTel.Text = ""
        txtChamgo.Text = ""

        With sprF0502.Sheets(0)
            .ClearRange(0, 1, .RowCount, 1, True)
            .ClearRange(0, 3, .RowCount, 1, True)
        End With
    End Sub

    ''' <summary>
    ''' Clears the second panel. Cell contents in all three sheets of sprF050 are cleared but their
    ''' row counts are kept, and the tab control returns to its first tab.
    ''' </summary>
    Private Sub nClear()
        lblMilyun.Text = ""
        lblSuname.Text = ""
        lblJumin.Text = ""

        lblPiboname.Text = ""
        lblSisulKiho.Text = ""
        lblSaupKiho.Text = ""
        lblJongbl.Text = ""
        lblHyungTae.Text = ""
        lblGubun.Text = ""
        lblGaesiil.Text = ""
        lblSkcode.Text = ""
        lblJoKumak1.Text = ""
        lblJoKumak2.Text = ""
        lblJy.Text = ""

        txtBigo.Text = ""

        With sprF0503.Sheets(0)
            .ClearRange(0, 1, .RowCount, 1, True)
            .ClearRange(0, 3, .RowCount, 1, True)
        End With

        With sprF050
            .Sheets(0).ClearRange(0, 0, .Sheets(0).RowCount, .Sheets(0).ColumnCount, True)
            .Sheets(1).ClearRange(0, 0, .Sheets(1).RowCount, .Sheets(1).ColumnCount, True)
            .Sheets(2).ClearRange(0, 0, .Sheets(2).RowCount, .Sheets(2).ColumnCount, True)
        End With

        Me.tabF050.SelectedTabIndex = 0

    End Sub


    Private Sub frmEDIBohoJungsan_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cspModComSpread.modComSpread.SpreadSetCursor(Me)
        ' The "yyyy-MM" format matches the hyphen removal in JupsuListLoad, which needs a
        ' six-character year-month.
        dtpYm.Text = Format(Today, "yyyy-MM")
        Call JupsuListLoad()
        Me.Text = "의료급여비용 정산심사내역서 [ " & cUsrR.ID & " ]"

        ' formLoad is set only after the initial list load has finished.
        formLoad = True

    End Sub

    Private Sub JupsuListLoad()

        Dim sSQL As String
        Dim JYm As String
        JYm = Replace(dtpYm.Text, "-", "")

        Call Clear()
        Call nClear()

        Dim JungsanList As DataTable

        With Me.sprJungsanList.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            ' The grid is emptied before the query runs because a month with no rows binds
            ' nothing. Without this step, the previous month's rows would stay visible.
            .RowCount = 0
        End With

        sSQL = " SELECT DATE_FORMAT(f0502_tymd, '%Y-%m-%d'), f0502_jupsuno, f0502_chilyun, f0502_yeonno, f0502_chungguno, " & _
                " f0502_jchasu " & _
                " FROM f0502 "
        ' Rows are kept when the first six characters of f0502_tymd equal the picker's "yyyyMM"
        ' value.
        sSQL = sSQL & ControlChars.CrLf & " WHERE LEFT(f0502_tymd, 6) = '" & SqlText(JYm) & "' "
        sSQL = sSQL & ControlChars.CrLf & " ORDER BY f0502_tymd ASC, f0502_jupsuno ASC "

        JungsanList = My_SELECT(myCon, sSQL, "")
        ' On an empty result the method exits and the grid stays empty. Otherwise the DataTable
        ' becomes the sheet's data source, and its six columns feed the double-click handler.
        If JungsanList.Rows.Count = 0 Then
            JungsanList = Nothing
            Exit Sub
        Else
            Me.sprJungsanList.Sheets(0).DataSource = JungsanList
            JungsanList = Nothing
        End If
    End Sub

    Private Sub sprJungsanList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprJungsanList.CellDoubleClick
        Dim Tymd As String
        Dim jupsuNO As String
        Dim Chilyun As String
        Dim YeonNO As String
        Dim Gubun As String
        Dim jChasu As String


        ' Clicks on column headers are ignored.
        If e.ColumnHeader Then Exit Sub

        With Me.sprJungsanList.Sheets(0)
            ' The query formats column 0 as "%Y-%m-%d". Removing the hyphens turns "YYYY-MM-DD"
            ' into "YYYYMMDD", which is the form F0501Display compares against f0501_tymd.
            Tymd = Replace(.Cells(e.Row, 0).Text, "-", "")
            jupsuNO = Replace(Trim(.Cells(e.Row, 1).Text), "-", "")
            ' A row with no receipt number stops here, before anything is cleared, so the panels
            ' keep what they were showing.
            If Trim(jupsuNO) = "" Then Exit Sub

            Chilyun = Trim(.Cells(e.Row, 2).Text)
            YeonNO = Trim(.Cells(e.Row, 3).Text)
            Gubun = Trim(.Cells(e.Row, 4).Text)
            jChasu = Trim(.Cells(e.Row, 5).Text)
        End With
        ' Both panels are cleared before loading, so a lookup that finds nothing leaves them blank
        ' rather than showing the previous receipt.
        Call Clear()
        Call nClear()

        Call F0501Display(jChasu, Tymd, jupsuNO, Chilyun, YeonNO)
        Call F0502Display(jChasu, Tymd, jupsuNO, Chilyun, YeonNO)

        Call IlyunListLoad(jChasu, Tymd, jupsuNO, Chilyun, YeonNO)


    End Sub
    ''' <summary>
    ''' Looks up f0501 by jChasu, Tymd, jupsuNO and Chilyun. YeonNO is not part of the filter and is
    ''' only displayed. If no row matches, the function returns False and leaves the labels
    ''' untouched; if several rows match, only the first is used.
    ''' </summary>
    Private Function F0501Display(jChasu As String, Tymd As String, jupsuNO As String, Chilyun As String, YeonNO As String) As Boolean
        Dim sSQL As String
        Dim List As DataTable
        sSQL = " SELECT * FROM f0501 "
        sSQL = sSQL & ControlChars.CrLf & " WHERE f0501_jchasu = '" & SqlText(jChasu) & "' "
        sSQL = sSQL & ControlChars.CrLf & " AND f0501_tymd = '" & SqlText(Tymd) & "' "
        sSQL = sSQL & ControlChars.CrLf & " AND f0501_jupsuno = '" & SqlText(jupsuNO) & "' "
        sSQL = sSQL & ControlChars.CrLf & " AND f0501_chilyun = '" & SqlText(Chilyun) & "' "

        List = My_SELECT(myCon, sSQL, "")
        If List.Rows.Count = 0 Then
            List = Nothing
            F0501Display = False
        Else
            Dim sVer As String
            Dim sSeosik As String
            Dim syoyangKiho As String
            Dim sjiwoncode As String
            Dim sSimsa As String
            Dim MCNumber As String
            Dim sChungDanwi As String
            Dim sChunggu As String
            ' Appending "" turns a DBNull column value into an empty string before Trim.
            sVer = Trim(List.Rows(0)("f0501_version") & "")
            sSeosik = Trim(List.Rows(0)("f0501_seosik") & "")
            syoyangKiho = Trim(List.Rows(0)("f0501_yoyangkiho") & "")
            sjiwoncode = Trim(List.Rows(0)("f0501_jiwoncode") & "")
            sSimsa = Trim(List.Rows(0)("f0501_simsachasu") & "")
            MCNumber = Trim(List.Rows(0)("f0501_mcnumber") & "")
            sChungDanwi = Trim(List.Rows(0)("f0501_chungdanwi") & "")
            sChunggu = Trim(List.Rows(0)("f0501_chungguno") & "")
            List = Nothing

            Me.lblSeosik.Text = Trim(sSeosik)
            Me.lblVersion.Text = Trim(sVer)
            Me.lblYoyangKiho.Text = Trim(syoyangKiho)
            Me.lblSimsaChasu.Text = Trim(sSimsa)
            Me.lblChungguNO.Text = Trim(sChunggu)
            ' The support code and claim unit are shown through JiwonMyungSeek and dbWeekSeek, and
            ' the date through Dtrim, rather than as raw stored values.
            Me.lblJiwoncode.Text = JiwonMyungSeek(sjiwoncode)
            Me.lblMcNumber.Text = Trim(MCNumber)
            Me.lblJupsuNO.Text = Trim(jupsuNO)
            Me.lblChilyun.Text = Trim(Chilyun)
            Me.lblTYmd.Text = Dtrim(Tymd)
            Me.lblChungDanwi.Text = dbWeekSeek(sChungDanwi)
            Me.lblJChasu.Text = Trim(jChasu)
            Me.lblYeonNO.Text = Trim(YeonNO)
            F0501Display = True
        End If

    End Function


End Class
