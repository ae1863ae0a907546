' Shows decision records for the form type held in Seosik, one month at a time. Each record is
' drawn from tables f1301, f1302 and f1303. On load, and whenever the month picker changes after
' load, listLoad fills the left grid with f1302 rows whose tymd falls in the picked month.
' Double-clicking a row clears the panel and runs the three display methods with that row's key:
' f1301 fills the header labels, f1302 fills the amount and reason, and f1303 fills the item grid.
' Every query filters on Seosik, so the caller must set Seosik before the form loads.
Imports cspModCommon
Imports cspModComSpread

Public Class frmEDIDecisionReport

    Friend Seosik As String
    ''' <summary>
    ''' Stays False until Load finishes, so month changes before then (including the one made in the
    ''' constructor) do not query with an unset Seosik.
    ''' </summary>
    Dim FormloadChk As Boolean

    Sub New()
        InitializeComponent()
        Me.dtpYm.Value = Date.Now
    End Sub

    Private Sub frmEDIDecisionReport_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmEDIDecisionReport_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Seosik is upper-cased here for the title only, so F130, F140 and F150 in any case each
        ' get their own title. Any other value leaves the designer title, while the queries still
        ' use Seosik as given.
        Select Case UCase(Seosik)
            Case "F130"
                Me.Text = "요양(의료)급여비용 결정서 - 【 이의신청 】 [ " & cUsrR.ID & " ]"
            Case "F140"
                Me.Text = "요양(의료)급여비용 결정서 - 【 재심사조정청구 】 [ " & cUsrR.ID & " ]"
            Case "F150"
                Me.Text = "요양(의료)급여비용 결정서 - 【 정산심사 】 [ " & cUsrR.ID & " ]"
        End Select

        SpreadSetCursor(Me)

        Call listLoad()

        FormloadChk = True
    End Sub

    Private Sub listLoad()

        ' Clears the detail panel as well, so details of a record from another month never stay
        ' next to the new list.
        Clear()

        sprJungsanList.Sheets(0).RowCount = 0

        Dim SQL = " SELECT f1302_jchasu, f1302_tymd, f1302_jupsuno, f1302_chilyun, f1302_yeonno FROM f1302 "
        ' Matches rows whose first six tymd characters equal the picker's yyyyMM, so any day in
        ' the picked month qualifies.
        SQL = SQL & " WHERE LEFT(f1302_tymd, 6) = '" & Format(dtpYm.Value, "yyyyMM") & "' "
        SQL = SQL & " AND f1302_seosik = '" & SqlText(Seosik) & "' "
        SQL = SQL & " ORDER BY f1302_tymd ASC, f1302_jupsuno ASC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            ' With no rows the grid is left at zero rows and the panel stays cleared.
            Exit Sub
        End If

        With sprJungsanList.Sheets(0)
            .RowCount = dt.Rows.Count
            ' The row counter starts at 0 because Integer defaults to zero, and it advances once
            ' per DataRow.
            Dim r As Integer

            For Each dRow As DataRow In dt.Rows
                Dim f1301R As New F130Record

                f1301R.TYmd = Trim(dRow!f1302_tymd & "")
                f1301R.JupsuNo = Trim(dRow!f1302_jupsuno & "")
                f1301R.Chilyun = Trim(dRow!f1302_chilyun & "")
                f1301R.YeonNO = Trim(dRow!f1302_yeonno & "")
                f1301R.JChasu = Trim(dRow!f1302_jchasu & "")

                ' The whole key is kept in the first cell's Tag so the double-click handler can
                ' rebuild the lookup without reparsing the formatted display text.
                .Cells(r, 0).Tag = f1301R
                ' myVal turns the stored tymd text into a number, and the mask puts dashes after
                ' the fourth and sixth digits of an eight-digit value.
                .Cells(r, 0).Value = Format(myVal(f1301R.TYmd), "0000-00-00")
                .Cells(r, 1).Value = f1301R.JupsuNo
                .Cells(r, 2).Value = f1301R.Chilyun
                .Cells(r, 3).Value = f1301R.YeonNO
                .Cells(r, 4).Value = f1301R.JChasu

                r += 1
            Next

        End With

    End Sub

    Private Sub sprJungsanList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJungsanList.CellDoubleClick

        Dim fR As New F130Record

        With sprJungsanList.Sheets(0)

            ' Only the first cell's Tag of the active row is read, not the clicked cell from e.
            If .RowCount = 0 Then Exit Sub

            If TypeOf .Cells(.ActiveRowIndex, 0).Tag Is F130Record Then
                fR = CType(.Cells(.ActiveRowIndex, 0).Tag, F130Record)
            End If

            ' A new F130Record has Nothing fields, and VB treats Nothing as equal to "". So a
            ' missing or foreign Tag exits here, and so does a row with a blank receipt number.
            If fR.JupsuNo = "" Then Exit Sub

        End With

        ' Clearing first means that any display method that finds no row leaves its part of the
        ' panel empty instead of showing the previous record.
        Call Clear()

        '급여정보
        Call F1301Display(fR)
        Call F1302Display(fR)
        Call F1303Display(fR)

    End Sub

    ''' <summary>
    ''' Looks up the header by jchasu, tymd, Seosik, jupsuno and chilyun, without yeonno, and uses
    ''' only the first row returned.
    ''' </summary>
    Private Sub F1301Display(fR As F130Record)

        Dim SQL = " SELECT f1301_version, f1301_eymd, f1301_yoyangkiho, f1301_yoyangname, f1301_jiwoncode, f1301_simsachasu, "
        SQL = SQL & " f1301_chungguno, f1301_bojonggubun, f1301_docunumber, f1301_damdangbuseo, f1301_damdangja, f1301_damdangtel, "
        SQL = SQL & " f1301_chamgo FROM f1301 "
        SQL = SQL & " WHERE f1301_jchasu = '" & SqlText(fR.JChasu) & "' "
        SQL = SQL & " AND f1301_tymd = '" & SqlText(fR.TYmd) & "' "
        SQL = SQL & " AND f1301_seosik = '" & SqlText(Seosik) & "' "
        SQL = SQL & " AND f1301_jupsuno = '" & SqlText(fR.JupsuNo) & "' "
        SQL = SQL & " AND f1301_chilyun = '" & SqlText(fR.Chilyun) & "' "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If

        With dt.Rows(0)

            Me.lblSeosik.Text = Trim(Seosik)
            Me.lblVersion.Text = Trim(.Item("f1301_version") & "")
            Me.lblYoyangKiho.Text = Trim(.Item("f1301_yoyangkiho") & "")
            Me.lblYoyangName.Text = Trim(.Item("f1301_yoyangname") & "")
            Me.lblTYmd.Text = Format(myVal(fR.TYmd), "0000-00-00")
            Me.lblJChasu.Text = fR.JChasu
            Me.lblJupsuNO.Text = fR.JupsuNo
            Me.lblChilyun.Text = fR.Chilyun

            ' Only codes 4, 5 and 7 get a label. Any other code leaves the label blank, as Clear
            ' set it.
            Select Case Trim(.Item("f1301_bojonggubun") & "")
                Case "4"
                    Me.lblBojongGubun.Text = "건강보험"
                Case "5"
                    Me.lblBojongGubun.Text = "의료급여"
                Case "7"
                    Me.lblBojongGubun.Text = "보훈"
            End Select

            Me.lblEymd.Text = Format(myVal(.Item("f1301_eymd") & ""), "0000-00-00")
            Me.lblSimsaChasu.Text = Trim(.Item("f1301_simsachasu") & "")
            Me.lblChungguNO.Text = Trim(.Item("f1301_chungguno") & "")
            Me.lblDocuNumber.Text = Trim(.Item("f1301_docunumber") & "")

            ' Codes 00 to 07 map to office names. An unlisted code leaves the label blank.
            Select Case Trim(.Item("f1301_jiwoncode") & "")
                Case "00"
                    Me.lblJiwoncode.Text = "본원"
                Case "01"
                    Me.lblJiwoncode.Text = "서울지원"
                Case "02"
                    Me.lblJiwoncode.Text = "부산지원"
                Case "03"
                    Me.lblJiwoncode.Text = "대구지원"
                Case "04"
                    Me.lblJiwoncode.Text = "광주지원"
                Case "05"
                    Me.lblJiwoncode.Text = "대전지원"
                Case "06"
                    Me.lblJiwoncode.Text = "수원지원"
                Case "07"
                    Me.lblJiwoncode.Text = "창원지원"
            End Select

            Me.lblDamdangBuseo.Text = Trim(.Item("f1301_damdangbuseo") & "")
            Me.lblDamdangJa.Text = Trim(.Item("f1301_damdangja") & "")
            Me.lblDamdangTel.Text = Trim(.Item("f1301_damdangtel") & "")
            Me.txtChamgo.Text = Trim(.Item("f1301_chamgo") & "")

        End With

    End Sub

    ''' <summary>
    ''' Uses the same key as F1301Display plus yeonno, so it targets the exact line chosen in the
    ''' list, and only the first match is shown.
    ''' </summary>
    Private Sub F1302Display(fR As F130Record)

        Dim SQL = " SELECT * FROM f1302 "
        SQL = SQL & " WHERE f1302_jchasu = '" & SqlText(fR.JChasu) & "' "
        SQL = SQL & " AND f1302_tymd = '" & SqlText(fR.TYmd) & "' "
        SQL = SQL & " AND f1302_seosik = '" & SqlText(Seosik) & "' "
        SQL = SQL & " AND f1302_jupsuno = '" & SqlText(fR.JupsuNo) & "' "
        SQL = SQL & " AND f1302_chilyun = '" & SqlText(fR.Chilyun) & "' "
        SQL = SQL & " AND f1302_yeonno = '" & SqlText(fR.YeonNO) & "' "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If

        With dt.Rows(0)

            Me.lblYeonNO.Text = fR.YeonNO
            ' The "#,###" mask adds thousands separators, so 1234567 becomes 1,234,567 and zero
            ' becomes an empty string.
            Me.lblKumak.Text = Format(.Item("f1302_kumak"), "#,###")
            Me.txtReason.Text = Trim(.Item("f1302_reason") & "")
            Me.txtBigo.Text = Trim(.Item("f1302_chamgo") & "")

        End With

    End Sub

    Private Sub F1303Display(fR As F130Record)


        Dim SQL = " SELECT * FROM f1303 "
        SQL = SQL & " WHERE f1303_jchasu = '" & SqlText(fR.JChasu) & "' "
        SQL = SQL & " AND f1303_tymd = '" & SqlText(fR.TYmd) & "' "
        SQL = SQL & " AND f1303_seosik = '" & SqlText(Seosik) & "' "
        SQL = SQL & " AND f1303_jupsuno = '" & SqlText(fR.JupsuNo) & "' "
        SQL = SQL & " AND f1303_chilyun = '" & SqlText(fR.Chilyun) & "' "
        SQL = SQL & " AND f1303_yeonno = '" & SqlText(fR.YeonNO) & "' "
        ' Items are listed in milyun order, which fixes their row order in spr.
        SQL = SQL & " ORDER BY f1303_milyun ASC "
        Dim dt As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Clear has already set spr to zero rows, so RowCount here sizes the grid exactly to this
        ' result.
        With spr.Sheets(0)

            .RowCount = dt.Rows.Count
            Dim r As Integer
            For Each dRow As DataRow In dt.Rows

                .Cells(r, 0).Value = Trim(dRow!f1303_milyun & "")
                .Cells(r, 1).Value = Trim(dRow!f1303_suname & "")

                ' Each money column uses the same "#,###" mask, so a zero amount shows as a blank
                ' cell.
                .Cells(r, 2).Value = Format(dRow.Item("f1303_kumak"), "#,###")
                .Cells(r, 3).Value = Format(dRow.Item("f1303_jiwonchaek"), "#,###")
                .Cells(r, 4).Value = Format(dRow.Item("f1303_sangchaek"), "#,###")
                .Cells(r, 5).Value = Format(dRow.Item("f1303_jangchaek"), "#,###")
                .Cells(r, 6).Value = Format(dRow.Item("f1303_kumak1"), "#,###")
                .Cells(r, 7).Value = Format(dRow.Item("f1303_kumak2"), "#,###")
                .Cells(r, 8).Value = Format(dRow.Item("f1303_jkumak"), "#,###")
                .Cells(r, 9).Value = Trim(dRow!f1303_chamgo & "")

                ' Each row grows to 110% of its preferred height, which gives wrapped text in the
                ' note column a little extra room.
                .Rows(r).Height = CSng(.Rows(r).GetPreferredHeight * 1.1)
                r += 1

            Next

        End With

    End Sub

    ''' <summary>
    ''' Resets every header label, the amount and reason fields and the item grid. The month list in
    ''' sprJungsanList is left alone, which is why listLoad clears it separately.
    ''' </summary>
    Private Sub Clear()

        Me.lblSeosik.Text = ""
        Me.lblVersion.Text = ""
        Me.lblYoyangKiho.Text = ""
        Me.lblYoyangName.Text = ""
        Me.lblSaup.Text = ""
        Me.lblChasu.Text = ""
        Me.lblTYmd.Text = ""
        Me.lblJChasu.Text = ""
        Me.lblJupsuNO.Text = ""
        Me.lblChilyun.Text = ""
        Me.lblBojongGubun.Text = ""
        Me.lblEymd.Text = ""
        Me.lblSimsaChasu.Text = ""
        Me.lblChungguNO.Text = ""
        Me.lblDocuNumber.Text = ""
        Me.lblJiwoncode.Text = ""
        Me.lblDamdangBuseo.Text = ""
        Me.lblDamdangJa.Text = ""
        Me.lblDamdangTel.Text = ""
        Me.txtChamgo.Text = ""

        Me.lblYeonNO.Text = ""
        Me.lblKumak.Text = ""
        Me.txtReason.Text = ""
        Me.txtBigo.Text = ""

        Me.spr.Sheets(0).RowCount = 0

    End Sub

    Private Function SqlText(value As String) As String
        ' Appending "" turns Nothing into an empty string, and each apostrophe is doubled so the
        ' value stays inside its quoted SQL literal; O'K becomes O''K.
        Return Replace(value & "", "'", "''")
    End Function

    ''' <summary>
    ''' Holds the five key columns of an f1302 row. It is a Structure, so a value read back from Tag
    ''' is a copy.
    ''' </summary>
    Private Structure F130Record
        Dim TYmd As String
        Dim JupsuNo As String
        Dim Chilyun As String
        Dim YeonNO As String
        Dim JChasu As String
    End Structure

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Clear()
    End Sub

    Private Sub dtpYm_ValueChanged(sender As Object, e As EventArgs) Handles dtpYm.ValueChanged
        ' The list reloads only after Load has run, so the setup in the constructor does not
        ' trigger a query.
        If FormloadChk = True Then
            Call listLoad()
        End If
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        ' If FormActing reports that the print form is already active, a message is shown and no
        ' second instance opens.
        If FormActing("frmEDIDecisionReportPrint", True) = True Then
            Msg("요양(의료)급여비용 결정서 출력은 이미 사용 중입니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' The print form gets the same Seosik and month as this form, not the row selected here.
        Dim frm As New frmEDIDecisionReportPrint
        frm.Seosik = Seosik
        frm.dtpYm.Value = dtpYm.Value
        frm.Show()

    End Sub

End Class
