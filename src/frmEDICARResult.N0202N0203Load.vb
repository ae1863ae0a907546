' Loads statement and patient result data from table n0202 and related tables into this form's
' labels and spreadsheets. N0202ListLoad fills the patient list for a chosen statement. A
' double-click or Enter on a list row runs N0202Load, which re-reads that patient's full row
' through n0202ReadFromKey, shows it, and then fills the detail grids through N0203Load, N0205Load
' and N0206Load. n0202ReadFromKey builds gi, gn and ge table names from the ChasuSeek results and
' calls giRead to add fields from the gi table. Queries are built as text, with key strings
' escaped by SqlValue, and run through My_SELECT on myCon.
Imports ComPublic.ComVariable
Imports cspModCommon.modCommon
Imports cspVarSetup.VarDiskSetup
Imports FarPoint.Win.Spread

Imports ComPublic.UtilityFunction
Imports cspChungGu.modEDIResult

Partial Public Class frmEDICARResult
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The list is keyed by the statement's jaboKiho, sChasu, acNumber and cIlyun, and is sorted by
    ''' mIlyun. The Tag set on column 0 is what N0202Load later reads back to find the row's keys.
    ''' </summary>
    Private Sub N0202ListLoad(ByVal nR As n0201Record)
        '명세서별 환자명단을 UI에 loading
        Dim myDt As DataTable
        Dim SqlText As String
        Dim k As Integer
        Dim n2R As n0202Record

        n2R = New n0202Record
        ' The list is emptied before the query, so a statement with no patients leaves an empty
        ' grid rather than the previous statement's rows.
        sprList.Sheets(0).RowCount = 0

        SqlText = " SELECT * FROM n0202 "
        SqlText = SqlText & vbCrLf & "WHERE n0202_jabokiho = '" & SqlValue(nR.jaboKiho) & "' "
        SqlText = SqlText & vbCrLf & "AND n0202_schasu = '" & SqlValue(nR.sChasu) & "' "
        SqlText = SqlText & vbCrLf & "AND n0202_acnumber = '" & SqlValue(nR.acNumber) & "' "
        SqlText = SqlText & vbCrLf & "AND n0202_cilyun = '" & SqlValue(nR.cIlyun) & "' "
        ' The result is filtered by the same four keys whatever the version. Only the visibility
        ' of column 0 changes with the version.
        If nR.Version <> "020" Then
            SqlText = SqlText & vbCrLf & "AND n0202_jabokiho = '" & SqlValue(nR.jaboKiho) & "' "
        End If
        SqlText = SqlText & vbCrLf & "ORDER BY n0202_milyun ASC "
        myDt = My_SELECT(myCon, SqlText, WSREC.DBDir)

        If myDt.Rows.Count = 0 Then
            myDt = Nothing
            Exit Sub
        End If

        With sprList.Sheets(0)
            ' The grid is sized up front so that the rows can be written by index k, which starts
            ' at 0 and goes up by one for each row.
            .RowCount = myDt.Rows.Count
            For Each myRow As DataRow In myDt.Rows
                ' String columns have "" appended before Trim, so a null column becomes empty text
                ' instead of an error.
                n2R.mIlyun = Trim(myRow.Item("n0202_milyun") & "")
                n2R.Suname = Trim(myRow.Item("n0202_suname") & "")
                n2R.acceptNO = Trim(myRow.Item("n0202_acceptno") & "")
                n2R.Jy = Trim(myRow.Item("n0202_jy") & "")
                n2R.jaboKiho = Trim(myRow.Item("n0202_jabokiho") & "")  'select 문 수정
                n2R.sChasu = Trim(myRow.Item("n0202_schasu") & "")
                n2R.acNumber = Trim(myRow.Item("n0202_acnumber") & "")
                n2R.cIlyun = Trim(myRow.Item("n0202_cilyun") & "")

                .Cells(k, 0).Tag = n2R
                ' Version "020" shows column 0 with the name that brNameSeek returns for "09"
                ' followed by jaboKiho. Other versions hide that column. The check runs on every
                ' row but gives the same result for the whole statement.
                If nR.Version = "020" Then
                    .Columns(0).Visible = True
                    .Cells(k, 0).Value = brNameSeek("09" & n2R.jaboKiho)
                Else
                    .Columns(0).Visible = False
                End If
                .Cells(k, 1).Value = n2R.mIlyun
                .Cells(k, 2).Value = n2R.Suname
                .Cells(k, 3).Value = n2R.acceptNO
                .Cells(k, 4).Value = n2R.Jy
                .Cells(k, 5).Value = n2R.jaboKiho
                .Cells(k, 6).Value = n2R.sChasu
                .Cells(k, 7).Value = n2R.acNumber
                .Cells(k, 8).Value = n2R.cIlyun
                k += 1
            Next
        End With

        myDt = Nothing

    End Sub

    ''' <summary>
    ''' Resets the statement header and its grids and then the patient panel, so that no values from
    ''' a previously chosen statement stay on screen.
    ''' </summary>
    Private Sub N0201Clear()
        '선택된 명세서 Clear
        lblSeosik.Text = ""
        lblVersion.Text = ""
        lblYoyangKiho.Text = ""
        lblSChasu.Text = ""
        lblTYmd.Text = ""
        lblBoGubun.Text = ""
        lblSaup.Text = ""
        lblChasu.Text = ""
        lblMcNumber.Text = ""
        lblAcNumber.Text = ""
        lblChungguNO.Text = ""
        lblChilyun.Text = ""
        lblWeek.Text = ""
        lblSendName.Text = ""
        lblBuseo.Text = ""
        lblDamdang.Text = ""
        lblTel.Text = ""
        lblGigan.Text = ""
        lblJaboKiho.Text = ""
        lblWeibgu.Text = ""
        txtChamgo.Text = ""
        sprList.Sheets(0).RowCount = 0       '청구환자 Clear
        '주집계
        sprN0204.Sheets(0).ClearRange(0, 1, 12, 1, True)
        sprN0204.Sheets(0).ClearRange(0, 3, 12, 1, True)

        N0202Clear()

    End Sub

    ''' <summary>
    ''' Resets only the patient panel. N0202Load calls it first, so a failed lookup leaves the panel
    ''' blank.
    ''' </summary>
    Private Sub N0202Clear()
        '환자 Clear
        lblMIlyun.Text = ""
        lblSuname.Text = ""
        lblAcceptNO.Text = ""
        lblJType.Text = ""
        lblJy.Text = ""
        lblYmd.Text = ""
        lblSkCode.Text = ""
        lblSBuseo.Text = ""
        txtBigo.Text = ""
        ' Ten rows of columns 1 and 3 are cleared, which covers rows 0 to 9 that N0202Load writes.
        ' The detail grids lose their rows entirely.
        sprN0202.Sheets(0).ClearRange(0, 1, 10, 1, True)
        sprN0202.Sheets(0).ClearRange(0, 3, 10, 1, True)
        sprN0203.Sheets(0).RowCount = 0      '진료내역 Clear
        sprN0205.Sheets(0).RowCount = 0      '일당정액 Clear
        sprN0206.Sheets(0).RowCount = 0      '서류발행 Clear

    End Sub

    Private Sub sprList_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList.CellDoubleClick
        ' Guards against a click on an empty list, where there is no row whose Tag could be read.
        If sprList.Sheets(0).RowCount = 0 Then Exit Sub
        N0202Load(e.Row)

    End Sub

    Private Sub sprList_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprList.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If sprList.Sheets(0).RowCount = 0 Then Exit Sub
        ' Enter loads the active row. This makes the keyboard path match the double-click path.
        N0202Load(sprList.Sheets(0).ActiveRowIndex)
    End Sub

    Private Sub N0202Load(ByVal Row As Integer)
        Dim n2R As New n0202Record

        N0202Clear()

        With sprList.Sheets(0)
            ' A Tag that is not an n0202Record gives a fresh record with blank keys. The key check
            ' below then stops the load.
            If TypeOf .Cells(Row, 0).Tag Is n0202Record Then
                n2R = DirectCast(.Cells(Row, 0).Tag, n0202Record)
            Else
                n2R = New n0202Record
            End If
        End With

        ' Any blank key among the five ends the load. The panel stays cleared because N0202Clear
        ' has already run.
        If n2R.mIlyun = "" Or _
           n2R.jaboKiho = "" Or _
           n2R.sChasu = "" Or _
           n2R.acNumber = "" Or _
           n2R.cIlyun = "" Then Exit Sub

        ' The key strings are evaluated before the call replaces n2R through ByRef. The lookup
        ' therefore uses the list row's keys and then overwrites n2R with the full database row.
        If n0202ReadFromKey(n2R.jaboKiho, _
                            n2R.sChasu, _
                            n2R.acNumber, _
                            n2R.cIlyun, _
                            n2R.mIlyun, _
                            n2R) = False Then Exit Sub

        lblJaboKiho.Text = n2R.jaboKiho & Space(1) & brNameSeek("09" & n2R.jaboKiho)
        lblMIlyun.Text = n2R.mIlyun '1 명세일련번호
        lblSuname.Text = n2R.Suname '2 성명
        lblAcceptNO.Text = n2R.acceptNO '3 접수번호
        lblJType.Text = n2R.jType '4 종류형태
        lblJy.Text = n2R.Jy '5 주민등록번호
        ' myVal turns the stored text into a number, and the mask inserts dashes. For example,
        ' 12345678 becomes "1234-56-78".
        lblYmd.Text = Format(myVal(n2R.Ymd), "0000-00-00") '6 진료년월일
        lblSBuseo.Text = Trim(n2R.sBuseo) '7 보건소기호
        txtBigo.Text = n2R.Bigo '9 비고
        '청구및심사결과
        With sprN0202.Sheets(0)
            ' With "#,###", 1234567 shows as "1,234,567", and zero shows as empty text rather than
            ' "0".
            .Cells(0, 1).Value = Format(n2R.Chojin, "#,###") '1 총진료비
            .Cells(2, 1).Value = Format(n2R.cDrugMargin, "#,###") '3 약제비마진
            .Cells(3, 1).Value = Format(n2R.cChongKumak, "#,###") '4 총진료비금액
            .Cells(4, 1).Value = Format(n2R.cBonKumak, "#,###") '5 본인부담금액
            .Cells(5, 1).Value = Format(n2R.cChungKumak, "#,###") '6 청구금액
            .Cells(6, 1).Value = Format(n2R.choHaesu, "#,###") '9 중증(본인) 건수
            .Cells(7, 1).Value = Format(n2R.choSimHaesu, "#,###") '10 중증(본인해당) 건수
            .Cells(8, 1).Value = Format(n2R.Kigan, "#,###") '11 입원총일수
            .Cells(9, 1).Value = Format(n2R.cHaesu, "#,###") '13 요양일수
            .Cells(0, 3).Value = Format(n2R.Jaejin, "#,###") '14 총진료비
            .Cells(2, 3).Value = Format(n2R.sdrugMargin, "#,###") '16 약제비마진
            .Cells(3, 3).Value = Format(n2R.sChongKumak, "#,###") '17 산정총금액
            .Cells(4, 3).Value = Format(n2R.sBonKumak, "#,###") '18 산정본인부담금
            .Cells(5, 3).Value = Format(n2R.SimsaKumak, "#,###") '19 심사청구금액
            .Cells(6, 3).Value = Format(n2R.jaeHaesu, "#,###") '22 중증(본인) 건수
            .Cells(7, 3).Value = Format(n2R.jaeSimHaesu, "#,###") '23 중증(본인해당) 건수
            .Cells(8, 3).Value = Format(n2R.Ilsu, "#,###") '24 입원총일수
        End With

        ' The detail grids are filled only after the header and results, and only when the record
        ' was found.
        N0203Load(n2R)
        N0205Load(n2R)
        N0206Load(n2R)

    End Sub


    ''' <summary>
    ''' Returns False with n2R set to a new, empty record when no row matches the five keys.
    ''' Otherwise it returns True with the database fields, the derived table names and the gi
    ''' fields filled in.
    ''' </summary>
    Friend Shared Function n0202ReadFromKey(ByVal jaboKiho As String, _
                                            ByVal sChasu As String, _
                                            ByVal acNumber As String, _
                                            ByVal cIlyun As String, _
                                            ByVal mIlyun As String, ByRef n2R As n0202Record) As Boolean
        Dim SqlText As String
        Dim myDt As DataTable
        Dim myRow As DataRow

        n2R = New n0202Record

        SqlText = " SELECT * FROM n0202 "
        SqlText = SqlText & vbCrLf & "WHERE n0202_jabokiho = '" & SqlValue(jaboKiho) & "' "
        SqlText = SqlText & vbCrLf & "AND n0202_schasu = '" & SqlValue(sChasu) & "' "
        SqlText = SqlText & vbCrLf & "AND n0202_acnumber = '" & SqlValue(acNumber) & "' "
        SqlText = SqlText & vbCrLf & "AND n0202_cilyun = '" & SqlValue(cIlyun) & "' "
        SqlText = SqlText & vbCrLf & "AND n0202_milyun = '" & SqlValue(mIlyun) & "' "

        myDt = My_SELECT(myCon, SqlText, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            myDt = Nothing
            Return False
        End If

        myRow = myDt.Rows(0)
        n2R.jaboKiho = Trim(myRow.Item("n0202_jabokiho") & "")
        n2R.sChasu = Trim(myRow.Item("n0202_schasu") & "")
        n2R.acNumber = Trim(myRow.Item("n0202_acnumber") & "")
        n2R.mcNumber = Trim(myRow.Item("n0202_mcnumber") & "")
        n2R.cIlyun = Trim(myRow.Item("n0202_cilyun") & "")
        n2R.ChungguNO = Trim(myRow.Item("n0202_chungguno") & "")
        n2R.mIlyun = Trim(myRow.Item("n0202_milyun") & "")
        n2R.acceptNO = Trim(myRow.Item("n0202_acceptno") & "")
        n2R.Suname = Trim(myRow.Item("n0202_suname") & "")
        n2R.jType = Trim(myRow.Item("n0202_jtype") & "")
        ' Numeric columns go through CDbl or CInt directly. These columns must therefore hold
        ' values that convert, unlike the string columns, which tolerate null.
        n2R.Chojin = CDbl(myRow.Item("n0202_chojin"))
        n2R.Jaejin = CDbl(myRow.Item("n0202_jaejin"))
        n2R.cDrugMargin = CDbl(myRow.Item("n0202_cdrugmargin"))
        n2R.cChongKumak = CDbl(myRow.Item("n0202_cchongkumak"))
        n2R.cBonKumak = CDbl(myRow.Item("n0202_cbonkumak"))
        n2R.cChungKumak = CDbl(myRow.Item("n0202_cchungkumak"))
        n2R.Jy = Trim(myRow.Item("n0202_jy") & "")
        n2R.sSutakKumak = CDbl(myRow.Item("n0202_ssutakkumak"))
        n2R.sdrugMargin = CDbl(myRow.Item("n0202_sdrugmargin"))
        n2R.sChongKumak = CDbl(myRow.Item("n0202_schongkumak"))
        n2R.sBonKumak = CDbl(myRow.Item("n0202_sbonkumak"))
        n2R.sChungKumak = CDbl(myRow.Item("n0202_schungkumak"))
        n2R.SimsaKumak = CDbl(myRow.Item("n0202_simsakumak"))
        n2R.choHaesu = CInt(myRow.Item("n0202_chohaesu"))
        n2R.choSimHaesu = CInt(myRow.Item("n0202_chosimhaesu"))
        n2R.jaeHaesu = CInt(myRow.Item("n0202_jaehaesu"))
        n2R.jaeSimHaesu = CInt(myRow.Item("n0202_jaesimhaesu"))
        n2R.Kigan = CInt(myRow.Item("n0202_kigan"))
        n2R.Ilsu = CInt(myRow.Item("n0202_ilsu"))
        n2R.cHaesu = CInt(myRow.Item("n0202_chaesu"))
        n2R.Ymd = Trim(myRow.Item("n0202_ymd") & "")
        n2R.sBuseo = Trim(myRow.Item("n0202_sbuseo") & "")
        n2R.skCode = Trim(myRow.Item("n0202_skcode") & "")
        n2R.Bigo = Trim(myRow.Item("n0202_bigo") & "")

        ' The table-name logic below reads Hanbang, Weibgu, Saup, dbGubun and Chasu from n2R, so
        ' it depends on the state of those fields after this call.
        ChasuSeek(n2R.ChungguNO, n2R.Saup, n2R.Weibgu, n2R.Hanbang, n2R.dbWeek, "", n2R.Chasu, n2R.dbGubun, "")

        Dim mySource As String
        ' There are four prefixes. When Hanbang is "Y" (in any case), Weibgu "1" picks Setup39 and
        ' any other value picks Setup38. Otherwise, Weibgu "1" picks DiskDir and any other value
        ' picks GdiskDir. The prefix is lowercased, but Saup is appended as it is.
        If UCase(n2R.Hanbang) = "Y" Then
            If Trim(n2R.Weibgu) = "1" Then
                mySource = Trim(WSREC.Setup39).ToLower & n2R.Saup
            Else
                mySource = Trim(WSREC.Setup38).ToLower & n2R.Saup
            End If
        Else
            If Trim(n2R.Weibgu) = "1" Then
                mySource = Trim(WSREC.DiskDir).ToLower & n2R.Saup
            Else
                mySource = Trim(WSREC.GdiskDir).ToLower & n2R.Saup
            End If
        End If

        ' The three names share one suffix. For example, dbGubun "1", Chasu "2" and ChungguNO
        ' "ABCDEFGH" give a name ending in ".gie12ABCDEF", and the same suffix follows ".gne" and
        ' ".gee". A ChungguNO shorter than six characters is used whole.
        n2R.giTable = mySource & ".gie" & n2R.dbGubun & n2R.Chasu & Strings.Left(n2R.ChungguNO, 6)
        n2R.gnTable = mySource & ".gne" & n2R.dbGubun & n2R.Chasu & Strings.Left(n2R.ChungguNO, 6)
        n2R.geTable = mySource & ".gee" & n2R.dbGubun & n2R.Chasu & Strings.Left(n2R.ChungguNO, 6)


        ' Yuhyung "07" is passed, so giRead adds the gi_saupkiho = jaboKiho filter.
        giRead(n2R, "07")

        Return True

    End Function

    ''' <summary>
    ''' Fills Chart, Yuhyung, ackGubun, Inymd and giDup from the first matching row of n2R.giTable.
    ''' When no row matches, or any error is raised inside the Try, n2R keeps its previous values
    ''' and the caller is not told.
    ''' </summary>
    Friend Shared Sub giRead(ByRef n2R As n0202Record, ByVal Yuhyung As String)
        'gi통신검색
        Dim SqlText As String
        Dim myDt As DataTable

        Try
            ' The table name is taken from n2R.giTable without escaping. Only the compared values
            ' pass through SqlValue.
            SqlText = " SELECT gi_chart, gi_ackgubun, gi_inymd, gi_dup FROM " & n2R.giTable & " "
            SqlText = SqlText & vbCrLf & "WHERE gi_week = '" & SqlValue(n2R.dbWeek) & "' "
            SqlText = SqlText & vbCrLf & "AND gi_saup = '" & SqlValue(n2R.Saup) & "' "
            SqlText = SqlText & vbCrLf & "AND gi_weibgu = '" & SqlValue(n2R.Weibgu) & "' "
            SqlText = SqlText & vbCrLf & "AND gi_yuhyung = '" & SqlValue(Yuhyung) & "' "

            If Trim(Yuhyung) = "07" Then
                SqlText = SqlText & vbCrLf & "AND gi_saupkiho = '" & SqlValue(n2R.jaboKiho) & "' "
            End If

            ' gi_ilyun is compared as a zero-padded five-digit string. For example, mIlyun "12"
            ' becomes "00012". Val gives 0 for non-numeric text, which becomes "00000".
            SqlText = SqlText & vbCrLf & "AND gi_ilyun = '" & Format(Val(n2R.mIlyun), "00000") & "' "
            myDt = My_SELECT(myCon, SqlText, WSREC.DBDir)
            If myDt.Rows.Count = 0 Then
                myDt = Nothing
                Exit Sub
            End If

            With myDt.Rows(0)
                n2R.Chart = Trim(.Item("gi_chart") & "")
                n2R.Yuhyung = Yuhyung
                n2R.ackGubun = Trim(.Item("gi_ackgubun") & "")
                n2R.Inymd = Trim(.Item("gi_inymd") & "")
                n2R.giDup = CInt(.Item("gi_dup"))
            End With

            myDt = Nothing
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Doubles quote and backslash characters through MySqlHelper.EscapeString so that a value
    ''' stays inside the single-quoted literal it is placed in. Nothing becomes empty text.
    ''' </summary>
    Private Shared Function SqlValue(ByVal Value As String) As String
        'SQL 문자열 값 이스케이프
        If Value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Value)
    End Function


    ''' <summary>
    ''' Lists the patient's treatment lines from n0203 for the same five keys, sorted by line number
    ''' and then by n0203_dup.
    ''' </summary>
    Private Sub N0203Load(ByVal n2R As n0202Record)
        Dim SqlText As String, k As Integer
        Dim myDt As DataTable, n3R As New n0203Record

        SqlText = " SELECT n0203_lineno, n0203_sayu, n0203_ssayu, n0203_bsayu, n0203_milyun, n0203_ycode, "
        SqlText = SqlText & vbCrLf & " n0203_ilto, n0203_chongto, n0203_htoyak, n0203_danga, n0203_jokumak, n0203_mdanga, "
        SqlText = SqlText & vbCrLf & "n0203_jdrugmargin, n0203_bigo FROM n0203 "
        SqlText = SqlText & vbCrLf & "WHERE n0203_jabokiho = '" & SqlValue(n2R.jaboKiho) & "' "
        SqlText = SqlText & vbCrLf & "AND n0203_schasu = '" & SqlValue(n2R.sChasu) & "' "
        SqlText = SqlText & vbCrLf & "AND n0203_acnumber = '" & SqlValue(n2R.acNumber) & "' "
        SqlText = SqlText & vbCrLf & "AND n0203_cilyun = '" & SqlValue(n2R.cIlyun) & "' "
        SqlText = SqlText & vbCrLf & "AND n0203_milyun = '" & SqlValue(n2R.mIlyun) & "' "
        SqlText = SqlText & vbCrLf & "ORDER BY n0203_lineno ASC, n0203_dup ASC "
        myDt = My_SELECT(myCon, SqlText, WSREC.DBDir)
        If myDt.Rows.Count = 0 Then
            myDt = Nothing
            Exit Sub
        End If

        With sprN0203.Sheets(0)
            ' Like the patient list, the grid is sized first and written by index k from 0.
            .RowCount = myDt.Rows.Count
            For Each myRow As DataRow In myDt.Rows
                ' LineNo is set before gnRead, which receives both records. The ysMyung and
                ' c-prefixed n3R fields shown in columns 6 and 14 to 20 are not taken from this
                ' query's row.
                n3R.LineNo = CInt(myRow.Item("n0203_lineno"))

                gnRead(n2R, n3R)

                n3R.Sayu = Trim(myRow.Item("n0203_sayu") & "")
                n3R.sSayu = Trim(myRow.Item("n0203_ssayu") & "")
                n3R.bSayu = Trim(myRow.Item("n0203_bsayu") & "")
                .Cells(k, 0).Value = Trim(myRow.Item("n0203_milyun") & "") '1 명세일련번호
                .Cells(k, 1).Value = n3R.Sayu  '2 사용내역
                .Cells(k, 2).Value = n3R.sSayu '3 사용내역
                .Cells(k, 3).Value = n3R.bSayu '4 변환사용내역
                ' A non-blank bSayu is looked up on its own. Otherwise, the lookup uses Sayu
                ' together with sSayu.
                If Trim(n3R.bSayu) <> "" Then
                    .Cells(k, 4).Value = SayuSeek("1", "", n3R.bSayu, "") '6 보험행위명칭
                Else
                    .Cells(k, 4).Value = SayuSeek("1", "", n3R.Sayu, n3R.sSayu) '6 보험행위명칭
                End If

                .Cells(k, 5).Value = Trim(myRow.Item("n0203_ycode") & "") '7 Y/5-1-5코드
                .Cells(k, 6).Value = n3R.ysMyung    '8 Y/5-1-5코드명칭
                .Cells(k, 7).Value = myRow.Item("n0203_ilto") '9 진료일수
                .Cells(k, 8).Value = myRow.Item("n0203_chongto") '10 총보험
                .Cells(k, 9).Value = myRow.Item("n0203_htoyak") '11 횟수약제
                .Cells(k, 10).Value = myRow.Item("n0203_danga") '13 보험단가
                .Cells(k, 11).Value = myRow.Item("n0203_jokumak") '14 조정금액
                .Cells(k, 12).Value = myRow.Item("n0203_mdanga") '15 마진단가
                .Cells(k, 13).Value = myRow.Item("n0203_jdrugmargin") '16 약제마진
                .Cells(k, 14).Value = n3R.cIlto '17 총진료일수
                .Cells(k, 15).Value = n3R.cChongto '18 총보험
                .Cells(k, 16).Value = n3R.chToyak '19 총횟수
                ' Column 17 shows n0203_danga again, the same value as column 10.
                .Cells(k, 17).Value = myRow.Item("n0203_danga") '20 청구단가
                .Cells(k, 18).Value = n3R.cKumak '21 청구금액
                .Cells(k, 19).Value = n3R.cDanga '22 청구약가(마진)
                .Cells(k, 20).Value = n3R.cDrugMargin '23 청구약제마진
                .Cells(k, 21).Value = Trim(myRow.Item("n0203_bigo") & "") '24 비고
                ' Each row is resized to fit its content, so wrapped text is not cut off.
                .Rows(k).Height = .Rows(k).GetPreferredHeight
                k += 1
            Next

        End With

        myDt = Nothing

    End Sub

End Class
