' Shows the additional review-result notices for outpatient prescription drug costs, read from
' tables f0801, f0802 and f0803 for a chosen month. Loading the form or changing the month in
' dtpYm lists the matching f0802 rows in sprJungsanList, and each row is tagged with an F080Record
' that holds its key columns. Double-clicking a row clears every panel, then fills the header
' labels from f0801, the staff labels and amount grid from f0802, and sprList from f0803, all
' using that key. Clear and nClear reset the two panel groups, and callers run both before each
' reload.
Imports FarPoint.Win.Spread
Imports cspModCommon
Imports cspModComSpread

Partial Public Class frmEDISutakAddSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Stays False until Load has run its own first list load, so ValueChanged events fired
    ''' earlier, such as the one from setting dtpYm.Value in the constructor, do not query the
    ''' database.
    ''' </summary>
    Private FormLoadChk As Boolean = False

    Sub New()
        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        dtpYm.Value = Date.Now
        tabF080.SelectedTabIndex = 0
        spr.ActiveSheetIndex = 0
        ' Column 0 of sprList only carries the F080Record in its Tag, so it is hidden from the
        ' user.
        sprList.Sheets(0).Columns(0).Visible = False
    End Sub


    Private Sub frmEDISutakAddSimsa_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub


    Private Sub frmEDISutakAddSimsa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modComSpread.SpreadSetCursor(Me)

        ' Runs before FormLoadChk is set, so on startup the list is loaded once, here, and not
        ' also through dtpYm_ValueChanged.
        JupsuListLoad()

        Me.Text = "원외처방 약제비 심사결과(추가) 통보서 [ " & cUsrR.ID & " ]"

        FormLoadChk = True
    End Sub


    ''' <summary>
    ''' Rebuilds the receipt list for the month in dtpYm and empties both detail panels first, so no
    ''' details from an earlier selection stay on screen.
    ''' </summary>
    Private Sub JupsuListLoad()
        Dim sSql As String, rds As DataTable, i As Integer

        Dim fR As New F080Record
        Clear() : nClear()

        sprJungsanList.Sheets(0).RowCount = 0

        sSql = " SELECT f0802_jchasu, f0802_tymd, f0802_jupsuno, f0802_chilyun, f0802_yeonno, f0802_chungguno FROM f0802 "
        ' Format yields six digits, year then month, and these are compared with the first six
        ' characters of the stored tymd, so every day of that month matches.
        sSql += " WHERE LEFT(f0802_tymd, 6) = '" & Format(dtpYm.Value, "yyyyMM") & "' "
        sSql += " ORDER BY f0802_tymd ASC, f0802_jupsuno ASC "

        rds = My_SELECT(myCon, sSql, WSREC.DBDir)
        ' When the month has no rows, the list keeps the zero row count set above and the detail
        ' panels stay empty.
        If rds.Rows.Count = 0 Then
            rds = Nothing
            Exit Sub
        End If
        With sprJungsanList.Sheets(0)
            .RowCount = rds.Rows.Count
            For Each dr As DataRow In rds.Rows
                fR.JChasu = Trim(dr("f0802_jchasu") & "")
                fR.TYmd = Trim(dr("f0802_tymd") & "")
                fR.JupsuNo = Trim(dr("f0802_jupsuno") & "")
                fR.Chilyun = Trim(dr("f0802_chilyun") & "")
                fR.YeonNO = Trim(dr("f0802_yeonno") & "")
                fR.ChungguNO = Trim(dr("f0802_chungguno") & "")

                ' The Tag keeps the full key, and the double-click handler reads it back from
                ' column 0, so these columns must stay in step with that handler.
                .Cells(i, 0).Tag = fR
                ' tymd is stored as eight digits and is shown with dashes, for example 12345678
                ' becomes "1234-56-78".
                .Cells(i, 0).Value = Format(myVal(fR.TYmd), "0000-00-00")
                .Cells(i, 1).Value = fR.JupsuNo
                .Cells(i, 2).Value = fR.Chilyun
                .Cells(i, 3).Value = fR.YeonNO
                .Cells(i, 4).Value = fR.ChungguNO
                .Cells(i, 5).Value = fR.JChasu

                i += 1
            Next
        End With
        rds = Nothing
    End Sub


    Private Sub dtpYm_ValueChanged(sender As Object, e As EventArgs) Handles dtpYm.ValueChanged
        ' Skips events raised before Load has finished.
        If FormLoadChk = False Then Exit Sub
        JupsuListLoad()
    End Sub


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
        lblDamdangBuseo.Text = ""
        lblDamdangJo.Text = ""
        lblDamdangJa.Text = ""
        lblDamdangNumber.Text = ""
        lblWorkName.Text = ""
        lblDamdangTel.Text = ""
        txtChamgo.Text = ""
        sprList.Sheets(0).RowCount = 0

        ' Empties rows 0 to 8 of column 1, which are the nine amount cells that F0802Display
        ' fills.
        sprF0802.Sheets(0).ClearRange(0, 1, 9, 1, True)
    End Sub


    Private Sub nClear()
        lblJilyun.Text = ""
        lblMilyun.Text = ""
        lblSuname.Text = ""
        lblSaupKiho.Text = ""
        lblJungno.Text = ""
        lblJongbl.Text = ""
        txtBigo.Text = ""

        ' Returns to the first tab so a new selection always opens on the same page.
        tabF080.SelectedTabIndex = 0
        ' Clears rows 0 to 6 of column 1.
        sprF0803.Sheets(0).ClearRange(0, 1, 7, 1, True)

        spr.Sheets(0).RowCount = 0
        spr.Sheets(1).RowCount = 0
    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Clear() : nClear()
    End Sub


    Private Sub sprJungsanList_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles sprJungsanList.CellDoubleClick
        Dim fR As New F080Record

        With sprJungsanList.Sheets(0)
            ' Guards against a double-click on an empty list, where the active row does not exist.
            If .RowCount = 0 Then Exit Sub
            If TypeOf .Cells(.ActiveRowIndex, 0).Tag Is F080Record Then
                fR = .Cells(.ActiveRowIndex, 0).Tag
            End If
            ' A row without a Tag record, or with a blank receipt number, leaves the current
            ' display unchanged.
            If fR.JupsuNo = "" Then Exit Sub
        End With

        ' All three loaders below take the same key, and each one can exit early with no rows, so
        ' clearing first keeps data from different notices from mixing.
        Clear() : nClear()
        F0801Display(fR)
        F0802Display(fR)
        IlyunListLoad(fR)
    End Sub


    ''' <summary>
    ''' Fills the notice header from the first f0801 row that matches four key parts; the serial
    ''' number in YeonNO is not part of this match.
    ''' </summary>
    Private Sub F0801Display(ByVal fR As F080Record)
        Dim sSql As String

        sSql = " SELECT * FROM f0801 "
        sSql += " WHERE f0801_jchasu = '" & SqlStr(fR.JChasu) & "' "
        sSql += " AND f0801_tymd = '" & SqlStr(fR.TYmd) & "' "
        sSql += " AND f0801_jupsuno = '" & SqlStr(fR.JupsuNo) & "' "
        sSql += " AND f0801_chilyun = '" & SqlStr(fR.Chilyun) & "' "

        Dim rds As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        If rds.Rows.Count = 0 Then
            rds = Nothing
            Exit Sub
        End If
        With rds.Rows(0)
            lblSeosik.Text = Trim(.Item("f0801_seosik") & "")
            lblVersion.Text = Trim(.Item("f0801_version") & "")
            lblYoyangKiho.Text = Trim(.Item("f0801_yoyangkiho") & "")
            lblSimsaChasu.Text = Trim(.Item("f0801_simsachasu") & "")
            lblChungguNO.Text = Trim(.Item("f0801_chungguno") & "")
            ' Branch codes "00" to "07" map to branch names; any other code leaves the label
            ' blank, as Clear left it.
            Select Case Trim(.Item("f0801_jiwoncode") & "")
                Case "00"
                    lblJiwoncode.Text = "본원"
                Case "01"
                    lblJiwoncode.Text = "서울지원"
                Case "02"
                    lblJiwoncode.Text = "부산지원"
                Case "03"
                    lblJiwoncode.Text = "대구지원"
                Case "04"
                    lblJiwoncode.Text = "광주지원"
                Case "05"
                    lblJiwoncode.Text = "대전지원"
                Case "06"
                    lblJiwoncode.Text = "수원지원"
                Case "07"
                    lblJiwoncode.Text = "창원지원"
            End Select
            lblMcNumber.Text = Trim(.Item("f0801_mcnumber") & "")
            lblJupsuNO.Text = fR.JupsuNo
            lblChilyun.Text = fR.Chilyun
            lblTYmd.Text = Format(myVal(fR.TYmd), "0000-00-00")

            ' Codes "0" to "6" name monthly or weekly claims; any other value, blank included, is
            ' shown as a combined monthly claim.
            Select Case Trim(.Item("f0801_chungdanwi") & "")
                Case "0"
                    lblChungDanwi.Text = "월단위청구"
                Case "1"
                    lblChungDanwi.Text = "1주차청구"
                Case "2"
                    lblChungDanwi.Text = "2주차청구"
                Case "3"
                    lblChungDanwi.Text = "3주차청구"
                Case "4"
                    lblChungDanwi.Text = "4주차청구"
                Case "5"
                    lblChungDanwi.Text = "5주차청구"
                Case "6"
                    lblChungDanwi.Text = "6주차청구"
                Case Else
                    lblChungDanwi.Text = "월통합청구"
            End Select

            lblJChasu.Text = fR.JChasu
            lblYeonNO.Text = fR.YeonNO

            ' Only "4", "5" and "9" have names; other values leave the label blank.
            Select Case Trim(.Item("f0801_bogubun") & "")
                Case "4"
                    lblBoGubun.Text = "보험"
                Case "5"
                    lblBoGubun.Text = "급여"
                Case "9"
                    lblBoGubun.Text = "보훈"
            End Select

        End With
        rds = Nothing
    End Sub


    ''' <summary>
    ''' Loads the staff labels, notes and nine amount cells from the f0802 row that matches all five
    ''' key parts.
    ''' </summary>
    Private Sub F0802Display(ByVal fR As F080Record)
        Dim sSql As String = ""

        sSql = " SELECT * FROM f0802 "
        sSql += " WHERE f0802_jchasu = '" & SqlStr(fR.JChasu) & "' "
        sSql += " AND f0802_tymd = '" & SqlStr(fR.TYmd) & "' "
        sSql += " AND f0802_jupsuno = '" & SqlStr(fR.JupsuNo) & "' "
        sSql += " AND f0802_chilyun = '" & SqlStr(fR.Chilyun) & "' "
        sSql += " AND f0802_yeonno = '" & SqlStr(fR.YeonNO) & "' "

        Dim rds As DataTable = My_SELECT(myCon, sSql, WSREC.DBDir)
        If rds.Rows.Count = 0 Then
            rds = Nothing
            Exit Sub
        End If
        ' The DataRow stays usable after the table variable is released, because dr still
        ' references it.
        Dim dr As DataRow = rds.Rows(0)
        rds = Nothing
        sSql = " "
        lblDamdangBuseo.Text = Trim(dr("f0802_damdangbuseo") & "")
        lblDamdangJo.Text = Trim(dr("f0802_damdangjo") & "")
        lblDamdangJa.Text = Trim(dr("f0802_damdangja") & "")
        lblDamdangNumber.Text = Trim(dr("f0802_damdangnumber") & "")
        lblWorkName.Text = Trim(dr("f0802_workname") & "")
        lblDamdangTel.Text = Trim(dr("f0802_damdangtel") & "")
        txtChamgo.Text = Trim(dr("f0802_chamgo") & "")

        With sprF0802.Sheets(0)
            ' "#,###" inserts thousand separators, for example 1234567 becomes "1,234,567", and a
            ' zero amount shows as an empty cell.
            .Cells(0, 1).Value = Format(dr("f0802_whankumak"), "#,###")
            .Cells(1, 1).Value = Format(dr("f0802_whankumak2"), "#,###")
            .Cells(2, 1).Value = Format(dr("f0802_bhbonminus"), "#,###")
            .Cells(3, 1).Value = Format(dr("f0802_alladdkumak"), "#,###")
            .Cells(4, 1).Value = Format(dr("f0802_addkumak"), "#,###")
            .Cells(5, 1).Value = Format(dr("f0802_chungkumak"), "#,###")
            .Cells(6, 1).Value = Format(dr("f0802_bchung"), "#,###")
            .Cells(7, 1).Value = Format(dr("f0802_simsakumak"), "#,###")
            .Cells(8, 1).Value = Format(dr("f0802_gunsu"), "#,###,###")
        End With
    End Sub


    ''' <summary>
    ''' Lists the f0803 items for the five-part key, ordered by jilyun and then milyun, and tags
    ''' each row with fR after setting its three item fields.
    ''' </summary>
    Private Sub IlyunListLoad(ByVal fR As F080Record)
        Dim sSql As String = "", rds As DataTable, i As Integer

        sSql = " SELECT f0803_jilyun, f0803_milyun, f0803_suname FROM f0803 "
        sSql += " WHERE f0803_jchasu = '" & SqlStr(fR.JChasu) & "' "
        sSql += " AND f0803_tymd = '" & SqlStr(fR.TYmd) & "' "
        sSql += " AND f0803_jupsuno = '" & SqlStr(fR.JupsuNo) & "' "
        sSql += " AND f0803_chilyun = '" & SqlStr(fR.Chilyun) & "' "
        sSql += " AND f0803_yeonno = '" & SqlStr(fR.YeonNO) & "' "
        sSql += " ORDER BY f0803_jilyun ASC, f0803_milyun ASC "

        rds = My_SELECT(myCon, sSql, WSREC.DBDir)
        If rds.Rows.Count = 0 Then
            rds = Nothing
            Exit Sub
        End If

        With sprList.Sheets(0)
            ' The row count is set once before filling, and i walks from 0 in step with the
            ' DataRow order.
            .RowCount = rds.Rows.Count
            For Each dr As DataRow In rds.Rows
                fR.jIlyun = Trim(dr("f0803_jilyun") & "")
                fR.mIlyun = Trim(dr("f0803_milyun") & "")
                fR.Suname = Trim(dr("f0803_suname") & "")

                ' The hidden column 0 keeps the record for each row, together with the item fields
                ' set just above.
                .Cells(i, 0).Tag = fR
                .Cells(i, 1).Value = fR.jIlyun
                .Cells(i, 2).Value = fR.mIlyun
                .Cells(i, 3).Value = fR.Suname
                .Cells(i, 4).Value = fR.JChasu
                .Cells(i, 5).Value = Format(myVal(fR.TYmd), "0000-00-00")
                .Cells(i, 6).Value = fR.JupsuNo
                .Cells(i, 7).Value = fR.Chilyun
                .Cells(i, 8).Value = fR.YeonNO

                i += 1
            Next
        End With
        rds = Nothing
    End Sub


    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, and appending ""
    ''' turns Nothing into an empty string before Replace is called.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return (sValue & "").Replace("'", "''")
    End Function


End Class
