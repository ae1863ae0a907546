' Holds the record structures for electronic claim-review results and the parts of the result form
' that fill its detail grids and open the printout. gnRead takes the key and table fields of an
' n0202Record and copies one matching row into the caller's n0203Record. N0205Load and N0206Load
' use five key fields of an n0202Record to fill sprN0205 and sprN0206 with one grid row per
' database row. The print button reads the form's labels, checks that the required keys are
' present, and passes them to a new frmEDICARResultPrint.
Imports System
Imports cspModCommon.modCommon
Imports cspModCommon.modConverter
Imports System.Data
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient

Partial Public Class frmEDICARResult
    Inherits DevComponents.DotNetBar.OfficeForm

    '문서의 키요소 레코드
    Public Structure n0201Record
        ''' <summary>
        ''' Every member of this record is held as text, including the numbers and dates.
        ''' </summary>
        Public Version As String
        Public jaboKiho As String
        Public sChasu As String
        Public Seosik As String
        Public tDate As String
        Public Yoyangkiho As String
        Public acNumber As String
        Public mcNumber As String
        Public cIlyun As String
        Public ChungguNO As String
        Public Gigan As String
        Public boGubun As String
        Public sendName As String
        Public Buseo As String
        Public Damdang As String
        Public Tel As String
        Public Chamgo As String
        Public Saup As String
        Public Weibgu As String
        Public Chasu As String
        Public dbWeek As String
        Public Hanbang As String
    End Structure

    '심결리스트 정보 
    Public Structure n0202Record
        ''' <summary>
        ''' jaboKiho, sChasu, acNumber, cIlyun and mIlyun are the keys that N0205Load and N0206Load
        ''' filter on. dbWeek through ackGubun, together with giDup, are the filters that gnRead
        ''' uses.
        ''' </summary>
        Public jaboKiho As String
        Public sChasu As String
        Public acNumber As String
        Public mcNumber As String
        Public cIlyun As String
        Public ChungguNO As String
        Public mIlyun As String
        Public acceptNO As String
        Public Suname As String
        Public jType As String
        ''' <summary>
        ''' Amounts are held as Double and counts as Integer, while the key and code fields stay as
        ''' strings.
        ''' </summary>
        Public Chojin As Double
        Public Jaejin As Double
        Public cDrugMargin As Double
        Public cChongKumak As Double
        Public cBonKumak As Double
        Public cChungKumak As Double
        Public Jy As String
        Public sSutakKumak As Double
        Public sdrugMargin As Double
        Public sChongKumak As Double
        Public sBonKumak As Double
        Public sChungKumak As Double
        Public SimsaKumak As Double
        Public choHaesu As Integer
        Public choSimHaesu As Integer
        Public jaeHaesu As Integer
        Public jaeSimHaesu As Integer
        Public Kigan As Integer
        Public Ilsu As Integer

        Public cHaesu As Integer
        Public Ymd As String
        Public sBuseo As String
        Public skCode As String
        Public Bigo As String

        Public Saup As String
        Public Weibgu As String
        Public Chart As String
        Public Yuhyung As String
        Public ackGubun As String
        Public Inymd As String
        Public giDup As Integer
        Public Chasu As String
        Public dbWeek As String
        Public Hanbang As String
        Public dbGubun As String
        ''' <summary>
        ''' These fields hold table names. gnTable is placed directly into the FROM clause of
        ''' gnRead, so it must name an existing table.
        ''' </summary>
        Public giTable As String
        Public gnTable As String
        Public geTable As String
    End Structure

    '심결테이블 수가리스트
    Public Structure n0203Record
        ''' <summary>
        ''' LineNo is the input that gnRead matches against gn_dup, and ysCode through cDrugMargin
        ''' are the fields gnRead fills in.
        ''' </summary>
        Public yCode As String
        Public mIlyun As String
        Public LineNo As Integer
        Public Sayu As String
        Public sSayu As String
        Public bSayu As String
        Public ysCode As String
        Public ysMyung As String
        Public cDanga As Double
        Public cIlto As Double
        ''' <summary>
        ''' cChongto is a Long, unlike the other amounts, so gn_chongto must convert to a whole
        ''' number within Long range.
        ''' </summary>
        Public cChongto As Long
        Public chToyak As Double
        Public cKumak As Double
        Public cmDanga As Double
        Public cDrugMargin As Double
    End Structure


    ''' <summary>
    ''' Builds one SELECT with equality filters taken from n2R and n3R.LineNo, then copies the first
    ''' returned row into n3R. n3R is passed ByRef so the caller sees the new values; when no row
    ''' matches, n3R is returned unchanged.
    ''' </summary>
    Friend Shared Sub gnRead(ByVal n2R As n0202Record, ByRef n3R As n0203Record)

        Try
            Dim iDt As DataTable
            Dim iRow As DataRow

            Dim iQuery As New System.Text.StringBuilder
            iQuery.Append(" SELECT gn_yscode, gn_myung, gn_danga, gn_ilto, gn_chongto, gn_toyak, " &
                                       " gn_kumak, gn_mdanga, gn_drugmargin " &
                                       " FROM " & n2R.gnTable & " ")
            iQuery.Append(vbCrLf & "WHERE gn_week = '" & SqlText(n2R.dbWeek) & "' ")
            iQuery.Append(vbCrLf & "AND gn_saup = '" & SqlText(n2R.Saup) & "' ")
            iQuery.Append(vbCrLf & "AND gn_weibgu = '" & SqlText(n2R.Weibgu) & "' ")
            iQuery.Append(vbCrLf & "AND gn_chart = '" & SqlText(n2R.Chart) & "' ")
            iQuery.Append(vbCrLf & "AND gn_yuhyung = '" & SqlText(n2R.Yuhyung) & "' ")
            iQuery.Append(vbCrLf & "AND gn_inymd = '" & SqlText(n2R.Inymd) & "' ")
            ' giDup is an Integer, so it is added without quotes. The text keys above are quoted
            ' and passed through SqlText.
            iQuery.Append(vbCrLf & "AND gn_gidup = " & n2R.giDup & " ")
            iQuery.Append(vbCrLf & "AND gn_ackgubun = '" & SqlText(n2R.ackGubun) & "' ")

            ' The gn_saupkiho filter is added only when Yuhyung trims to exactly "07", and in that
            ' case it is compared with jaboKiho.
            If Trim(n2R.Yuhyung) = "07" Then
                iQuery.Append(vbCrLf & "AND gn_saupkiho = '" & SqlText(n2R.jaboKiho) & "' ")
            End If

            ' LineNo chooses which line of the record set is read and is matched against gn_dup as
            ' a number.
            iQuery.Append(vbCrLf & "AND gn_dup = " & n3R.LineNo & " ")

            iDt = My_SELECT(myCon, iQuery.ToString, WSREC.DBDir)
            ' With zero rows the method returns before the With block, so none of n3R's fields
            ' change.
            If iDt.Rows.Count = 0 Then
                iDt = Nothing
                Exit Sub
            End If

            ' Only the first row is used, and the query has no ORDER BY, so if several rows match,
            ' the database decides which one is first.
            iRow = iDt.Rows(0)

            With n3R
                ' Appending "" turns a DBNull into an empty string before Trim. The numeric
                ' columns below are assigned directly, so a DBNull there throws, and the empty
                ' Catch leaves every later field at its earlier value.
                .ysCode = Trim(iRow("gn_yscode") & "")
                .ysMyung = Trim(iRow("gn_myung") & "")
                .cDanga = iRow("gn_danga")
                .cIlto = iRow("gn_ilto")
                .cChongto = iRow("gn_chongto")
                .chToyak = iRow("gn_toyak")
                .cKumak = iRow("gn_kumak")
                .cmDanga = iRow("gn_mdanga")
                .cDrugMargin = iRow("gn_drugmargin")
            End With

            iDt = Nothing
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Reads the n0205 rows for one review record, ordered by line number, and writes four columns
    ''' into the first sheet of sprN0205.
    ''' </summary>
    Private Sub N0205Load(ByVal n2R As n0202Record)
        Dim iDt As DataTable
        Dim iRow As DataRow
        Dim iRow4 As Integer
        Dim iQuery As New System.Text.StringBuilder
        iQuery.Append(" SELECT n0205_lineno, n0205_syoyangkiho, n0205_sutakkumak, n0205_bigo" &
                       " FROM n0205 ")
        iQuery.Append(vbCrLf & "WHERE n0205_jabokiho = '" & SqlText(n2R.jaboKiho) & "' ")
        iQuery.Append(vbCrLf & "AND n0205_schasu = '" & SqlText(n2R.sChasu) & "' ")
        iQuery.Append(vbCrLf & "AND n0205_acnumber = '" & SqlText(n2R.acNumber) & "' ")
        iQuery.Append(vbCrLf & "AND n0205_cilyun = '" & SqlText(n2R.cIlyun) & "' ")
        iQuery.Append(vbCrLf & "AND n0205_milyun = '" & SqlText(n2R.mIlyun) & "' ")
        iQuery.Append(vbCrLf & "ORDER BY n0205_lineno ASC ")

        iDt = My_SELECT(myCon, iQuery.ToString, WSREC.DBDir)
        ' An empty result returns before RowCount is set, so the grid keeps whatever rows it
        ' already had.
        If iDt.Rows.Count = 0 Then
            iDt = Nothing
            Exit Sub
        Else
            With Me.sprN0205.Sheets(0)
                ' RowCount is set before the loop so that every Cells index exists. iRow4 starts
                ' at the Integer default of 0 and moves down one grid row for each data row.
                .RowCount = iDt.Rows.Count
                For Each iRow In iDt.Rows
                    .Cells(iRow4, 0).Value = iRow("n0205_lineno")
                    .Cells(iRow4, 1).Value = Trim(iRow("n0205_syoyangkiho") & "")
                    ' "#,###" adds thousands separators, so 1234567 shows as "1,234,567". A zero
                    ' amount shows as an empty cell because the format has no 0 placeholder.
                    .Cells(iRow4, 2).Value = Format(iRow("n0205_sutakkumak"), "#,###")
                    .Cells(iRow4, 3).Value = Trim(iRow("n0205_bigo") & "")
                    ' Each row's height is reset to its preferred height so that longer text in
                    ' the cells stays visible.
                    .Rows(iRow4).Height = .Rows(iRow4).GetPreferredHeight()
                    iRow4 += 1
                Next
            End With
        End If
        iDt = Nothing
    End Sub

    ''' <summary>
    ''' Same keys as N0205Load, but reads n0206 sorted by gyobu, then line number, then dup, into
    ''' sprN0206.
    ''' </summary>
    Private Sub N0206Load(ByVal n2R As n0202Record)
        Dim iDt As DataTable
        Dim iRow As DataRow
        Dim iRow4 As Integer
        Dim iQuery As New System.Text.StringBuilder
        iQuery.Append(" SELECT n0206_gyobu, n0206_lineno, n0206_johaesu, n0206_sayu, n0206_bigo" &
                       " FROM n0206 ")
        iQuery.Append(vbCrLf & "WHERE n0206_jabokiho = '" & SqlText(n2R.jaboKiho) & "' ")
        iQuery.Append(vbCrLf & "AND n0206_schasu = '" & SqlText(n2R.sChasu) & "' ")
        iQuery.Append(vbCrLf & "AND n0206_acnumber = '" & SqlText(n2R.acNumber) & "' ")
        iQuery.Append(vbCrLf & "AND n0206_cilyun = '" & SqlText(n2R.cIlyun) & "' ")
        iQuery.Append(vbCrLf & "AND n0206_milyun = '" & SqlText(n2R.mIlyun) & "' ")
        iQuery.Append(vbCrLf & "ORDER BY n0206_gyobu ASC, n0206_lineno ASC, n0206_dup ASC ")

        iDt = My_SELECT(myCon, iQuery.ToString, WSREC.DBDir)
        If iDt.Rows.Count = 0 Then
            iDt = Nothing
            Exit Sub
        Else
            With Me.sprN0206.Sheets(0)
                .RowCount = iDt.Rows.Count
                For Each iRow In iDt.Rows
                    .Cells(iRow4, 0).Value = Trim(iRow("n0206_gyobu") & "")
                    .Cells(iRow4, 1).Value = iRow("n0206_lineno")
                    .Cells(iRow4, 2).Value = iRow("n0206_johaesu")
                    .Cells(iRow4, 3).Value = Trim(iRow("n0206_sayu") & "")
                    ' Column 4 is skipped, so this loop never writes it. The remark goes into
                    ' column 5.
                    .Cells(iRow4, 5).Value = Trim(iRow("n0206_bigo") & "")
                    .Rows(iRow4).Height = .Rows(iRow4).GetPreferredHeight()
                    iRow4 += 1
                Next
            End With
        End If
        iDt = Nothing
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        N0201Clear()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        '출력화면 폼
        Dim frmN02 As frmEDICARResultPrint

        Dim iJaboKiho As String
        Dim vJaboKiho As String
        Dim vSChasu As String
        Dim vYoyangKiho As String
        Dim vTYmd As String
        Dim vAcNumber As String
        Dim vMcNumber As String
        Dim vCilyun As String
        Dim vChungguNO As String

        ' The first two characters of the label go to the print form's JaboKiho property, and the
        ' rest from the third character on, trimmed, go to txtJaboKiho. For example, "AB 12345"
        ' splits into "AB" and "12345".
        iJaboKiho = Strings.Left(lblJaboKiho.Text, 2)
        vJaboKiho = Trim(Mid(lblJaboKiho.Text, 3))
        vSChasu = Trim(lblSChasu.Text)
        vYoyangKiho = Trim(lblYoyangKiho.Text)
        ' Dashes are removed, so a date shown as yyyy-mm-dd is passed on as yyyymmdd.
        vTYmd = Replace(Trim(lblTYmd.Text), "-", "")
        vAcNumber = Trim(lblAcNumber.Text)
        vMcNumber = Trim(lblMcNumber.Text)
        vCilyun = Trim(lblChilyun.Text)
        vChungguNO = Trim(lblChungguNO.Text)

        ' sChasu, acNumber, the two-character prefix and cIlyun are all required. If any one is
        ' empty, a message is shown and nothing is opened.
        If vSChasu = "" Or vAcNumber = "" Or iJaboKiho = "" Or vCilyun = "" Then
            Call Msg("조회된 심사결과가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' If FormActing returns True for the print form's name, a message is shown and no new
        ' instance is created.
        If FormActing("frmEDICARResultPrint", True) Then
            Call Msg("자동차보험 심사결과통보서 출력은 이미 사용 중입니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' JaboKiho is set in the initializer before the text boxes are filled. Show opens the form
        ' without blocking this one.
        frmN02 = New frmEDICARResultPrint() With {.JaboKiho = iJaboKiho}
        frmN02.txtJaboKiho.Text = vJaboKiho
        frmN02.txtSChasu.Text = vSChasu
        frmN02.txtYoyangKiho.Text = vYoyangKiho
        frmN02.txtTYmd.Text = vTYmd
        frmN02.txtAcNumber.Text = vAcNumber
        frmN02.txtMcNumber.Text = vMcNumber
        frmN02.txtCilyun.Text = vCilyun
        frmN02.txtChungguNO.Text = vChungguNO

        frmN02.Show()
    End Sub

    Private Sub sprSList_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSList.CellClick
    End Sub
End Class
