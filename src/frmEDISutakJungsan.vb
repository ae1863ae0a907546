' Lists one month's settlement records from f0702 and, on a double-click, fills the detail panels
' from f0701, f0702 and f0703 for the chosen record. JupsuListLoad runs once at load and again
' whenever the month picker changes after load. It first clears every detail control and then
' rebuilds the top list. Each list row keeps its F070Record in the first cell's Tag, and the
' double-click handler reads it back to build the shared key used by the three detail queries.
' Record values reach the SQL text only through SqlText, while the month filter comes from the
' picker's formatted value.
#Region "Option/Import"
Option Explicit On
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports cspVarSetup.VarSetup
#End Region

Partial Public Class frmEDISutakJungsan
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Becomes True only at the very end of Load, so any ValueChanged raised earlier, including one
    ''' caused by the constructor's assignment to dtpYm, is ignored rather than running the list
    ''' query before the form is ready.
    ''' </summary>
    Private FormLoadChk As Boolean = False

    Public Sub New()

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 추가 초기화 코드를 추가하세요.
        dtpYm.Value = DateTime.Now
        tabF070.SelectedTabIndex = 0
        spr.ActiveSheetIndex = 0
    End Sub

    Private Sub frmEDISutakJungsan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
        JupsuListLoad()
        Me.Text = String.Format("원외처방 약제비 정산심사내역서 [ {0} ]", cUsrR.ID)
        ' Set after the first JupsuListLoad so that load produces exactly one list query.
        FormLoadChk = True
    End Sub

    ''' <summary>
    ''' Appending "" turns Nothing into an empty string; backslashes are then doubled and single
    ''' quotes doubled, so a value like a\b'c becomes a\\b''c before it is placed inside a quoted
    ''' SQL literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return (value & "").Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Empties both detail groups and the list before querying, so an empty month leaves the whole
    ''' form blank.
    ''' </summary>
    Private Sub JupsuListLoad()
        Clear()
        nClear()
        Dim SSPos As Integer = 0

        sprJungsanList.Sheets(0).RowCount = 0

        Dim SQL As String = " SELECT f0702_jchasu, f0702_tymd, f0702_jupsuno, f0702_chilyun, f0702_yeonno, f0702_chungguno FROM f0702 "
        ' Compares the first six characters of f0702_tymd with the picker formatted as yyyyMM, so
        ' every record whose tymd begins with that year-month is listed.
        SQL = SQL & " WHERE LEFT(f0702_tymd, 6) = '" & Format(dtpYm.Value, "yyyyMM") & "' "
        SQL = SQL & " ORDER BY f0702_tymd ASC, f0702_jupsuno ASC "
        Dim ff As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If ff.Rows.Count = 0 Then
            ff = Nothing
            Exit Sub
        End If

        With sprJungsanList.Sheets(0)
            ' The row count is preset to the result size, so SSPos can run from 0 to Rows.Count -
            ' 1 without adding rows.
            .RowCount = ff.Rows.Count

            For Each mr As DataRow In ff.Rows
                Dim tmpRecord As New F070Record
                With tmpRecord
                    .TYmd = Trim(mr("f0702_tymd") & "")
                    .JupsuNo = Trim(mr("f0702_jupsuno") & "")
                    .Chilyun = Trim(mr("f0702_chilyun") & "")
                    .YeonNO = Trim(mr("f0702_yeonno") & "")
                    .ChungguNO = Trim(mr("f0702_chungguno") & "")
                    .JChasu = Trim(mr("f0702_jchasu") & "")
                End With

                ' The Tag carries the raw record, including the unformatted TYmd, and the
                ' double-click handler uses it as the key for the detail queries.
                .Cells(SSPos, 0).Tag = tmpRecord
                ' Only the Dtrim result is displayed; later WHERE clauses use the raw TYmd kept in
                ' the Tag.
                .Cells(SSPos, 0).Value = Dtrim(tmpRecord.TYmd)
                .Cells(SSPos, 1).Value = tmpRecord.JupsuNo
                .Cells(SSPos, 2).Value = tmpRecord.Chilyun
                .Cells(SSPos, 3).Value = tmpRecord.YeonNO
                .Cells(SSPos, 4).Value = tmpRecord.ChungguNO
                .Cells(SSPos, 5).Value = tmpRecord.JChasu

                SSPos += 1
            Next
        End With

        ff = Nothing
    End Sub

    Private Sub dtpYm_ValueChanged(sender As Object, e As EventArgs) Handles dtpYm.ValueChanged
        If FormLoadChk = False Then
            Exit Sub
        End If

        JupsuListLoad()
    End Sub

    ''' <summary>
    ''' Resets the header labels and the f0702 amount grid. ClearRange(row, column, rowCount,
    ''' columnCount, dataOnly) clears rows 0-9 of columns 1 and 3, which are exactly the cells
    ''' F0702Display fills.
    ''' </summary>
    Private Sub Clear()
        lblSeosik.Text = ""
        lblVersion.Text = ""
        lblYoyangKiho.Text = ""
        lblSimsaChasu.Text = ""
        lblTYmd.Text = ""
        lblBoGubun.Text = ""
        lblSaup.Text = ""
        lblChasu.Text = ""
        lblJiwoncode.Text = ""
        lblMcNumber.Text = ""
        lblJupsuNO.Text = ""
        lblChilyun.Text = ""
        lblChungDanwi.Text = ""
        lblJChasu.Text = ""
        lblChungguNO.Text = ""
        lblYeonNO.Text = ""
        lblSimsaGubun.Text = ""
        lblDamdangBuseo.Text = ""
        lblDamdangJo.Text = ""
        lblDamdangJa.Text = ""
        lblDamdangNumber.Text = ""
        lblWorkName.Text = ""
        lblDamdangTel.Text = ""
        txtChamgo.Text = ""
        ' Drops the f0703 rows loaded by IlyunListLoad.
        sprList.Sheets(0).RowCount = 0
        sprF0702.Sheets(0).ClearRange(0, 1, 10, 1, True)
        sprF0702.Sheets(0).ClearRange(0, 3, 10, 1, True)
    End Sub

    ''' <summary>
    ''' Resets the second detail group: its labels, the tab selection, column 1 rows 0-6 and column
    ''' 3 rows 0-7 of sprF0703, and both sheets of spr.
    ''' </summary>
    Private Sub nClear()
        lblGubun.Text = ""
        lblJilyun.Text = ""
        lblMilyun.Text = ""
        lblSuname.Text = ""
        lblSaupKiho.Text = ""
        lblJungno.Text = ""
        lblJongbl.Text = ""
        txtBigo.Text = ""
        tabF070.SelectedTabIndex = 0
        sprF0703.Sheets(0).ClearRange(0, 1, 7, 1, True)
        sprF0703.Sheets(0).ClearRange(0, 3, 8, 1, True)
        spr.Sheets(0).RowCount = 0
        spr.Sheets(1).RowCount = 0
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Clear()
        nClear()
    End Sub

    Private Sub sprJungsanList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJungsanList.CellDoubleClick
        Dim tmpRecord As New F070Record
        With sprJungsanList.Sheets(0)
            ' ActiveRowIndex, not the event's row, picks the record, so the list must have an
            ' active row.
            If .RowCount = 0 Then
                Exit Sub
            End If

            If TypeOf .Cells(.ActiveRowIndex, 0).Tag Is F070Record Then
                tmpRecord = CType(.Cells(.ActiveRowIndex, 0).Tag, F070Record)
            End If

            ' A row whose record has an empty JupsuNo is ignored, and the current details stay on
            ' screen.
            If tmpRecord.JupsuNo = "" Then
                Exit Sub
            End If
        End With

        ' Clearing first ensures that a detail query returning no rows leaves its panel blank
        ' instead of showing the previous record.
        Clear()
        nClear()

        ' All three loaders share the record's key. F0701Display matches on jchasu, tymd, jupsuno
        ' and chilyun; the other two loaders also match on yeonno.
        F0701Display(tmpRecord)
        F0702Display(tmpRecord)
        IlyunListLoad(tmpRecord)
    End Sub

    Private Sub F0701Display(ByVal fR As F070Record)
        Dim SQL As String = " SELECT f0701_seosik, f0701_version, f0701_yoyangkiho, f0701_simsachasu, f0701_chungguno, f0701_jiwoncode,  f0701_mcnumber, f0701_chungdanwi, f0701_bogubun FROM f0701 "
        SQL = SQL & " WHERE f0701_jchasu = '" & SqlText(fR.JChasu) & "' "
        SQL = SQL & " AND f0701_tymd = '" & SqlText(fR.TYmd) & "' "
        SQL = SQL & " AND f0701_jupsuno = '" & SqlText(fR.JupsuNo) & "' "
        SQL = SQL & " AND f0701_chilyun = '" & SqlText(fR.Chilyun) & "' "

        Dim MR As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If MR.Rows.Count = 0 Then
            MR = Nothing
            Exit Sub
        End If

        ' Only the first matching row is used. The With expression is evaluated once, so releasing
        ' MR on the next line does not affect the row being read.
        With (MR.Rows(0))
            MR = Nothing
            lblSeosik.Text = Trim(.Item("f0701_seosik") & "")
            lblVersion.Text = Trim(.Item("f0701_version") & "")
            lblYoyangKiho.Text = Trim(.Item("f0701_yoyangkiho") & "")
            lblSimsaChasu.Text = Trim(.Item("f0701_simsachasu") & "")
            lblChungguNO.Text = Trim(.Item("f0701_chungguno") & "")
            lblJiwoncode.Text = JiwonMyungSeek(Trim(.Item("f0701_jiwoncode") & ""))
            lblMcNumber.Text = Trim(.Item("f0701_mcnumber") & "")
            lblJupsuNO.Text = fR.JupsuNo
            lblChilyun.Text = fR.Chilyun
            lblTYmd.Text = Dtrim(fR.TYmd)
            lblChungDanwi.Text = dbWeekSeek(CStr(.Item("f0701_chungdanwi") & ""))
            lblJChasu.Text = fR.JChasu
            lblYeonNO.Text = fR.YeonNO

            Dim boGubun As String = Trim(.Item("f0701_bogubun") & "")
            ' Only codes 4, 5 and 9 get a label; any other code leaves the label empty, as Clear
            ' set it.
            Select Case boGubun
                Case "4"
                    lblBoGubun.Text = "보험"
                Case "5"
                    lblBoGubun.Text = "급여"
                Case "9"
                    lblBoGubun.Text = "보훈"
            End Select

        End With
    End Sub

    Private Sub F0702Display(ByVal fR As F070Record)
        Dim sQry As String = " SELECT * FROM f0702 "
        sQry = sQry & " WHERE f0702_jchasu = '" & SqlText(fR.JChasu) & "' "
        sQry = sQry & " AND f0702_tymd = '" & SqlText(fR.TYmd) & "' "
        sQry = sQry & " AND f0702_jupsuno = '" & SqlText(fR.JupsuNo) & "' "
        sQry = sQry & " AND f0702_chilyun = '" & SqlText(fR.Chilyun) & "' "
        sQry = sQry & " AND f0702_yeonno = '" & SqlText(fR.YeonNO) & "' "
        Dim MR As DataTable = My_SELECT(myCon, sQry, WSREC.DBDir)
        If MR.Rows.Count = 0 Then
            MR = Nothing
            Exit Sub
        End If
        ' The row is held in its own variable because the nested With on sprF0702 below still
        ' reads fields from it.
        Dim row As DataRow = MR.Rows(0)
        MR = Nothing
        With row
            Dim SimsaGubun As String = Trim(.Item("f0702_simsagubun") & "")
            ' A code of "1" shows 재심. Any other numeric code n shows n+1 followed by 심, so "2"
            ' gives 3심 and "0" gives 1심. A non-numeric or empty code leaves the label blank.
            If SimsaGubun = "1" Then
                lblSimsaGubun.Text = "재심"
            ElseIf IsNumeric(SimsaGubun) Then
                lblSimsaGubun.Text = CStr(CDbl(SimsaGubun) + 1) & "심"
            End If

            lblDamdangBuseo.Text = Trim(.Item("f0702_damdangbuseo") & "")
            lblDamdangJo.Text = Trim(.Item("f0702_damdangjo") & "")
            lblDamdangJa.Text = Trim(.Item("f0702_damdangja") & "")
            lblDamdangNumber.Text = Trim(.Item("f0702_damdangnumber") & "")
            lblWorkName.Text = Trim(.Item("f0702_workname") & "")
            lblDamdangTel.Text = Trim(.Item("f0702_damdangtel") & "")
            txtChamgo.Text = Trim(.Item("f0702_chamgo") & "")

            With sprF0702.Sheets(0)
                ' Column 1 holds the s-prefixed amounts and column 3 the j-prefixed ones. With the
                ' "#,###" pattern, 1234567 shows as 1,234,567 and zero shows as an empty cell. Row
                ' 8 is filled only in column 3, with jungsanchaek.
                .Cells(0, 1).Value = Format(row("f0702_swhankumak"), "#,###")
                .Cells(1, 1).Value = Format(row("f0702_swhankumak2"), "#,###")
                .Cells(2, 1).Value = Format(row("f0702_sbhbonminus"), "#,###")
                .Cells(3, 1).Value = Format(row("f0702_sjojungkumak"), "#,###")
                .Cells(4, 1).Value = Format(row("f0702_saddkumak"), "#,###")
                .Cells(5, 1).Value = Format(row("f0702_schungkumak"), "#,###")
                .Cells(6, 1).Value = Format(row("f0702_sbchung"), "#,###")
                .Cells(7, 1).Value = Format(row("f0702_ssimsakumak"), "#,###")
                .Cells(9, 1).Value = Format(row("f0702_sgunsu"), "#,###,###")

                .Cells(0, 3).Value = Format(row("f0702_jwhankumak"), "#,###")
                .Cells(1, 3).Value = Format(row("f0702_jwhankumak2"), "#,###")
                .Cells(2, 3).Value = Format(row("f0702_jbhbonminus"), "#,###")
                .Cells(3, 3).Value = Format(row("f0702_jjojungkumak"), "#,###")
                .Cells(4, 3).Value = Format(row("f0702_jaddkumak"), "#,###")
                .Cells(5, 3).Value = Format(row("f0702_jchungkumak"), "#,###")
                .Cells(6, 3).Value = Format(row("f0702_jbchung"), "#,###")
                .Cells(7, 3).Value = Format(row("f0702_jsimsakumak"), "#,###")
                .Cells(8, 3).Value = Format(row("f0702_jungsanchaek"), "#,###")
                .Cells(9, 3).Value = Format(row("f0702_jgunsu"), "#,###,###")
            End With
        End With
    End Sub

    ''' <summary>
    ''' Fills sprList with the f0703 lines for the record. Rows are sorted by raw gubun code, then
    ''' jilyun, then milyun, so lines sharing a code appear together even though the code is shown
    ''' translated.
    ''' </summary>
    Private Sub IlyunListLoad(ByVal fR As F070Record)
        Dim SQL As String = " SELECT f0703_jilyun, f0703_milyun, f0703_gubun, f0703_suname FROM f0703 "
        SQL = SQL & " WHERE f0703_jchasu = '" & SqlText(fR.JChasu) & "' "
        SQL = SQL & " AND f0703_tymd = '" & SqlText(fR.TYmd) & "' "
        SQL = SQL & " AND f0703_jupsuno = '" & SqlText(fR.JupsuNo) & "' "
        SQL = SQL & " AND f0703_chilyun = '" & SqlText(fR.Chilyun) & "' "
        SQL = SQL & " AND f0703_yeonno = '" & SqlText(fR.YeonNO) & "' "
        SQL = SQL & " ORDER BY f0703_gubun ASC, f0703_jilyun ASC, f0703_milyun ASC "
        Dim ff As DataTable = My_SELECT(myCon, SQL, WSREC.DBDir)
        If ff.Rows.Count = 0 Then
            ff = Nothing
            Exit Sub
        End If

        Dim SSPos As Integer = 0

        With sprList.Sheets(0)
            .RowCount = ff.Rows.Count

            For Each mr As DataRow In ff.Rows
                ' fR is updated with each line's jilyun, milyun and suname before its cells are
                ' written; the key columns repeat the record's own values on every row.
                With fR
                    .jIlyun = Trim(mr("f0703_jilyun") & "")
                    .mIlyun = Trim(mr("f0703_milyun") & "")
                    .Suname = Trim(mr("f0703_suname") & "")
                End With


                .Cells(SSPos, 0).Tag = fR
                ' The gubun code is passed through ChungResultMyungSeekt for display; the raw code
                ' is not kept in the grid.
                .Cells(SSPos, 0).Text = ChungResultMyungSeekt(Trim(mr("f0703_gubun") & ""))
                .Cells(SSPos, 1).Value = fR.jIlyun
                .Cells(SSPos, 2).Value = fR.mIlyun
                .Cells(SSPos, 3).Value = fR.Suname
                .Cells(SSPos, 4).Value = fR.JChasu
                .Cells(SSPos, 5).Value = Dtrim(fR.TYmd)
                .Cells(SSPos, 6).Value = fR.JupsuNo
                .Cells(SSPos, 7).Value = fR.Chilyun
                .Cells(SSPos, 8).Value = fR.YeonNO

                SSPos += 1
            Next
        End With

        ff = Nothing
    End Sub
End Class
