' Builds per-claim review rows for automobile insurance claims of type '07', and handles the
' events that refresh the claim-round list and drive the graph panel. tmp07Add reads claim headers
' from a gi table in a folder chosen by Hanbang and Weibgu. For each header it checks n0203 for a
' hold reason and n0202 for reviewed amounts, fills one SimsaTotal record and hands it to
' stTableInsert while advancing the progress bar. The graph handlers funnel into SetValue, which
' first adjusts the gubun combo through CmbYmdHapSelect and then calls SetGraphValue.
' TongGraph1_Load creates Graph, which the later handlers use.
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports cspModCommon.modCommon
Imports cspModComSpread.modComSpread

Partial Public Class frmSimsaTotal
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Inserts one review row per matching gi row. It exits without inserting anything when n0202,
    ''' n0203, the gi table or the gs table is missing, or when the query returns no rows.
    ''' </summary>
    Private Sub tmp07Add(ByVal jaboKiho As String, ByVal acNumber As String,
                         ByVal Saup As String, ByVal Weibgu As String, ByVal dbGubun As String,
                         ByVal gFile As String, ByVal Ym As String, ByVal dbWeek As String, ByVal gasanYul As Double,
                         Optional ByVal Hanbang As String = "")
        Dim stSimsa As New SimsaTotal
        Dim giTable As String
        Dim gsTable As String
        Dim SQL As String
        Dim di As DataTable
        Dim di1 As DataTable
        Dim sSQL As String
        Dim iRecordCount As Long
        Dim iCount As Long
        Dim GiChasuNo As String
        Dim BonMinus As String
        Dim dbName As String
        '진료구분에 따른 폴더 지정
        Dim jgDir As String

        If TableExist(myCon, "", WSREC.DBDir, "n0202", False) = False Then Exit Sub
        If TableExist(myCon, "", WSREC.DBDir, "n0203", False) = False Then Exit Sub

        ' Picks the folder: Hanbang "Y" in any case uses Setup38 or Setup39, otherwise GdiskDir or
        ' DiskDir. Weibgu "2" takes the first of each pair, and Saup is appended, so Hanbang "y"
        ' with Weibgu "2" gives Setup38 & Saup.
        If UCase(Hanbang) = "Y" Then
            If Trim(Weibgu) = "2" Then
                jgDir = WSREC.Setup38 & Saup
            Else
                jgDir = WSREC.Setup39 & Saup
            End If
        Else
            If Trim(Weibgu) = "2" Then
                jgDir = WSREC.GdiskDir & Saup
            Else
                jgDir = WSREC.DiskDir & Saup
            End If
        End If

        ' Both table names share the gFile suffix, so a gFile of "2401" reads gi2401 and gs2401.
        giTable = "gi" & gFile
        gsTable = "gs" & gFile

        If TableExist(myCon, "gumsaek", jgDir, giTable, False) = False Then Exit Sub
        If TableExist(myCon, "gumsaek", jgDir, gsTable, False) = False Then Exit Sub
        '-----접수 Master 변경 금액
        Bar.Value = 0
        Bar.Text = ""

        ' The week filter applies only when Weibgu is "2". The saupkiho filter is skipped when
        ' jaboKiho is Nothing, blank or "99". Ordering by gi_ilyun makes the inserts follow that
        ' sequence.
        SQL = " SELECT * FROM " & giTable & " "
        SQL = SQL & ControlChars.Lf & " WHERE gi_saup = '" & EscapeSqlText(Saup) & "' "
        SQL = SQL & ControlChars.Lf & " AND gi_weibgu = '" & EscapeSqlText(Weibgu) & "' "
        SQL = SQL & ControlChars.Lf & " AND gi_yuhyung = '07' "
        If Trim(Weibgu) = "2" Then
            SQL = SQL & ControlChars.Lf & " AND gi_week = '" & EscapeSqlText(dbWeek) & "' "
        End If
        If jaboKiho IsNot Nothing Then
            If Trim(jaboKiho) <> "99" AndAlso Trim(jaboKiho) <> "" Then
                SQL = SQL & ControlChars.Lf & " AND gi_saupkiho = '" & EscapeSqlText(jaboKiho) & "' "
            End If
        End If
        SQL = SQL & ControlChars.Lf & " ORDER BY gi_ilyun ASC "
        di = My_SELECT(myCon, SQL, jgDir)
        If di.Rows.Count = 0 Then
            di = Nothing
            Exit Sub
        End If

        iRecordCount = di.Rows.Count
        iCount = 0

        For Each row As DataRow In di.Rows
            ' Lets the form repaint the progress bar and handle input during a long loop.
            Application.DoEvents()
            iCount += 1

            ' The same stSimsa instance is reused for every row, so it is reset first; otherwise
            ' values from the previous claim would leak into fields this row does not set.
            Call SimLClear(stSimsa)
            stSimsa.Saup = Trim(Saup)
            stSimsa.Ym = Trim(Ym)
            stSimsa.Weibgu = Trim(Weibgu)
            ' dbGubun "K" in any case gives code "E", anything else gives "D"; stGubunNameSeek
            ' maps these same two codes to matching labels.
            dbName = UCase(dbGubun)
            If dbName = "K" Then
                stSimsa.Gubun = "E"
                stSimsa.Gubunmyung = "자보(장기요양)"
            Else
                stSimsa.Gubun = "D"
                stSimsa.Gubunmyung = "자 동 차 보 험"
            End If
            stSimsa.Yuhyung = Trim(CStr(row("gi_yuhyung")))

            stSimsa.Saupkiho = Trim(CStr(row("gi_saupkiho")))
            stSimsa.saupMyung = brNameSeek("09" & stSimsa.Saupkiho)
            ' The subject is looked up in the gs table by chart, ackgubun and the header's dup
            ' number, and comes back empty when nothing matches.
            stSimsa.Kwamok = gsKwamokSeek(jgDir, gsTable, stSimsa.Saup, stSimsa.Weibgu, Trim(CStr(row.Item("gi_chart"))), stSimsa.Yuhyung, Trim(CStr(row("gi_ackgubun"))), CLng(row("gi_dup")))

            stSimsa.Chong = CDbl(row("gi_chong"))
            stSimsa.Chung = CDbl(row("gi_chung"))
            stSimsa.Bon = CDbl(row("gi_bon"))
            stSimsa.Jang = CDbl(row("gi_jangkikum"))
            stSimsa.Daebul = CDbl(row("gi_daebulkum"))
            stSimsa.CT = CDbl(row("gi_ctchong"))
            stSimsa.Sogae1 = CDbl(row("gi_1hap"))
            stSimsa.Sogae2 = CDbl(row("gi_2hap"))
            GiChasuNo = Trim(CStr(row("gi_ilyun")))

            stSimsa.pChongKumak = 0.0
            stSimsa.pChungKumak = 0.0
            stSimsa.pBonKumak = 0.0
            stSimsa.pbChungKumak = 0.0

            stSimsa.rpChongKumak = 0.0
            stSimsa.rpChungKumak = 0.0
            stSimsa.rpBonKumak = 0.0
            stSimsa.rpbChungKumak = 0.0
            BonMinus = ""
            ' The hold reason is found by account number, a claim number starting with Ym, and
            ' milyun equal to this header's gi_ilyun. Only the first row is used, translated
            ' through sayuGubunSeek with "1".
            sSQL = " SELECT n0203_sayu FROM n0203 "
            sSQL = sSQL & " WHERE n0203_acnumber = '" & EscapeSqlText(acNumber) & "' "
            sSQL = sSQL & " AND n0203_chungguno LIKE '" & EscapeSqlText(Ym) & "%' "
            sSQL = sSQL & " AND n0203_milyun = '" & EscapeSqlText(GiChasuNo) & "' "
            di1 = My_SELECT(myCon, sSQL, "")
            If di1.Rows.Count > 0 Then
                BonMinus = Trim(CStr(di1.Rows(0)("n0203_sayu")))
                BonMinus = sayuGubunSeek("1", BonMinus)
            End If
            di1 = Nothing
            ' A translated reason of "B" or "C" marks the claim as held: the whole claimed amount
            ' goes to Boryu with bCount 1, and none of the reviewed r-amounts are filled.
            If UCase(Trim(BonMinus)) = "B" Or UCase(Trim(BonMinus)) = "C" Then
                stSimsa.Boryu = stSimsa.Chung
                stSimsa.bCount = 1
            Else
                ' Without a hold, n0202 is searched with the same three keys; its first row
                ' supplies the reviewed totals.
                sSQL = " SELECT * FROM n0202 "
                sSQL = sSQL & " WHERE n0202_acnumber = '" & EscapeSqlText(acNumber) & "' "
                sSQL = sSQL & " AND n0202_chungguno LIKE '" & EscapeSqlText(Ym) & "%' "
                sSQL = sSQL & " AND n0202_milyun = '" & EscapeSqlText(GiChasuNo) & "' "
                di1 = My_SELECT(myCon, sSQL, "")
                If di1.Rows.Count > 0 Then
                    Call jaboJoKumakSeek(acNumber, GiChasuNo, stSimsa.rSogae1, stSimsa.rSogae2)
                    ' Reviewed amounts come straight from n0202, with jang and daebul forced to 0.
                    ' jChung keeps the claimed amount next to jSimsa for comparison.
                    stSimsa.rChong = CDbl(di1.Rows(0)("n0202_schongkumak"))
                    stSimsa.rChung = CDbl(di1.Rows(0)("n0202_schungkumak"))
                    stSimsa.rBon = CDbl(di1.Rows(0)("n0202_sbonkumak"))
                    stSimsa.rJang = 0
                    stSimsa.rDaebul = 0
                    stSimsa.rSutak = CDbl(di1.Rows(0)("n0202_ssutakkumak"))
                    stSimsa.rSimsa = CDbl(di1.Rows(0)("n0202_simsakumak"))

                    stSimsa.BonAdd = 0
                    stSimsa.BonMinus = 0
                    stSimsa.jSimsa = CDbl(di1.Rows(0)("n0202_simsakumak"))
                    stSimsa.jCount = 1
                    stSimsa.jChung = stSimsa.Chung
                Else
                    ' With no review row the claim is treated as accepted unchanged: reviewed
                    ' totals mirror the claimed ones. For example, Chung 100000 gives rChung,
                    ' rSimsa and Simsa all 100000.
                    stSimsa.rSogae1 = 0
                    stSimsa.rSogae2 = 0

                    stSimsa.rChong = stSimsa.Chong
                    stSimsa.rChung = stSimsa.Chung
                    stSimsa.rBon = stSimsa.Bon
                    stSimsa.rJang = 0
                    stSimsa.rDaebul = 0
                    stSimsa.rSutak = 0
                    stSimsa.rSimsa = stSimsa.Chung

                    stSimsa.BonAdd = 0
                    stSimsa.BonMinus = 0
                    stSimsa.Simsa = stSimsa.Chung
                End If
                di1 = Nothing

            End If

            ' Every inserted row counts as one claim, so summing Count gives the number of claims.
            stSimsa.Count = 1
            Call stTableInsert(stSimsa)
            ' Progress is the processed share as a percentage. For 3 of 8 rows, 3/8*100 = 37.5,
            ' and CInt rounds it to 38.
            Bar.Value = CInt(iCount / iRecordCount * 100)
            Bar.Text = Bar.Value & " %"
        Next
        di = Nothing

    End Sub
    ''' <summary>
    ''' Maps a one-character type code to its display label. UCase lets lowercase letters match, and
    ''' an unknown code returns an empty string.
    ''' </summary>
    Private Function stGubunNameSeek(ByVal stGubun As String) As String
        Dim rtnValue As String

        Select Case UCase(stGubun)
            Case "1"
                rtnValue = "보        험"
            Case "2"
                rtnValue = "의 료  급 여"

            Case "3"
                rtnValue = "외국인/노숙자"
            Case "4"
                rtnValue = "보훈(무자격)"
            Case "5"
                rtnValue = "장기요양(보험)"
            Case "6"
                rtnValue = "장기요양(의급)"
            Case "7"
                rtnValue = "정신과 정 액"
            Case "8"
                rtnValue = "정신과낮병동"
            Case "9"
                rtnValue = "D    R     G"
            Case "A"
                rtnValue = "DRG(보훈무자격)"
            Case "B"
                rtnValue = "완화의료(보험)"
            Case "C"
                rtnValue = "완화의료(의급)"
            Case "D"
                rtnValue = "자동차 보험"
            Case "E"
                rtnValue = "자보(장기요양)"
            Case "F"
                rtnValue = "의급투석정액"


            Case Else
                rtnValue = ""
        End Select

        Return rtnValue

    End Function
    ''' <summary>
    ''' Returns the first gs_kwamok for the given claim keys, limited to gs_dup = 1, or an empty
    ''' string when none exists. giDup is numeric, so it is inserted without quotes.
    ''' </summary>
    Private Function gsKwamokSeek(ByVal dbGName As String, ByVal gsTable As String, ByVal Saup As String, ByVal Weibgu As String,
                                  ByVal Chart As String, ByVal Yuhyung As String, ByVal ackGubun As String,
                                  ByVal giDup As Long) As String
        Dim rtnValue As String
        Dim SQL As String
        Dim dc As DataTable

        SQL = " SELECT gs_kwamok FROM " & gsTable & " "
        SQL = SQL & ControlChars.Lf & " WHERE gs_saup = '" & EscapeSqlText(Saup) & "' "
        SQL = SQL & ControlChars.Lf & " AND gs_weibgu = '" & EscapeSqlText(Weibgu) & "' "
        SQL = SQL & ControlChars.Lf & " AND gs_chart = '" & EscapeSqlText(Chart) & "' "
        SQL = SQL & ControlChars.Lf & " AND gs_yuhyung = '" & EscapeSqlText(Yuhyung) & "' "
        SQL = SQL & ControlChars.Lf & " AND gs_ackgubun = '" & EscapeSqlText(ackGubun) & "' "
        SQL = SQL & ControlChars.Lf & " AND gs_gidup = " & giDup & " "
        SQL = SQL & ControlChars.Lf & " AND gs_dup = 1 "

        dc = My_SELECT(myCon, SQL, dbGName)
        If dc.Rows.Count = 0 Then
            rtnValue = ""
        Else
            rtnValue = Trim(CStr(dc.Rows(0)("gs_kwamok")))
        End If

        dc = Nothing
        Return rtnValue
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string; any other text goes through MySqlHelper.EscapeString before
    ''' being placed inside quotes in the queries above.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Date changes are ignored until FormLoad is True, so setting the pickers during startup does
    ''' not rebuild the list.
    ''' </summary>
    Private Sub dtpSymd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpSymd.ValueChanged, dtpEymd.ValueChanged
        If FormLoad = False Then Exit Sub
        Call ChasuList()
    End Sub
    ''' <summary>
    ''' Pressing Enter in either picker rebuilds the list regardless of FormLoad.
    ''' </summary>
    Private Sub dtpYmd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpSymd.KeyDown, dtpEymd.KeyDown
        If e.KeyCode <> Keys.Return Then Exit Sub
        Call ChasuList()
    End Sub
    Private Sub sprChasu_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprChasu.CellClick

        ' A click on the column-0 header replaces the default handling: the header shows a check
        ' image, and each row's check is inverted individually rather than all set to one value.
        If e.Column = 0 And e.ColumnHeader = True Then
            Dim ckHeader As CheckBoxCellType
            Dim iRow As Integer
            e.Cancel = True
            ckHeader = New CheckBoxCellType
            ckHeader.Picture.True = My.Resources.okCheck
            ckHeader.Picture.False = Nothing
            sprChasu.Sheets(0).Cells(e.Row, 0).CellType = ckHeader
            For iRow = 0 To sprChasu.Sheets(0).RowCount - 1
                If sprChasu.Sheets(0).Cells(iRow, 0).Value = False Then
                    sprChasu.Sheets(0).Cells(iRow, 0).Value = True
                Else
                    sprChasu.Sheets(0).Cells(iRow, 0).Value = False
                End If
            Next
        End If
    End Sub

    Private Sub cmbSaup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSaup.SelectedIndexChanged
        If FormLoad = False Then Exit Sub
        Call ChasuList()
    End Sub

    ''' <summary>
    ''' Wraps cmbJogun.Text; CmbYmdHapSelect compares it with "과목별".
    ''' </summary>
    Private Property ypaName As String
        Get
            Return cmbJogun.Text
        End Get
        Set(ByVal value As String)
            cmbJogun.Text = value
        End Set
    End Property

    ''' <summary>
    ''' On load the graph controls start hidden and unchecked. Graph is bound to sprList_Sheet1, and
    ''' the chart-type list is filled with "bar" preselected.
    ''' </summary>
    Private Sub TongGraph1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TongGraph1.Load
        TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
        Call TongChkGraphChecked(False)
        Graph = New cspModComSpread.SpreadGraphController(sprList_Sheet1)
        Call SetCmbOptionItemAdd()
    End Sub
    Private Sub SetCmbOptionItemAdd()
        Call TongGraph1.cmbOptionItemAdd(New String() {"bar", "line", "Clusterbar", "Point", "Area"})
        TongGraph1.SetCmbOptionTxt("bar")
    End Sub

    Private Sub TongGraph1_chkGraphChecked(ByVal sender As Object, ByVal e As System.EventArgs) Handles TongGraph1.chkGraphChecked
        ' sender carries the checkbox state. When checked, the fifth visibility flag, the gubun
        ' combo, stays hidden for condition "0" and is shown with a prompt for "1" and "2".
        ' Unchecking clears the selected names and hides the sheet header.
        If sender Then
            Call TongGraphSeriesOptionLocation(cmbJogun.SelectedValue)
            TongGraph1.SetCmbTxt("명칭 선택")
            Select Case cmbJogun.SelectedValue
                Case "0"
                    TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, False)
                    Call TongCmbMyungItemAdd(New String() {"입 원", "외 래", "합 계"})
                Case "1"
                    TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, True)
                    TongGraph1.SetCmbGubunTxt("진료실 선택")
                    Call TongCmbMyungItemAdd(New String() {"입 원", "외 래", "합 계"})
                Case "2"
                    TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, True)
                    Call TongCmbMyungItemAdd(New String() {"입 원", "외 래", "(월)합 계"})
                    TongGraph1.SetCmbGubunTxt("월년도 선택")
            End Select
            Call TongCmkItemAdd()
        Else
            Me.s1Name = Nothing
            TongGraph1.SetDesignVisible(TongGraph1, False, False, False, False, False)
            Me.Graph.SetSheetHeaderVisible(False)
        End If

    End Sub
    '범례 테스트후 통그래프.
    Private Sub TongGraphSeriesOptionLocation(ByVal Gubun As String)
        ' Condition "0" uses one series-option position; every other value shares the second.
        Select Case Gubun
            Case "0"
                Call TongGraph1.SetCmbOptionSeriesLocation(81, 1)
            Case Else
                Call TongGraph1.SetCmbOptionSeriesLocation(208, 1)
        End Select
    End Sub

    Private Sub TongGraph1_cmbGubunSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles TongGraph1.cmbGubunSelect
        Call SetValue()
    End Sub
    Private Sub TongGraph1_cmbGraphMyungSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles TongGraph1.cmbGraphMyungSelect
        Call SetValue()
    End Sub
    Private Sub TongGraph1_cmkGraphValueCheckList(ByVal sender As Object, ByVal e As System.EventArgs) Handles TongGraph1.cmkGraphValueCheckList
        ' sender carries the checked names. The sheet header appears unless all of these hold: the
        ' gubun text is empty or a prompt, the name is not "(월)합 계", and the gubun combo is
        ' visible.
        Me.s1Name = CType(sender, String())
        Call SetValue()
        Dim GubunTxt As String = Me.TongGraph1.GetCmbGubunTxt
        If Not ((GubunTxt = "" Or GubunTxt = "월년도 선택" Or GubunTxt = "진료실 선택") And Me.TongGraph1.GetCmbTXT <> "(월)합 계" And Me.TongGraph1.GetCmbGubunVisible) Then
            Me.Graph.SetSheetHeaderVisible(True)
        End If
    End Sub
    Private Sub TongGraph1_KeyDownValue(ByVal sender As Object) Handles TongGraph1.KeyDownValue
        Call SetValue()
    End Sub
    ''' <summary>
    ''' Combo visibility is settled before SetGraphValue runs with the same selected name.
    ''' </summary>
    Private Sub SetValue()
        Dim GetCmbTXT As String = Me.TongGraph1.GetCmbTXT
        Call Me.CmbYmdHapSelect(GetCmbTXT)
        Call Me.SetGraphValue(GetCmbTXT)
    End Sub
    Private Sub CmbYmdHapSelect(ByVal GetCmbTXT As String)
        ' Because And binds tighter than Or, this reads as "(월)합 계", or condition "1" with "합 계"
        ' and "과목별". Either case hides the gubun combo and restores its prompt; any other case
        ' shows it.
        If Me.cmbJogun.SelectedValue = "0" Then Exit Sub
        If GetCmbTXT = "(월)합 계" Or
           Me.cmbJogun.SelectedValue = "1" And GetCmbTXT = "합 계" And ypaName = "과목별" Then
            TongGraph1.SetCmbGubunTxt("월년도 선택")
            TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, False)
        Else
            TongGraph1.SetDesignVisible(TongGraph1, True, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Condition "1" adds the items as they are. Condition "2" rewrites them in place, so the
    ''' caller's array changes too ("2403" becomes "24년 03월"). Any other condition adds nothing.
    ''' </summary>
    Private Sub CmbGubunKtItem(ByVal Item() As String)
        Select Case Me.cmbJogun.SelectedValue
            Case "1"
                Me.TongGraph1.cmbGubunItemAdd(Item)
            Case "2"
                For i As Integer = 0 To Item.Length - 1
                    Item(i) = Microsoft.VisualBasic.Left(Item(i), 2) & "년 " & Mid(Item(i), 3, 2) & "월"
                Next
                Me.TongGraph1.cmbGubunItemAdd(Item)
        End Select
    End Sub

    ''' <summary>
    ''' Reverses the condition-"2" format: "24년 03월" takes characters 1-2 and 5-6, giving "2403".
    ''' </summary>
    Private Function CmbKtChangeYmd(ByVal CmbGubunTxt As String) As String
        Return Mid(CmbGubunTxt, 1, 2) & Mid(CmbGubunTxt, 5, 2)
    End Function
End Class
