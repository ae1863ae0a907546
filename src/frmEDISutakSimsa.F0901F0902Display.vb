' Lists the records of table f0902 for the month picked in dtpYm and, on a double-click, loads the
' details of one record. The key is four values: simsachasu, tymd, jupsuno and chilyun. That key
' selects header fields from f0901 into labels, amounts from f0902 into sprF0902, and rows from
' f0903 into sprList. Clear and nClear reset the detail controls before each load and on cancel,
' so a query that finds no rows leaves blank fields instead of the previous record. The print
' button opens a separate form for the same month.
Option Strict Off
Option Explicit On
Imports DevComponents.DotNetBar
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread
Imports System.Windows.Forms
Imports System.Data

Partial Public Class frmEDISutakSimsa
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub frmEDISutakSimsa_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Set to True only at the end of Load, after the first list has been filled.
    ''' </summary>
    Dim FormLoadChk As Boolean = False

    Public Sub New()
        MyBase.New()

        '이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        '초기화 코드는 InitializeComponent() 호출 뒤에 추가하세요.
        dtpYm.Value = Date.Now
        ' Runs before Load, so the first JupsuListLoad queries the month set on the line above.
        tabF090.SelectedTabIndex = 0
        spr.ActiveSheetIndex = 0
    End Sub

    Private Sub frmEDISutakSimsa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
        Call JupsuListLoad()

        Me.Text = "원외처방 약제비 심사결과 통보서 [ " & cUsrR.ID & " ]"
        FormLoadChk = True
    End Sub

    ''' <summary>
    ''' Rebuilds the record list for the month in dtpYm; it also empties the f0903 detail list so
    ''' its rows cannot outlive the record they belonged to.
    ''' </summary>
    Private Sub JupsuListLoad()
        Dim i As Integer
        Dim dt As System.Data.DataTable
        Dim SqlStr As String

        sprList.Sheets(0).RowCount = 0

        sprJungsanList.Sheets(0).RowCount = 0
        SqlStr = " SELECT f0902_simsachasu, f0902_tymd, f0902_jupsuno, f0902_chilyun, f0902_chungguno FROM f0902 "
        ' Matches rows whose tymd begins with the six-character year and month produced by
        ' Format(..., "yyyyMM").
        SqlStr = SqlStr & " WHERE LEFT(" & "f0902_tymd, 6) = '" & Format(dtpYm.Value, "yyyyMM") & "' "
        SqlStr = SqlStr & " ORDER BY f0902_tymd ASC, f0902_jupsuno ASC "
        dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        ' A month with no records leaves both lists empty, because both were cleared above.
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        ' The column order here (tymd, jupsuno, chilyun, simsachasu, chungguno) is relied on by
        ' the double-click handler, which reads columns 0 to 3 back by position.
        With sprJungsanList.Sheets(0)
            .RowCount = dt.Rows.Count

            For i = 0 To dt.Rows.Count - 1
                ' Lets the window repaint and process other events while rows are filled, so
                ' handlers can run in the middle of this loop.
                Application.DoEvents()
                ' The double-click handler removes "-" from this column before querying, so the
                ' value Dtrim shows must turn back into the stored tymd once hyphens are stripped.
                .Cells(i, 0).Value = Dtrim(Trim(dt.Rows(i)("f0902_tymd") & ""))
                .Cells(i, 1).Value = Trim(dt.Rows(i)("f0902_jupsuno") & "")
                .Cells(i, 2).Value = Trim(dt.Rows(i)("f0902_chilyun") & "")
                .Cells(i, 3).Value = Trim(dt.Rows(i)("f0902_simsachasu") & "")
                .Cells(i, 4).Value = Trim(dt.Rows(i)("f0902_chungguno") & "")

            Next
        End With

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Reads the four key values from the active row and passes them to the three display methods.
    ''' </summary>
    Private Sub sprJungsanList_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprJungsanList.CellDoubleClick
        Dim SimsaChasu As String
        Dim Tymd As String
        Dim jupsuNO As String
        Dim Chilyun As String
        With sprJungsanList.Sheets(0)
            If .RowCount = 0 Then Exit Sub

            Tymd = Replace(.Cells(.ActiveRowIndex, 0).Value, "-", "")
            jupsuNO = Trim(.Cells(.ActiveRowIndex, 1).Value)
            ' A row with a blank jupsuno is ignored and the current details stay on screen.
            If jupsuNO = "" Then
                Exit Sub
            End If
            Chilyun = Trim(.Cells(.ActiveRowIndex, 2).Value)
            SimsaChasu = Trim(.Cells(.ActiveRowIndex, 3).Value)

        End With

        ' Clearing first matters because each display method exits early when its query returns no
        ' rows and would otherwise leave the previous record's values visible.
        Call Clear()
        Call nClear()
        Call F0901Display(SimsaChasu, Tymd, jupsuNO, Chilyun)
        Call F0902Display(SimsaChasu, Tymd, jupsuNO, Chilyun)
        Call IlyunListLoad(SimsaChasu, Tymd, jupsuNO, Chilyun)
    End Sub

    ''' <summary>
    ''' Fills the header labels from the first f0901 row matching the key; apostrophes in key values
    ''' are doubled to keep the SQL literals intact.
    ''' </summary>
    Private Sub F0901Display(ByVal SimsaChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String)
        Dim SqlStr As String
        Dim dt As System.Data.DataTable
        Dim wkVersion As String = ""
        Dim wkSeosik As String = ""
        Dim wkYoyangKiho As String = ""
        Dim wkJiwoncode As String = ""
        Dim wkMcNumber As String = ""
        Dim wkChungguNO As String = ""
        Dim wkJupsuyear As String = ""
        Dim wkBogubun As String = ""
        Dim wkDamdangBuseo As String = ""
        Dim wkDamdangJo As String = ""
        Dim wkDamdangJa As String = ""
        Dim wkDamdangTel As String = ""
        Dim wkChamgo As String = ""
        Dim ChungguNO As String = ""
        Dim Hanbang As String = ""
        Dim Saup As String = ""
        Dim Weibgu As String = ""
        Dim chasu As String = ""

        SqlStr = " SELECT f0901_version, f0901_seosik, f0901_yoyangkiho, f0901_jiwoncode, f0901_mcnumber, f0901_chungguno, f0901_jupsuyear, f0901_bogubun, f0901_damdangbuseo, f0901_damdangjo, f0901_damdangja, f0901_damdangtel, f0901_chamgo FROM f0901 "
        SqlStr = SqlStr & " WHERE " & "f0901_simsachasu = '" & Replace(SimsaChasu, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0901_tymd = '" & Replace(Tymd, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0901_jupsuno = '" & Replace(jupsuNO, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0901_chilyun = '" & Replace(Chilyun, "'", "''") & "' "

        dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With dt.Rows(0)
            wkVersion = Trim(.Item("f0901_version") & "")
            wkSeosik = Trim(.Item("f0901_seosik") & "")
            wkYoyangKiho = Trim(.Item("f0901_yoyangkiho") & "")
            wkJiwoncode = Trim(.Item("f0901_jiwoncode") & "")
            wkMcNumber = Trim(.Item("f0901_mcnumber") & "")
            wkChungguNO = Trim(.Item("f0901_chungguno") & "")
            wkJupsuyear = Trim(.Item("f0901_jupsuyear") & "")
            wkBogubun = Trim(.Item("f0901_bogubun") & "")
            wkDamdangBuseo = Trim(.Item("f0901_damdangbuseo") & "")
            wkDamdangJo = Trim(.Item("f0901_damdangjo") & "")
            wkDamdangJa = Trim(.Item("f0901_damdangja") & "")
            wkDamdangTel = Trim(.Item("f0901_damdangtel") & "")
            wkChamgo = Trim(.Item("f0901_chamgo") & "")
        End With

        lblSeosik.Text = Trim(wkSeosik)
        lblVersion.Text = Trim(wkVersion)
        lblYoyangKiho.Text = Trim(wkYoyangKiho)
        lblSimsaChasu.Text = Trim(SimsaChasu)
        lblChungguNO.Text = Trim(wkChungguNO)

        ' The support code is shown through JiwonMyungSeek rather than as stored.
        lblJiwoncode.Text = JiwonMyungSeek(wkJiwoncode)
        lblMcNumber.Text = Trim(wkMcNumber)
        lblJupsuNO.Text = Trim(jupsuNO)
        lblChilyun.Text = Trim(Chilyun)
        lblTYmd.Text = Dtrim(Tymd)
        ' Only codes 4, 5 and 9 have a label; any other code leaves lblBoGubun as Clear left it.
        Select Case Trim(wkBogubun)
            Case "4" : lblBoGubun.Text = "보험"
            Case "5" : lblBoGubun.Text = "급여"
            Case "9" : lblBoGubun.Text = "보훈"
        End Select
        lblDamdangBuseo.Text = Trim(wkDamdangBuseo)
        lblDamdangJo.Text = Trim(wkDamdangJo)
        lblDamdangJa.Text = Trim(wkDamdangJa)
        lblDamdangTel.Text = Trim(wkDamdangTel)
        txtChamgo.Text = Trim(wkChamgo)


        ' lblSaup, lblWeibgu and lblChasu are filled only when a chungguno exists and ChasuSeek
        ' returns True; they are filled with the values left in Saup, Weibgu and chasu after that
        ' call.
        If Trim(wkChungguNO) <> "" Then
            ChungguNO = wkChungguNO
            Dim wkEtc1 As String = ""
            Dim wkEtc2 As String = ""
            Dim wkEtc3 As String = ""
            Dim wkEtc4 As String = ""

            If ChasuSeek(ChungguNO, Saup, Weibgu, Hanbang, wkEtc1, wkEtc2, chasu, wkEtc3, wkEtc4) = True Then
                lblSaup.Text = Saup
                ' Any Weibgu other than "1", including an empty one, gets the second label.
                If Trim(Weibgu) = "1" Then
                    lblWeibgu.Text = "입원"
                Else
                    lblWeibgu.Text = "외래"
                End If
                lblChasu.Text = chasu
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows eight counts and amounts from the first matching f0902 row in column 1 of sprF0902;
    ''' the values are converted implicitly under Option Strict Off.
    ''' </summary>
    Private Sub F0902Display(ByVal SimsaChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String)
        Dim SqlStr As String
        Dim dt As System.Data.DataTable
        SqlStr = " SELECT * FROM f0902 "
        SqlStr = SqlStr & " WHERE " & "f0902_simsachasu = '" & Replace(SimsaChasu, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0902_tymd = '" & Replace(Tymd, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0902_jupsuno = '" & Replace(jupsuNO, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0902_chilyun = '" & Replace(Chilyun, "'", "''") & "' "

        dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)

        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        Dim Gunsu As Integer
        Dim Jokumak As Double
        Dim Addkumak As Double
        Dim wWhankumak As Double
        Dim wWhankumak2 As Double
        Dim bChungaddkumak As Double
        Dim wBchungaddkumak As Double
        Dim wBhbonminus As Double

        With dt.Rows(0)
            Gunsu = .Item("f0902_gunsu")
            Jokumak = .Item("f0902_jokumak")
            Addkumak = .Item("f0902_addkumak")
            wWhankumak = .Item("f0902_whankumak")
            wWhankumak2 = .Item("f0902_whankumak2")
            bChungaddkumak = .Item("f0902_chungaddkumak")
            wBchungaddkumak = .Item("f0902_bchungaddkumak")
            wBhbonminus = .Item("f0902_bhbonminus")
        End With
        With sprF0902.Sheets(0)
            ' "#,###" groups thousands, so 1234567 shows as "1,234,567", while zero shows as an
            ' empty cell.
            .Cells(0, 1).Value = Format(Gunsu, "#,###")
            .Cells(1, 1).Value = Format(Jokumak, "#,###")
            .Cells(2, 1).Value = Format(Addkumak, "#,###")
            .Cells(3, 1).Value = Format(wWhankumak, "#,###")
            .Cells(4, 1).Value = Format(wWhankumak2, "#,###")
            ' Rows 5 to 7 are not in read order: bhbonminus goes to row 5, and chungaddkumak and
            ' bchungaddkumak go to rows 6 and 7.
            .Cells(5, 1).Value = Format(wBhbonminus, "#,###")
            .Cells(6, 1).Value = Format(bChungaddkumak, "#,###")
            .Cells(7, 1).Value = Format(wBchungaddkumak, "#,###")
        End With
    End Sub
    ''' <summary>
    ''' Lists the f0903 rows for the key, ordered by milyun, and writes the key into columns 4 to 7
    ''' of every row.
    ''' </summary>
    Private Sub IlyunListLoad(ByVal SimsaChasu As String, ByVal Tymd As String, ByVal jupsuNO As String, ByVal Chilyun As String)
        Dim i As Integer
        Dim SqlStr As String
        Dim dt As System.Data.DataTable

        SqlStr = " SELECT f0903_milyun, f0903_suname, f0903_saupkiho, f0903_jongbl FROM f0903 "
        SqlStr = SqlStr & " WHERE " & "f0903_simsachasu = '" & Replace(SimsaChasu, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0903_tymd = '" & Replace(Tymd, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0903_jupsuno = '" & Replace(jupsuNO, "'", "''") & "' "
        SqlStr = SqlStr & " AND " & "f0903_chilyun = '" & Replace(Chilyun, "'", "''") & "' "
        SqlStr = SqlStr & " ORDER BY f0903_milyun ASC "

        dt = My_SELECT(myCon, SqlStr, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Exit Sub
        End If

        With sprList.Sheets(0)
            .RowCount = dt.Rows.Count
            Dim Jong As String

            For i = 0 To dt.Rows.Count - 1
                Application.DoEvents()
                ' Codes without a case get an empty label rather than the raw code.
                Select Case Trim(dt.Rows(i)("f0903_jongbl") & "")
                    Case "1" : Jong = "1종"
                    Case "2" : Jong = "2종"
                    Case "4" : Jong = "행려"
                    Case "6" : Jong = "2종장애 2차진료"
                    Case "8" : Jong = "2종장애 1차진료"
                    Case "9" : Jong = "노숙자 및 외국인 근로자"
                    Case Else : Jong = ""
                End Select

                .Cells(i, 0).Value = Trim(dt.Rows(i)("f0903_milyun") & "")
                .Cells(i, 1).Value = Trim(dt.Rows(i)("f0903_suname") & "")
                .Cells(i, 2).Value = Trim(dt.Rows(i)("f0903_saupkiho") & "")
                .Cells(i, 3).Value = Jong
                .Cells(i, 4).Value = SimsaChasu
                .Cells(i, 5).Value = Dtrim(Tymd)
                .Cells(i, 6).Value = jupsuNO
                .Cells(i, 7).Value = Chilyun
            Next
        End With

        dt = Nothing
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Call Clear()
        Call nClear()
    End Sub

    ''' <summary>
    ''' Resets everything the two display methods and IlyunListLoad write.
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
        lblChungguNO.Text = ""
        lblWeibgu.Text = ""
        lblDamdangBuseo.Text = ""
        lblDamdangJo.Text = ""
        lblDamdangJa.Text = ""
        lblDamdangTel.Text = ""
        txtChamgo.Text = ""

        sprList.Sheets(0).RowCount = 0

        With sprF0902.Sheets(0)
            ' Clears only the data in rows 0 to 7 of column 1, the eight cells F0902Display fills,
            ' and leaves the row captions in column 0.
            .ClearRange(0, 1, 8, 1, True)
        End With
    End Sub

    ''' <summary>
    ''' Resets the second set of labels, column 1 of sprF0903 (rows 0 to 5), and both sheets of spr,
    ''' and returns to the first tab.
    ''' </summary>
    Private Sub nClear()
        lblMilyun.Text = ""
        lblSuname.Text = ""
        lblSaupKiho.Text = ""
        lblJungno.Text = ""
        lblJongbl.Text = ""
        txtBigo.Text = ""
        tabF090.SelectedTabIndex = 0

        With sprF0903.Sheets(0)
            .ClearRange(0, 1, 6, 1, True)
        End With

        spr.Sheets(0).RowCount = 0
        spr.Sheets(1).RowCount = 0
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Dispose()
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' While FormActing reports the print form as active, a message is shown and no second copy
        ' is opened.
        If FormActing("frmEDISutakSimsaPrint", True) = True Then
            Msg("의료급여 정산심사내역서 출력은 이미 사용 중입니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim frmEDISutakSimsaPrint As New frmEDISutakSimsaPrint
        With frmEDISutakSimsaPrint
            ' The print form receives this form's month, so both work on the same period.
            .dtpYm.Value = dtpYm.Value
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Ignores clicks on an empty sheet and on column headers; for a right-click it takes the index
    ''' of the active sheet.
    ''' </summary>
    Private Sub spr_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellClick
        If spr.ActiveSheet.RowCount = 0 Then Exit Sub
        If e.ColumnHeader Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim s As Integer = spr.ActiveSheetIndex
        End If
    End Sub
End Class
