' Lists the monthly settlement review records for the month picked in dtpYm. Double-clicking one
' fills the form's detail panels. JupsuListLoad runs at form load and again on each month CloseUp
' once formLoad is set. It empties every panel through Clear and nClear, then binds the f0402
' query result to sprJungsanList. A double-click reads the row's six columns by position and
' passes them, in the same order, to F0401Display, F0402Display and IlyunListLoad. Every SQL
' string is built by concatenation, with each value passed through EscapeSqlText first.
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDIBohumJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    Private WithEvents LabelX16 As DevComponents.DotNetBar.LabelX

#Region "Event Hander"
    ''' <summary>
    ''' Resets the whole screen: empties sprList, then blanks every label, text box and grid through
    ''' Clear and nClear.
    ''' </summary>
    Private Sub cmbCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        With sprList.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
        Me.Clear()
        Me.nClear()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' formLoad only becomes True at the end of the Load handler, so the list is reloaded only for
    ''' month changes made after the form is fully loaded.
    ''' </summary>
    Private Sub dtpYm_CloseUp(sender As Object, e As EventArgs) Handles dtpYm.CloseUp
        If formLoad = True Then JupsuListLoad()
    End Sub
#End Region
#Region "Function Hander"
    Private Sub Clear()
        lblSeosik.Text = ""
        lblVersion.Text = ""
        lblYoyangKiho.Text = ""
        lblSimsaChasu.Text = ""
        lblTYmd.Text = ""
        lblBojongGubun.Text = ""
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
        With sprChadung.Sheets(0)
            ' The last argument True clears cell data only, keeping formatting, in the blocks
            ' starting at rows 2 and 4 from column 1; rows 0–1 and column 0 are left as they are.
            .ClearRange(2, 1, 2, .RowCount, True)
            .ClearRange(4, 1, 4, .RowCount, True)
        End With
        With sprF0402.Sheets(0)
            .ClearRange(2, 1, 2, .RowCount, True)
            .ClearRange(4, 1, 4, .RowCount, True)
        End With
    End Sub
    Private Sub nClear()
        lblMilyun.Text = ""
        lblSuname.Text = ""
        lblSaupKiho.Text = ""
        lblJungNO.Text = ""
        lblHyungTae.Text = ""
        lblGubun.Text = ""
        lblGaesiil.Text = ""
        lblSkcode.Text = ""
        lblJoKumak1.Text = ""
        lblJoKumak2.Text = ""
        lblJy.Text = ""
        txtBigo.Text = ""

        ' Returns to the first tab so a newly picked record always opens on the same page.
        tabF040.SelectedTabIndex = 0
        With sprF0403.Sheets(0)
            .ClearRange(2, 1, 2, .RowCount, True)
            .ClearRange(4, 1, 4, .RowCount, True)
        End With

        With sprF040.Sheets(0)
            ' Clearing alone keeps the old row count, so RowCount is also reset to 0 on all three
            ' sheets; otherwise rows from the previous record would stay visible.
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
        With sprF040.Sheets(2)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
        With sprF040.Sheets(1)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string so concatenation never fails. Other values have quotes and
    ''' backslashes escaped by MySqlHelper, so they stay inside the single-quoted literal; for
    ''' example, O'Kim becomes O\'Kim.
    ''' </summary>
    Private Function EscapeSqlText(value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

#End Region

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        If FormActing("frmEDIBohumJungsanPrint") = True Then
            Call Msg("건강보험 정산심사내역서 출력은 이미 사용 중입니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim frm = New frmEDIBohumJungsanPrint
        ' The dashed yyyy-MM picker text becomes the six-digit yyyyMM month passed to the print
        ' form.
        Dim retV = Replace(dtpYm.Text, "-", "")
        frm.JYm = Trim(retV)

        frm.Show()
    End Sub

    Private Sub frmEDIBohumJungsan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SpreadSetCursor(Me)
        dtpYm.Text = Format(Today, "yyyy-MM")
        '건보 정산내역서 조회
        JupsuListLoad()
        Text = "요양급여비용 정산심사내역서 [ " & USERNAME & " ]"

        formLoad = True
    End Sub
    '건보 정산내역서 조회
    Private Sub JupsuListLoad()
        ' Removing the dash gives the six-digit year and month that the WHERE clause compares
        ' against.
        Dim jYm As String = Replace(dtpYm.Text, "-", "")
        Dim strSQL As String
        Dim dt As DataTable

        Me.Clear()      '왼쪽 공란 처리
        Me.nClear()

        With sprJungsanList.Sheets(0)
            .ClearRange(0, 0, .RowCount, .ColumnCount, True)
            .RowCount = 0
        End With

        ' The column order here is relied on: the double-click handler reads columns 0–5 by index,
        ' so reordering this SELECT changes which values it passes on.
        strSQL = " SELECT date_format(f0402_tymd, '%Y-%m-%d'), f0402_jupsuno, f0402_chilyun, f0402_yeonno, f0402_chungguno, " &
                             " f0402_jchasu FROM f0402 "
        ' LEFT(…, 6) keeps only the year-and-month prefix of f0402_tymd, so every receipt date in
        ' the chosen month matches.
        strSQL &= vbCrLf & " WHERE LEFT(f0402_tymd, 6) = '" & EscapeSqlText(jYm) & "' "
        strSQL &= vbCrLf & " ORDER BY f0402_tymd ASC, f0402_jupsuno ASC "

        dt = My_SELECT(myCon, strSQL, "")
        ' With no rows the list stays empty, because it was already cleared above, and nothing is
        ' bound.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        sprJungsanList.Sheets(0).DataSource = dt
        dt = Nothing
    End Sub

    Private Sub sprJungsanList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJungsanList.CellDoubleClick
        If e.ColumnHeader = True Then Exit Sub

        Dim jChasu As String
        Dim Tymd As String
        Dim jupsuNO As String
        Dim Chilyun As String
        Dim YeonNO As String

        With sprJungsanList.Sheets(0)
            ' Column 0 shows the date with dashes; removing them restores the undashed form used
            ' in the f0401 filter.
            Tymd = Replace(.Cells(e.Row, 0).Text, "-", "")
            jupsuNO = Replace(Trim(.Cells(e.Row, 1).Text), "-", "")
            ' A blank receipt number aborts before any panel is cleared, so the current display is
            ' kept.
            If Trim(jupsuNO) = "" Then Exit Sub

            Chilyun = Trim(.Cells(e.Row, 2).Text)
            YeonNO = Trim(.Cells(e.Row, 3).Text)
            Dim ChungguNO = Trim(.Cells(e.Row, 4).Text)
            jChasu = Trim(.Cells(e.Row, 5).Text)
        End With

        Me.Clear()      '왼쪽 공란 처리
        Me.nClear()
        ' Each loader receives the same five keys from the clicked row; the panels were blanked
        ' just before, so a loader that finds nothing leaves its area empty.
        Call F0401Display(jChasu, Tymd, jupsuNO, Chilyun, YeonNO)
        Call F0402Display(jChasu, Tymd, jupsuNO, Chilyun, YeonNO)

        Call IlyunListLoad(jChasu, Tymd, jupsuNO, Chilyun, YeonNO)
    End Sub

    Private Sub F0401Display(jChasu As String, Tymd As String, jupsuNO As String, Chilyun As String,
                             YeonNO As String)
        Dim strSQL As String
        Dim dt As DataTable

        ' Filtering on four keys can match several rows, but only the first returned row is
        ' displayed; YeonNO is shown but not filtered on.
        strSQL = " SELECT * FROM f0401 "
        strSQL &= vbCrLf & " WHERE f0401_jchasu = '" & EscapeSqlText(jChasu) & "' "
        strSQL &= vbCrLf & " AND f0401_tymd = '" & EscapeSqlText(Tymd) & "' "
        strSQL &= vbCrLf & " AND f0401_jupsuno = '" & EscapeSqlText(jupsuNO) & "' "
        strSQL &= vbCrLf & " AND f0401_chilyun = '" & EscapeSqlText(Chilyun) & "' "


        dt = My_SELECT(myCon, strSQL, "")
        ' If nothing matches, the labels stay blank from the caller's Clear.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        ' Appending an empty string turns a DBNull field into an empty string before Trim.
        Dim version As String = Trim(dt.Rows(0)("f0401_version") & "")
        Dim Seosik As String = Trim(dt.Rows(0)("f0401_seosik") & "")
        Dim YoyangKiho As String = Trim(dt.Rows(0)("f0401_yoyangkiho") & "")
        Dim Jiwoncode As String = Trim(dt.Rows(0)("f0401_jiwoncode") & "")
        Dim SimsaChasu As String = Trim(dt.Rows(0)("f0401_simsachasu") & "")
        Dim Mcnumber As String = Trim(dt.Rows(0)("f0401_mcnumber") & "")
        Dim sChungDanwi As String = Trim(dt.Rows(0)("f0401_chungdanwi") & "")
        Dim Bojonggubun As String = Trim(dt.Rows(0)("f0401_bojonggubun") & "")
        Dim chungguNO As String = Trim(dt.Rows(0)("f0401_chungguno") & "")

        dt = Nothing
        lblSeosik.Text = Trim(Seosik)      '서식종류
        lblVersion.Text = Trim(version)      '버전
        lblYoyangKiho.Text = Trim(YoyangKiho)      '요양기관
        lblSimsaChasu.Text = Trim(SimsaChasu)      '심사차수
        ' Only the code "7" shows 보훈; any other value, including empty, shows 보험.
        If Trim(Bojonggubun) = "7" Then
            lblBojongGubun.Text = "보훈"
        Else
            lblBojongGubun.Text = "보험"
        End If
        lblChungguNO.Text = Trim(chungguNO)      '청구번호
        ' The region and claim-unit codes are passed through JiwonMyungSeek and dbWeekSeek rather
        ' than shown raw.
        lblJiwoncode.Text = JiwonMyungSeek(Jiwoncode)
        lblMcNumber.Text = Trim(Mcnumber)
        ' The receipt number, serial and date come from the clicked list row, not from the f0401
        ' record.
        lblJupsuNO.Text = Trim(jupsuNO)
        lblChilyun.Text = Trim(Chilyun)
        lblTYmd.Text = Dtrim(Tymd)
        lblChungDanwi.Text = dbWeekSeek(sChungDanwi)
        lblJChasu.Text = Trim(jChasu)
        lblYeonNO.Text = Trim(YeonNO)        '연번
    End Sub
End Class
