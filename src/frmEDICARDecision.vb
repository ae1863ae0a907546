Option Explicit On

Imports System.Windows.Forms
''' <summary>
''' This screen lists a month's decision notices from n1301 and shows the chosen notice's n1302
''' details and n1303 adjustments.
''' </summary>
Public Class frmEDICARDecision
    Inherits DevComponents.DotNetBar.OfficeForm
    Public Seosik As String
    Public SeosikName As String
    Dim formLoad As Boolean = False
    ' Printer chosen under 설정, handed to the print screen.
    Dim prName As String = ""

    Private Sub button_Click(sender As Object, e As EventArgs) Handles btnCancel.Click, btnPrint.Click
        ' The sender is matched by its Name, late-bound.
        Select Case sender.name
            Case btnCancel.Name '취소
                N130Clear()
            Case btnPrint.Name '출력
                CAREDIPrint()
        End Select
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    Private Sub CAREDIPrint()
        Dim sJaboKiho As String
        Dim sJaboMyung As String
        Dim sJChasu As String
        Dim sYoyangkiho As String
        Dim StDate As String
        Dim AcNumber As String
        Dim sChunggu As String
        Dim cIlyun As String

        ' The first two characters are taken as the insurer code and the rest, trimmed, as its
        ' name, so "AB xyz" gives "AB" and "xyz".
        sJaboKiho = Microsoft.VisualBasic.Left(lblJaboKiho.Text, 2)
        sJaboMyung = Trim(Mid(lblJaboKiho.Text, 3))
        sJChasu = Trim(lblJChasu.Text)
        sYoyangkiho = Trim(lblYoyangKiho.Text)
        ' Hyphens are stripped, so "yyyy-MM-dd" becomes "yyyyMMdd" for the print form.
        StDate = Replace(Trim(lblTDate.Text), "-", "")
        AcNumber = Trim(lblAcNumber.Text)
        sChunggu = Trim(lblChungguNO.Text)
        cIlyun = Trim(lblCIlyun.Text)
        ' These fields are filled only after a row has been loaded, so an empty screen is refused
        ' before the preview opens.
        If Trim(sJChasu) = "" Or Trim(AcNumber) = "" Or Trim(sJaboKiho) = "" Or Trim(cIlyun) = "" Then
            Msg("조회된 " & SeosikName & "이(가) 없습니다.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
        End If
        ' Only one print preview may be open at a time, checked by the form name.
        If FormActing("frmEDICARDecisionPrint") = True Then
            Msg(SeosikName & " 출력은 이미 사용 중입니다.!!", MessageBoxButtons.OK, 1, "") : Exit Sub
        Else
            Dim frmEP As New frmEDICARDecisionPrint
            frmEP.Seosik = Seosik
            frmEP.SeosikName = SeosikName
            frmEP.jaboKiho = sJaboKiho
            frmEP.jaboKihoName = sJaboMyung
            frmEP.jChasu = sJChasu
            frmEP.Yoyangkiho = sYoyangkiho
            frmEP.tDate = StDate
            frmEP.acNumber = AcNumber
            frmEP.ChungguNO = sChunggu
            frmEP.cIlyun = cIlyun
            frmEP.prName = prName
            frmEP.StartPosition = FormStartPosition.CenterParent
            ' Every property is assigned before firstSetting runs and before Show.
            frmEP.Mainform = Me
            frmEP.firstSetting()
            frmEP.Show()
        End If
        Exit Sub
    End Sub
    Private Sub btnprinterset_Click(sender As Object, e As EventArgs) Handles btnPrinterSet.Click
        Dim printDlg As New Windows.Forms.PrintDialog
        If printDlg.ShowDialog() = DialogResult.OK Then prName = printDlg.PrinterSettings.PrinterName
    End Sub
    Private Sub frmEDICARDecision_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
        Dim stitle = ""
        ' Seosik is matched in upper case. Any other value leaves the title blank and SeosikName
        ' as it was set by the caller.
        Select Case UCase(Seosik)
            Case "N130"
                SeosikName = "이의제기 결과통보서 "
                stitle = "이의제기 결과통보서 " : GoTo FormEndCome
            Case "N150"
                SeosikName = "정산심사 결과통보서"
                stitle = "정산심사 결과통보서" : GoTo FormEndCome
        End Select

FormEndCome:
        Me.Text = stitle & " [ " & cUsrR.ID & " ]"
        ' The claim number column stays filled but hidden.
        sprJList.Sheets(0).Columns(4).Visible = False
        dtpYm.Text = Format(Today, "yyyy-MM")
        ' The flag is set before the first list load, so CloseUp reloads only once the form is
        ' ready.
        formLoad = True
        N1301ListLoad()
    End Sub
    Private Sub N1301ListLoad()
        Dim Query As String
        Dim Yymm As String
        Dim dt As DataTable = Nothing
        Dim rowData As n1301Record = Nothing
        Dim ListCount As Integer
        '
        Yymm = Format(dtpYm.Value, "yyyyMM")
        ' Details and adjustments are cleared first, so nothing from the previous month remains
        ' when the new month returns no rows.
        N130Clear()

        Dim sheet As FarPoint.Win.Spread.SheetView = sprJList.Sheets(0)
        sheet.ClearRange(0, 0, sheet.RowCount, sheet.ColumnCount, True) ' 스프레드 Clear
        sheet.RowCount = 0
        sheet = Nothing
        ' The insurer name is looked up in br under '09' joined to the insurer code. It falls back
        ' to '미등록' when no row matches, so the first column is never NULL.
        Query = " SELECT ifnull( (select br_myung from br where br_code = concat('09', n1301_jabokiho)), '미등록') as jabomyung, "
        Query = Query & " date_format( n1301_tdate, '%Y-%m-%d'), n1301_acnumber, n1301_cilyun, n1301_chungguno, n1301_jchasu, n1301_jabokiho,"
        Query = Query & " n1301_version, n1301_seosik, n1301_tdate, n1301_yoyangkiho, n1301_yoyangname, n1301_schasu, n1301_bogubun, n1301_tname, n1301_chamgo "
        Query = Query & "  FROM n1301 "
        ' Rows whose tdate starts with the six characters yyyyMM belong to the chosen month.
        Query = Query & vbCrLf & " WHERE LEFT(n1301_tdate, 6) = '" & SqlText(Yymm) & "' "
        Query = Query & vbCrLf & " AND n1301_seosik = '" & SqlText(Seosik) & "' "
        Query = Query & vbCrLf & " ORDER BY n1301_tdate ASC, n1301_acnumber ASC "
        dt = My_SELECT(myCon, Query, "")

        ' An empty result leaves the list at zero rows.
        If dt.Rows.Count = 0 Then
            dt = Nothing : Exit Sub
        End If
        ListCount = 0
        Dim sheetData As FarPoint.Win.Spread.SheetView = sprJList.Sheets(0)
        sheetData.RowCount = dt.Rows.Count
        For Each dr As DataRow In dt.Rows
            rowData = n1301ReadFromRs(dr)
            sheetData.Cells(ListCount, 0).Text = rowData.jaboMyung
            sheetData.Cells(ListCount, 1).Text = Dtrim(rowData.tDate)
            sheetData.Cells(ListCount, 2).Text = rowData.acNumber
            sheetData.Cells(ListCount, 3).Text = rowData.cIlyun
            sheetData.Cells(ListCount, 4).Text = rowData.ChungguNO
            sheetData.Cells(ListCount, 5).Text = rowData.jChasu
            sheetData.Cells(ListCount, 6).Text = rowData.jaboKiho
            ' The row Tag keeps the whole record, because N1301Load reads the detail fields from
            ' it. The grid shows only seven of them.
            sheetData.Rows(ListCount).Tag = rowData
            ListCount = ListCount + 1
        Next
        sheetData = Nothing
        dt = Nothing
    End Sub
    ''' <summary>
    ''' &amp; "" turns DBNull into an empty string before Trim.
    ''' </summary>
    Public Function n1301ReadFromRs(dR As DataRow) As n1301Record
        With n1301ReadFromRs
            .Version = Trim(dR("n1301_version") & "")
            .jaboKiho = Trim(dR("n1301_jabokiho") & "")
            .jaboMyung = Trim(dR("jabomyung") & "")
            .jChasu = Trim(dR("n1301_jchasu") & "")
            .tDate = Trim(dR("n1301_tdate") & "")
            .Seosik = Trim(dR("n1301_seosik") & "")
            .acNumber = Trim(dR("n1301_acnumber") & "")
            .cIlyun = Trim(dR("n1301_cilyun") & "")
            .Yoyangkiho = Trim(dR("n1301_yoyangkiho") & "")
            .YoyangName = Trim(dR("n1301_yoyangname") & "")
            .sChasu = Trim(dR("n1301_schasu") & "")
            .ChungguNO = Trim(dR("n1301_chungguno") & "")
            .boGubun = Trim(dR("n1301_bogubun") & "")
            .tName = Trim(dR("n1301_tname") & "")
            .Chamgo = Trim(dR("n1301_chamgo") & "")
        End With
    End Function
    ''' <summary>
    ''' The three amount columns must be non-null. CDbl on a DBNull raises InvalidCastException,
    ''' while the text fields are guarded with &amp; "".
    ''' </summary>
    Public Function n1302ReadFromRs(dR As DataRow) As n1302Record
        With n1302ReadFromRs
            .jaboKiho = Trim(dR("n1302_jabokiho") & "")
            .jChasu = Trim(dR("n1302_jchasu") & "")
            .tDate = Trim(dR("n1302_tdate") & "")
            .Seosik = Trim(dR("n1302_seosik") & "")
            .acNumber = Trim(dR("n1302_acnumber") & "")
            .cIlyun = Trim(dR("n1302_cilyun") & "")
            .jsNumber = Trim(dR("n1302_jsnumber") & "")
            .docNumber = Trim(dR("n1302_docnumber") & "")
            .docEDate = Trim(dR("n1302_docedate") & "")
            .Buseo = Trim(dR("n1302_buseo") & "")
            .Damdang = Trim(dR("n1302_damdang") & "")
            .Tel = Trim(dR("n1302_tel") & "")
            .jChongKumak = CDbl(dR("n1302_jchongkumak"))
            .jBonKumak = CDbl(dR("n1302_jbonkumak"))
            .jchaKumak = CDbl(dR("n1302_jchakumak"))
            .Reason = Trim(dR("n1302_reason") & "")
            .Bigo = Trim(dR("n1302_bigo") & "")
        End With
    End Function
    Private Sub dtpYm_ValueChanged(sender As Object, e As EventArgs) Handles dtpYm.ValueChanged
    End Sub
    ''' <summary>
    ''' Only closing the drop-down reloads the list. ValueChanged does nothing, so a month typed
    ''' with the keyboard is not queried.
    ''' </summary>
    Private Sub dtpYm_CloseUp(sender As Object, e As EventArgs) Handles dtpYm.CloseUp
        If formLoad Then N1301ListLoad()
    End Sub
    Structure n1301Record
        Dim Version As String          ' 버전
        Dim jaboKiho As String          ' 자보기호
        Dim jaboMyung As String
        Dim jChasu As String        ' 청구차수
        Dim tDate As String             ' 통보일자
        Dim Seosik As String            ' 서식번호
        Dim acNumber As String           ' 접수번호
        Dim cIlyun As String             ' 청일련
        Dim Yoyangkiho As String            ' 요양기관기호
        Dim YoyangName As String        ' 요양기관명
        Dim sChasu As String           ' 심사차값
        Dim ChungguNO As String        ' 청구번호
        Dim boGubun As String          ' 보험종별
        Dim tName As String            ' 통보자명
        Dim Chamgo As String          ' 참조란

        Dim Saup As String             ' 사업자
        Dim Weibgu As String           ' 위변구분
        Dim Chasu As String            ' 차수
        Dim dbWeek As String           ' 종외자격자요류
        Dim Hanbang As String

    End Structure

    Public Structure n1302Record                         ' 자보 이의제기 결과통보서(심사조정세션)
        Dim jaboKiho As String          ' 자보기호
        Dim jChasu As String            ' 심사차수
        Dim tDate As String             ' 통보일자
        Dim Seosik As String            ' 서식번호
        Dim acNumber As String          ' 접수번호
        Dim cIlyun As String            ' 청일련
        Dim jsNumber As String          ' 심사조정차수

        Dim docNumber As String         ' 문서번호
        Dim docEDate As String          ' 문서완료일자
        Dim Buseo As String             ' 담답부서
        Dim Damdang As String           ' 담당자
        Dim Tel As String               ' 전화번호
        Dim jChongKumak As Double       ' 진료비총액
        Dim jBonKumak As Double         ' 본인부담금액
        Dim jchaKumak As Double         ' 금액차
        Dim Reason As String            ' 사유
        Dim Bigo As String             ' 참조란
    End Structure
    Friend Structure n1303Record                         ' 심사조정 세션
        Dim jaboKiho As String          ' 자보기호
        Dim jChasu As String            ' 심사차수
        Dim tDate As String             ' 통보일자
        Dim Seosik As String            ' 서식번호
        Dim acNumber As String          ' 접수번호
        Dim cIlyun As String            ' 청일련
        Dim jsNumber As String          ' 심사조정차수

        Dim mIlyun As String            ' 명일련
        Dim acceptNO As String          ' 접수번호
        Dim Suname As String            ' 수진자명
        Dim jChongKumak As Double       ' 진료비총액
        Dim jBonKumak As Double         ' 본인부담금액
        Dim jchaKumak As Double         ' 금액차
        Dim jKumak1 As Double         ' 결정액 1항
        Dim jKumak2 As Double         ' 결정액 2항
        Dim Reason As String            ' 사유
    End Structure
    Private Sub N130Clear()
        lblJaboKiho.Text = "" : lblSeosik.Text = "" : lblVersion.Text = "" : lblYoyangKiho.Text = ""
        lblYoyangName.Text = "" : lblSaup.Text = "" : lblChasu.Text = "" : lblTDate.Text = ""
        lblJChasu.Text = "" : lblAcNumber.Text = "" : lblCIlyun.Text = "" : lblTName.Text = ""
        lblBoGubun.Text = "" : lblSChasu.Text = "" : lblChungguNO.Text = "" : txtChamgo.Text = ""
        lblDocNumber.Text = "" : lblDocEDate.Text = "" : lblBuseo.Text = "" : lblDamdang.Text = ""
        lblTel.Text = "" : lblJChongKumak.Text = "" : lblJBonKumak.Text = "" : lblJChaKumak.Text = ""
        txtReason.Text = "" : txtBigo.Text = ""
        Dim sheet As FarPoint.Win.Spread.SheetView = sprN1303.Sheets(0)
        sheet.ClearRange(0, 0, sheet.RowCount, sheet.ColumnCount, True) ' 스프레드 Clear
        sheet.RowCount = 0
        sheet = Nothing
    End Sub
    Private Sub Form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub sprJList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJList.CellDoubleClick
        ' Double-clicks on the column header are ignored.
        If e.ColumnHeader = False Then N1301Load(e.Row)
    End Sub

    Private Sub N1301Load(Row As Integer)
        Dim n1301R As n1301Record
        N130Clear()
        ' An untagged row falls back to an empty record. The key-field check below then stops
        ' before any query.
        Dim dr As Object = sprJList.Sheets(0).Rows(Row).Tag
        If dr Is Nothing Then
            n1301R = Nothing
        Else
            n1301R = dr
        End If

        lblTDate.Text = n1301R.tDate
        lblAcNumber.Text = n1301R.acNumber
        lblCIlyun.Text = n1301R.cIlyun
        lblChungguNO.Text = n1301R.ChungguNO
        lblJChasu.Text = n1301R.jChasu
        lblJaboKiho.Text = n1301R.jaboKiho & " " & n1301R.jaboMyung
        lblVersion.Text = n1301R.Version
        lblSeosik.Text = n1301R.Seosik
        lblYoyangKiho.Text = n1301R.Yoyangkiho
        lblYoyangName.Text = n1301R.YoyangName
        lblSChasu.Text = n1301R.sChasu
        lblBoGubun.Text = n1301R.boGubun
        lblTName.Text = n1301R.tName
        txtChamgo.Text = n1301R.Chamgo
        ' All five key fields must be non-blank. Otherwise only the header fields stay filled, and
        ' neither n1302 nor n1303 is queried.
        If Trim(n1301R.jaboKiho) = "" Or Trim(n1301R.tDate) = "" Or Trim(n1301R.jChasu) = "" Or Trim(n1301R.acNumber) = "" Or Trim(n1301R.cIlyun) = "" Then Exit Sub
        Dim Saup As String = ""
        Dim sChasu As String = ""
        Dim GenKind As String = ""
        Dim jKumak As String = ""
        Dim HIRA As String = ""
        Dim Jungi As String = ""
        Dim chasu As String = ""
        Dim sDate As String = ""
        ' Of ChasuSeek's outputs, only Saup and sChasu are shown on screen.
        ChasuSeek(lblChungguNO.Text, Saup, GenKind, jKumak, HIRA, Jungi, sChasu, chasu, sDate)

        lblSaup.Text = Saup : lblChasu.Text = sChasu
        n1302Load(n1301R)
    End Sub
    Private Sub n1302Load(n1301R As n1301Record)
        Dim Query As String, dt As DataTable = Nothing
        Dim n1302R As n1302Record
        n1302R = Nothing
        Query = " SELECT * FROM n1302 "
        Query = Query & vbCrLf & " WHERE n1302_jabokiho = '" & SqlText(n1301R.jaboKiho) & "' "
        Query = Query & vbCrLf & " AND n1302_jchasu = '" & SqlText(n1301R.jChasu) & "' "
        Query = Query & vbCrLf & " AND n1302_tdate = '" & SqlText(n1301R.tDate) & "' "
        Query = Query & vbCrLf & " AND n1302_seosik = '" & SqlText(n1301R.Seosik) & "' "
        Query = Query & vbCrLf & " AND n1302_acnumber = '" & SqlText(n1301R.acNumber) & "' "
        Query = Query & vbCrLf & " AND n1302_cilyun = '" & SqlText(n1301R.cIlyun) & "' "
        dt = My_SELECT(myCon, Query, "")
        ' With no matching n1302 row the lower panel stays blank and the adjustment grid is never
        ' loaded. When several rows match, only the first is used.
        If dt.Rows.Count = 0 Then
            dt = Nothing : Exit Sub
        Else
            n1302R = n1302ReadFromRs(dt.Rows(0))
        End If

        dt = Nothing
        lblDocNumber.Text = n1302R.docNumber
        lblDocEDate.Text = Dtrim(n1302R.docEDate)
        lblBuseo.Text = n1302R.Buseo
        lblDamdang.Text = n1302R.Damdang
        lblTel.Text = n1302R.Tel
        ' "#,##0" drops the fraction and groups thousands, so 1234567 shows as 1,234,567.
        lblJChongKumak.Text = Format(n1302R.jChongKumak, "#,##0")
        lblJBonKumak.Text = Format(n1302R.jBonKumak, "#,##0")
        lblJChaKumak.Text = Format(n1302R.jchaKumak, "#,##0")
        txtReason.Text = RTrim(n1302R.Reason)
        txtBigo.Text = RTrim(n1302R.Bigo)
        ' The jsNumber stored in n1302, not any value from n1301, selects which adjustment rows
        ' belong to this notice.
        N1303Load(n1301R, n1302R.jsNumber)
    End Sub
    Private Sub N1303Load(n1301R As n1301Record, jsNumber As String)
        Dim dt As DataTable = Nothing
        Dim Query As String
        ' MySQL FORMAT(x, 0) rounds and returns text with thousands separators, so 1234567.4
        ' arrives as '1,234,567'. The grid gets display strings, not numbers, and the nine
        ' selected columns follow the designer's header order.
        Query = " SELECT n1303_milyun, n1303_suname, n1303_acceptno, format(n1303_jchongkumak,0), format(n1303_jbonkumak, 0), format(n1303_jchakumak, 0), "
        Query = Query & " format(n1303_jkumak1,0), format(n1303_jkumak2,0), n1303_reason FROM n1303 "
        Query = Query & vbCrLf & " WHERE n1303_jabokiho = '" & SqlText(n1301R.jaboKiho) & "' "
        Query = Query & vbCrLf & " AND n1303_jchasu = '" & SqlText(n1301R.jChasu) & "' "
        Query = Query & vbCrLf & " AND n1303_tdate = '" & SqlText(n1301R.tDate) & "' "
        Query = Query & vbCrLf & " AND n1303_seosik = '" & SqlText(n1301R.Seosik) & "' "
        Query = Query & vbCrLf & " AND n1303_acnumber = '" & SqlText(n1301R.acNumber) & "' "
        Query = Query & vbCrLf & " AND n1303_cilyun = '" & SqlText(n1301R.cIlyun) & "' "
        Query = Query & vbCrLf & " AND n1303_jsnumber = '" & SqlText(jsNumber) & "' "
        Query = Query & vbCrLf & " ORDER BY n1303_milyun ASC "
        dt = My_SELECT(myCon, Query, "")
        If dt.Rows.Count = 0 Then
            dt = Nothing : Exit Sub
        End If
        ' The sheet is bound to the table. An empty result keeps the zero rows left by N130Clear.
        sprN1303.Sheets(0).DataSource = dt
        dt = Nothing
    End Sub

    Private Sub sprJList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJList.CellClick
    End Sub

    ''' <summary>
    ''' Every value placed in a query passes through here and sits inside single quotes. The
    ''' escaping relies on those quotes, and &amp; "" turns Nothing into "".
    ''' </summary>
    Private Function SqlText(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value & "")
    End Function

End Class
