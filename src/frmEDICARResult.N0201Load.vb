' Lets the user pick a year-month and lists the result notices from joined n0201/n0204 rows in
' sprSList, each row carrying its key record in the first cell's Tag. Double-clicking a row or
' pressing Enter on it passes that row to N0201Load. N0201Load reads the full n0201 record by key,
' fills the header labels, writes the n0204 totals into sprN0204 and then calls N0202ListLoad.
' FormLoadChk keeps month changes from reloading the list until the Load handler has run.
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDICARResult
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Stays False during construction, so setting dtpYm.Value in New does not run a query through
    ''' dtpYm_ValueChanged; the Load handler sets it to True.
    ''' </summary>
    Dim FormLoadChk As Boolean = False
    Public Sub New()
        InitializeComponent()
        dtpYm.Value = Now
        SpreadSetCursor(Me)
        ' Starts every grid empty, so nothing shows until a query fills it.
        sprSList.Sheets(0).RowCount = 0
        sprList.Sheets(0).RowCount = 0
        sprN0203.Sheets(0).RowCount = 0
        sprN0205.Sheets(0).RowCount = 0
        sprN0206.Sheets(0).RowCount = 0
    End Sub
    ''' <summary>
    ''' Disposes the form once it closes, so a closed instance cannot be shown again.
    ''' </summary>
    Private Sub frmEDICARResult_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub frmEDICARResult_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SpreadSetCursor(Me)
        ' Fills the list for the month set in New before FormLoadChk turns on month-change
        ' reloads.
        Call N0201ListLoad()
        Me.Text = "진료수가 심사결과 통보서 [ " & cUsrR.ID & " ]"

        FormLoadChk = True
    End Sub
    Private Sub N0201ListLoad()
        Dim n As Integer, sSql As String, dt As DataTable
        Dim nR As New n0201Record

        ' Clears the list first, so a month with no rows leaves the grid empty instead of showing
        ' the previous month.
        sprSList.Sheets(0).RowCount = 0

        sSql = " SELECT DISTINCT n0204_jabokiho, n0201_tdate, n0201_acnumber, n0201_cilyun, n0201_chungguno, n0201_schasu, n0201_version "
        sSql += ControlChars.NewLine & " FROM n0201, n0204 "
        sSql += ControlChars.NewLine & " WHERE n0201_schasu = n0204_schasu "
        sSql += ControlChars.NewLine & " AND n0201_acnumber = n0204_acnumber "
        sSql += ControlChars.NewLine & " AND n0201_cilyun = n0204_cilyun "
        ' Matches the month on the first six characters of n0201_tdate. For example, a picker
        ' value in January 2020 gives '202001', which matches a tdate of '20200116'.
        sSql += ControlChars.NewLine & " AND LEFT(n0201_tdate, 6) = '" & Format(dtpYm.Value, "yyyyMM") & "' "
        ' Rows whose n0204_jabokiho is '99' are kept out of the list.
        sSql += ControlChars.NewLine & " AND n0204_jabokiho <> '99' "
        sSql += ControlChars.NewLine & " ORDER BY n0204_jabokiho ASC, n0201_schasu, n0201_tdate ASC, n0201_acnumber ASC, n0201_cilyun ASC "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With sprSList.Sheets(0)
            ' Sizes the grid to the result before the loop. The row index n starts at zero because
            ' Integer locals default to 0.
            .RowCount = dt.Rows.Count

            For Each dr As DataRow In dt.Rows
                nR.jaboKiho = Trim(dr("n0204_jabokiho") & "")
                nR.tDate = Trim(dr("n0201_tdate") & "")
                nR.acNumber = Trim(dr("n0201_acnumber") & "")
                nR.cIlyun = Trim(dr("n0201_cilyun") & "")
                nR.ChungguNO = Trim(dr("n0201_chungguno") & "")
                nR.sChasu = Trim(dr("n0201_schasu") & "")
                nR.Version = Trim(dr("n0201_version") & "")

                ' The record stored in the Tag is what N0201Load reads back. The visible cells are
                ' for display only.
                .Cells(n, 0).Tag = nR
                ' The name lookup is skipped when the code is empty, which leaves that cell blank.
                If nR.jaboKiho <> "" Then .Cells(n, 0).Value = brNameSeek("09" & nR.jaboKiho)
                ' Turns an eight-digit date into display form, so 20200116 becomes "2020-01-16".
                .Cells(n, 1).Value = Format(myVal(nR.tDate), "0000-00-00")
                .Cells(n, 2).Value = nR.acNumber
                .Cells(n, 3).Value = nR.cIlyun
                .Cells(n, 4).Value = nR.ChungguNO
                .Cells(n, 5).Value = nR.sChasu
                .Cells(n, 6).Value = nR.jaboKiho
                n += 1
            Next
        End With

        dt = Nothing
    End Sub
    Private Sub dtpYm_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpYm.ValueChanged
        If FormLoadChk = True Then
            Call N0201ListLoad()
        End If
    End Sub
    Private Sub sprSList_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSList.CellDoubleClick
        ' Guards against a double-click on an empty grid, where no Tag can be read.
        If sprSList.Sheets(0).RowCount = 0 Then Exit Sub
        Call N0201Load(e.Row)
    End Sub
    Private Sub sprSList_KeyDown(sender As Object, e As KeyEventArgs) Handles sprSList.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If sprSList.Sheets(0).RowCount = 0 Then Exit Sub

        ' With the keyboard, the active row is the one that gets opened.
        Call N0201Load(sprSList.Sheets(0).ActiveRowIndex)
    End Sub
    Private Sub N0201Load(ByVal Row As Integer)
        Dim nR As New n0201Record
        ' The detail area is cleared before any lookup, so an early exit below leaves it blank
        ' instead of showing the previous notice.
        Call N0201Clear()

        With sprSList.Sheets(0)
            ' If the Tag is missing or is another type, nR keeps its fresh default values, and the
            ' key check below exits.
            If TypeOf .Cells(Row, 0).Tag Is n0201Record Then
                nR = CType(.Cells(Row, 0).Tag, n0201Record)
            End If
        End With

        ' Any missing key part stops the load. In VB string comparison an unset (Nothing) field
        ' also equals "".
        If nR.jaboKiho = "" Or nR.sChasu = "" Or nR.acNumber = "" Or nR.cIlyun = "" Then Exit Sub

        ' nR is passed ByRef, so on success it is overwritten with the full row read from n0201.
        If Not n0201ReadFromKey(nR.jaboKiho, nR.sChasu, nR.acNumber, nR.cIlyun, nR) Then
            Exit Sub
        Else
            lblJaboKiho.Text = nR.jaboKiho & " " & brNameSeek("09" & nR.jaboKiho)
            lblSeosik.Text = nR.Seosik
            lblVersion.Text = nR.Version
            lblYoyangKiho.Text = nR.Yoyangkiho
            lblSChasu.Text = nR.sChasu
            lblTYmd.Text = Format(myVal(nR.tDate), "0000-00-00")
            lblBoGubun.Text = nR.boGubun
            lblMcNumber.Text = nR.mcNumber
            lblAcNumber.Text = nR.acNumber
            lblChungguNO.Text = nR.ChungguNO
            lblChilyun.Text = nR.cIlyun
            lblSendName.Text = nR.sendName
            lblBuseo.Text = nR.Buseo
            lblDamdang.Text = nR.Damdang
            lblTel.Text = nR.Tel
            ' The period field holds two dates run together. For example, 2019120120191231 is
            ' shown as "2019-12-01 ~ 2019-12-31".
            lblGigan.Text = Format(myVal(nR.Gigan), "0000-00-00 ~ 0000-00-00")
            txtChamgo.Text = nR.Chamgo
            lblSaup.Text = nR.Saup
            lblChasu.Text = nR.Chasu
            lblWeek.Text = dbWeekSeek(nR.dbWeek)
            lblWeibgu.Text = WeibguSeek(nR.Weibgu, nR.Hanbang)
            '2020.01.16
            Call n0204Load(nR)
            ' The n0204 totals are written first, then N0202ListLoad is called with the same
            ' record.
            Call N0202ListLoad(nR)
        End If
    End Sub
    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal. For
    ''' example, O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Shared and Friend, so other code can call it without a form instance. It returns False and
    ''' leaves nR untouched when no row matches. When several rows match, only the first one is
    ''' used.
    ''' </summary>
    Friend Shared Function n0201ReadFromKey(ByVal jaboKiho As String, ByVal sChasu As String, ByVal acNumber As String, ByVal cIlyun As String, ByRef nR As n0201Record) As Boolean
        Dim sSql As String, dt As DataTable

        sSql = " SELECT * FROM n0201 "
        ' The WHERE clause filters only on schasu, acnumber and cilyun. The jaboKiho argument is
        ' never queried and is copied into nR as given.
        sSql += ControlChars.NewLine & "WHERE n0201_schasu = '" & SqlText(sChasu) & "' "
        sSql += ControlChars.NewLine & "AND n0201_acnumber = '" & SqlText(acNumber) & "' "
        sSql += ControlChars.NewLine & "AND n0201_cilyun = '" & SqlText(cIlyun) & "' "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            dt = Nothing
            n0201ReadFromKey = False
        Else
            With dt.Rows(0)
                nR.Version = Trim(.Item("n0201_version") & "")
                nR.jaboKiho = jaboKiho
                nR.sChasu = Trim(.Item("n0201_schasu") & "")
                nR.Seosik = Trim(.Item("n0201_seosik") & "")
                nR.tDate = Trim(.Item("n0201_tdate") & "")
                nR.Yoyangkiho = Trim(.Item("n0201_yoyangkiho") & "")
                nR.acNumber = Trim(.Item("n0201_acnumber") & "")
                nR.mcNumber = Trim(.Item("n0201_mcnumber") & "")
                nR.cIlyun = Trim(.Item("n0201_cilyun") & "")
                nR.ChungguNO = Trim(.Item("n0201_chungguno") & "")
                nR.Gigan = Trim(.Item("n0201_gigan") & "")
                nR.boGubun = Trim(.Item("n0201_bogubun") & "")
                nR.sendName = Trim(.Item("n0201_sendname") & "")
                nR.Buseo = Trim(.Item("n0201_buseo") & "")
                nR.Damdang = Trim(.Item("n0201_damdang") & "")
                nR.Tel = Trim(.Item("n0201_tel") & "")
                nR.Chamgo = Trim(.Item("n0201_chamgo") & "")
            End With
            ' Passes nR.ChungguNO together with the Saup, Weibgu, Hanbang, dbWeek and Chasu fields
            ' that N0201Load later shows through lblSaup, lblWeibgu, lblWeek and lblChasu.
            Call ChasuSeek(nR.ChungguNO, nR.Saup, nR.Weibgu, nR.Hanbang, nR.dbWeek, "", nR.Chasu, "", "")

            dt.Dispose()
            dt = Nothing
            n0201ReadFromKey = True
        End If
    End Function
    ''' <summary>
    ''' Looks up the n0204 row for the full key, including jaboKiho. When there is no row, it
    ''' returns without changing the grid.
    ''' </summary>
    Private Sub n0204Load(ByVal nR As n0201Record)
        Dim sSql As String, dt As DataTable
        sSql = " SELECT n0204_cgunsu, n0204_bgunsu, n0204_jgunsu, n0204_cdrugmargin, n0204_cchongkumak, n0204_cbonkumak, " &
               " n0204_cchungkumak, n0204_bchongkumak, n0204_bbonkumak, n0204_bchungkumak, n0204_sgunsu, n0204_ssutakkumak, " &
               " n0204_sdrugmargin, n0204_schongkumak, n0204_sbonkumak, n0204_simsakumak, n0204_jdrugmargin, n0204_jchongkumak," &
               " n0204_jbonkumak, n0204_jchungkumak FROM n0204 "
        sSql += ControlChars.NewLine & "WHERE n0204_jabokiho = '" & SqlText(nR.jaboKiho) & "' "
        sSql += ControlChars.NewLine & "AND n0204_schasu = '" & SqlText(nR.sChasu) & "' "
        sSql += ControlChars.NewLine & "AND n0204_acnumber = '" & SqlText(nR.acNumber) & "' "
        sSql += ControlChars.NewLine & "AND n0204_cilyun = '" & SqlText(nR.cIlyun) & "' "
        dt = My_SELECT(myCon, sSql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Dim dr As DataRow = dt.Rows(0)
        ' The three counts are read as Integers because they feed the percentage figures below.
        Dim Cgunsu As Integer = dr("n0204_cgunsu")
        Dim Bgunsu As Integer = dr("n0204_bgunsu")
        Dim Jgunsu As Integer = dr("n0204_jgunsu")

        With sprN0204.Sheets(0)
            ' The "#,###" pattern adds thousands separators, so 12345 shows as 12,345. A zero
            ' shows as an empty string.
            .Cells(0, 1).Value = Format(Cgunsu, "#,###")
            .Cells(2, 1).Value = Format(dr("n0204_cdrugmargin"), "#,###")
            .Cells(3, 1).Value = Format(dr("n0204_cchongkumak"), "#,###")
            .Cells(4, 1).Value = Format(dr("n0204_cbonkumak"), "#,###")
            .Cells(5, 1).Value = Format(dr("n0204_cchungkumak"), "#,###")

            ' Shows the count with its share of Cgunsu. For example, 25 of 200 gives 12.5, which
            ' CInt rounds half-to-even to 12, so the cell shows "25(12%)". A zero Cgunsu shows 0%
            ' and avoids division by zero.
            .Cells(8, 1).Value = Format(Bgunsu, "#,###") & "(" & If(Cgunsu = 0, 0, CInt(Bgunsu / Cgunsu * 100)) & "%)"
            .Cells(9, 1).Value = Format(dr("n0204_bchongkumak"), "#,###")
            .Cells(10, 1).Value = Format(dr("n0204_bbonkumak"), "#,###")
            .Cells(11, 1).Value = Format(dr("n0204_bchungkumak"), "#,###")
            .Cells(0, 3).Value = Format(dr("n0204_sgunsu"), "#,###")
            .Cells(1, 3).Value = Format(dr("n0204_ssutakkumak"), "#,###")
            .Cells(2, 3).Value = Format(dr("n0204_sdrugmargin"), "#,###")
            .Cells(3, 3).Value = Format(dr("n0204_schongkumak"), "#,###")
            .Cells(4, 3).Value = Format(dr("n0204_sbonkumak"), "#,###")
            .Cells(5, 3).Value = Format(dr("n0204_simsakumak"), "#,###")
            .Cells(6, 3).Value = Format(dr("n0204_jdrugmargin"), "#,###")

            ' Uses the same share calculation as above, here for Jgunsu against Cgunsu.
            .Cells(8, 3).Value = Format(Jgunsu, "#,###") & "(" & If(Cgunsu = 0, 0, CInt(Jgunsu / Cgunsu * 100)) & "%)"
            .Cells(9, 3).Value = Format(dr("n0204_jchongkumak"), "#,###")
            .Cells(10, 3).Value = Format(dr("n0204_jbonkumak"), "#,###")
            .Cells(11, 3).Value = Format(dr("n0204_jchungkumak"), "#,###")
        End With

        dt.Dispose()
        dt = Nothing
    End Sub

End Class
