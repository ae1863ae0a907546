' Builds the claim-review list screen's lookup combos, works out each claim's Jinchal value and
' reason names, and loads type "07" claim rows into the review tables. tmp07Add drives the load.
' It reads n0202 claim rows, matches each one to a gi record, and fills JinchalSeek's values into
' the shared SimsaList buffer before SlTableInsert. For every n0203 adjustment line it then finds
' the matching gn line and calls SrTableInsert, and finishes with YsTotal. The event handlers
' reload the claim batches through SimsaChasuLoad or redraw the list through simsaDisplay, based
' on cmbJogun1's value.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports cspModCommon

Partial Public Class frmSimsaList
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Form Global 변수"

    ''' <summary>
    ''' Binds a fixed list of type keys "0" through "15" through a BindingSource, so each entry
    ''' shows its label while SelectedValue returns the string key, for example "3" for the DRG
    ''' entry.
    ''' </summary>
    Private Sub ComboYuhyungSet()
        Dim DicOst As New System.Collections.Generic.Dictionary(Of String, String)

        DicOst.Add("0", "0 전체")
        DicOst.Add("1", "1 보험")
        DicOst.Add("2", "2 급여")
        DicOst.Add("3", "3 DRG")
        DicOst.Add("4", "4 DRG(보훈)")
        DicOst.Add("5", "5 장기(보험)")
        DicOst.Add("6", "6 장기(의급)")
        DicOst.Add("7", "7 외국인")
        DicOst.Add("8", "8 보훈")
        DicOst.Add("9", "9 의급투석정액")
        DicOst.Add("10", "10 NP")
        DicOst.Add("11", "11 NP낮병동")
        DicOst.Add("12", "12 완화(보험)")
        DicOst.Add("13", "13 완화(의급)")
        DicOst.Add("14", "14 자보")
        DicOst.Add("15", "15 자보(장기)")

        With Me.cmbYuhyung
            .DataSource = New BindingSource(DicOst, Nothing)
            .DisplayMember = "Value"
            .ValueMember = "Key"
        End With
    End Sub

    ''' <summary>
    ''' Gubun 1 fills the list from kt codes and Gubun 2 from ed rows whose ed_gubun is 'D'; the two
    ''' callers in cmbJogun1_DropDownClosed pass only these two values.
    ''' </summary>
    Private Sub ComboJogun2Set(ByVal Gubun As Integer)
        Dim sSql As String = ""
        Dim Dt As DataTable
        Dim Dr As DataRow
        If Gubun = 1 Then
            sSql = " SELECT LEFT(kt_code, 2) AS code, kt_myung AS myung FROM kt "
            ' The filter is a text comparison on the two-character prefix, so codes "00" through
            ' "14" pass; the MID test keeps only codes whose third and fourth characters are "00",
            ' one per prefix.
            sSql += vbLf & " WHERE LEFT(kt_code,2) < '15' "
            sSql += vbLf & " AND MID(kt_code, 3, 2) = '00' "
            sSql += vbLf & " ORDER BY code ASC "
        ElseIf Gubun = 2 Then
            sSql = " SELECT ed_code AS code, ed_myung AS myung FROM ed "
            sSql += vbLf & " WHERE ed_gubun = 'D' "
            sSql += vbLf & " ORDER BY code ASC "
        End If

        Dt = modCommon.My_SELECT(modCommon.myCon, sSql, "")
        ' On an empty result the sub returns before rebinding, so cmbJogun2 keeps whatever list it
        ' already had.
        If Dt.Rows.Count = 0 Then
            Dt = Nothing
            Exit Sub
        End If

        ' A code "99" row labelled 전체 goes in at index 0 and is selected, so it is the default
        ' choice after each refill.
        Dr = Dt.NewRow()
        Dr("code") = "99"
        Dr("myung") = "전체"
        Dt.Rows.InsertAt(Dr, 0)

        With cmbJogun2
            .DataSource = Dt
            .DisplayMember = "myung"
            .ValueMember = "code"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Treats each character of Naewonil as one day and returns the first position holding "9" or
    ''' "1", padded to two digits. For example "00190…" gives "03". With no match, or a shorter
    ''' string (Mid returns "" past the end), it returns "".
    ''' </summary>
    Private Function FirstNaewon(ByVal Naewonil As String) As String
        Dim Res As String = ""
        For i As Integer = 1 To 31
            If Mid(Naewonil, i, 1) = "9" Or Mid(Naewonil, i, 1) = "1" Then
                Res = Format(i, "00")
                Exit For
            End If
        Next i

        FirstNaewon = Res
    End Function

    ''' <summary>
    ''' Both results come back through ByRef. When Weibgu is "1", Jinchal comes from bshJinchalSeek
    ''' with the admission date and Startymd. Otherwise it is read from the monthly JrTable, and
    ''' Startymd is rebuilt locally as Ym plus the first day from FirstNaewon. For example, Ym
    ''' "202403" and day "03" give "20240303". If no day is found, Startymd is just Ym. In both
    ''' branches JinchalMyung is then resolved from Jinchal and that Startymd.
    ''' </summary>
    Private Sub JinchalSeek(ByRef Jinchal As String, ByRef JinchalMyung As String, ByVal Ym As String, ByVal Saup As String, ByVal Weibgu As String, ByVal Chart As String, ByVal Yuhyung As String, ByVal Ibymd As String, ByVal Startymd As String, ByVal Naewonil As String, ByVal JrTable As String)
        Dim sSql As String
        Dim Dt As DataTable
        If Trim$(Weibgu) = "1" Then
            Jinchal = bshJinchalSeek(myCon, Chart, Ibymd, Startymd)
        Else
            Dim sDd As String = "" : sDd = FirstNaewon(Naewonil)
            Startymd = Ym & sDd

            sSql = " SELECT jr_jinchal FROM " & JrTable & " "
            sSql += vbLf & " WHERE jr_saup = '" & SqlText(Saup) & "' "
            sSql += vbLf & " AND jr_weibgu = '" & SqlText(Weibgu) & "' "
            sSql += vbLf & " AND jr_chart = '" & SqlText(Chart) & "' "
            sSql += vbLf & " AND jr_yuhyung = '" & SqlText(Yuhyung) & "' "
            ' With no day found the day filter is dropped, and the ORDER BY makes row 0 the
            ' earliest day on record for the chart.
            If Trim$(sDd) <> "" Then sSql += vbLf & " AND jr_dd = '" & SqlText(sDd) & "' "
            sSql += vbLf & " ORDER BY jr_dd ASC "
            Dt = My_SELECT(myCon, sSql, "")
            ' No matching row leaves Jinchal as "", and that empty value still goes to
            ' jinchalMyungSeek below.
            If Dt.Rows.Count = 0 Then
                Jinchal = ""
            Else
                Jinchal = Trim$(Dt.Rows(0).Item("jr_jinchal"))
            End If
            Dt = Nothing

        End If
        JinchalMyung = jinchalMyungSeek(Jinchal, Startymd, "")
    End Sub

    ''' <summary>
    ''' Looks up one ed row by site and code. A missing row or a blank gubun returns "미등록" and
    ''' leaves isExcept unchanged. Gubun "B" or "C" (in either case) sets isExcept to True. Nothing
    ''' here resets it to False, so callers must start it at False, as tmp07Add does for each line.
    ''' </summary>
    Private Function sayuNameSeek(edSite As String, Sayu As String, Optional ByRef isExcept As Boolean = False) As String

        Dim sSql As String = $" 
      SELECT ed_gubun, ed_myung FROM ed 
      WHERE ed_site = '{SqlText(edSite)}'
      AND ed_code = '{SqlText(Sayu)}'
      LIMIT 1"

        Dim eds As cspModels.Cs2002.Ed = DpQueryFirst(Of cspModels.Cs2002.Ed)(myCon, sSql, Nothing, "cs2002")

        If eds Is Nothing OrElse Trim$(eds.Gubun) = "" Then
            sayuNameSeek = "미등록"
            Exit Function
        End If

        Select Case UCase(eds.Gubun)
            Case "B", "C"
                isExcept = True
        End Select

        sayuNameSeek = eds.Myung
    End Function

    ''' <summary>
    ''' Turns Nothing into "" and then escapes the text with MySqlHelper.EscapeString, so the result
    ''' can sit inside the single-quoted literals used throughout this class.
    ''' </summary>
    Private Shared Function SqlText(ByVal Value As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Value, ""))
    End Function

#End Region
#Region "심사_원가계산"

    ''' <summary>
    ''' Loads one account and claim number's type "07" rows. Each n0202 claim row becomes a
    ''' SlTableInsert header, and each of its n0203 adjustment lines that matches a gn line becomes
    ''' a SrTableInsert detail, with the surcharge rate applied where the gn line asks for it.
    ''' YsTotal runs once at the end. A jaboKiho of Nothing, blank or "99" means no filter on that
    ''' code.
    ''' </summary>
    Private Sub tmp07Add(ByVal jaboKiho As String, ByVal acNumber As String, ByVal chungNO As String, ByVal Saup As String, ByVal Weibgu As String,
                         ByVal dbGubun As String, ByVal gFile As String, ByVal Ym As String, ByVal dbWeek As String, ByVal gasanYul As Double,
                         Optional ByVal Hanbang As String = "")

        Dim gIFile As String
        Dim gNFile As String

        Dim Dt01 As DataTable
        Dim Dr01 As DataRow
        Dim sSql As String

        Dim Dt02 As DataTable

        Dim Dt03 As DataTable
        Dim Dr03 As DataRow

        Dim BonRecs As Long
        Dim BonRow As Long

        Dim DbSrs As SimsaList : DbSrs = New SimsaList

        Dim Milyun As String
        Dim nLineNo As Long
        Dim Jojung As Double, Kumak As Double
        Dim sSayu As String, sSayuMyung As String
        Dim Ibymd As String, Chymd As String
        Dim Jinchal As String
        Dim Jrtable As String
        Dim Kt_Myung As String
        Dim giDir As String

        ' Hanbang "Y" takes its directories from Setup38/Setup39 and anything else from
        ' GdiskDir/DiskDir. Weibgu "2" picks the first of each pair, and Saup is appended to form
        ' the directory passed to TableExist and My_SELECT.
        If UCase(Hanbang) = "Y" Then
            If Trim$(Weibgu) = "2" Then
                giDir = WSREC.Setup38 & Saup
            Else
                giDir = WSREC.Setup39 & Saup
            End If
        Else
            If Trim$(Weibgu) = "2" Then
                giDir = WSREC.GdiskDir & Saup
            Else
                giDir = WSREC.DiskDir & Saup
            End If
        End If

        ' The gi and gn tables share the gFile suffix. Both must exist under giDir, or the sub
        ' does nothing at all, not even the progress reset or YsTotal.
        gIFile = "gi" & gFile
        gNFile = "gn" & gFile
        If modCommon.TableExist(myCon, "gumsaek", giDir, gIFile, False) Then
            If modCommon.TableExist(myCon, "gumsaek", giDir, gNFile, False) Then
                If UCase(Hanbang) = "Y" Then
                    ' Setup4 "Y" chooses the ".cjr" monthly tables and any other value ".jr";
                    ' Hanbang again switches the base directory, and Ym picks the month.
                    If UCase(WSREC.Setup4) = "Y" Then
                        Jrtable = WSREC.MisDir & Saup & ".cjr" & Ym
                    Else
                        Jrtable = WSREC.MisDir & Saup & ".jr" & Ym
                    End If
                Else
                    If UCase(WSREC.Setup4) = "Y" Then
                        Jrtable = WSREC.JinryoDir & Saup & ".cjr" & Ym
                    Else
                        Jrtable = WSREC.JinryoDir & Saup & ".jr" & Ym
                    End If
                End If

                ' The name for "09" plus jaboKiho is looked up once and copied into every row's
                ' saupMyung.
                Kt_Myung = brNameSeek("09" & jaboKiho)
                Bar.Value = 0
                Bar.Text = ""

                sSql = " SELECT * FROM n0202 "
                sSql += vbLf & " WHERE n0202_acnumber = '" & SqlText(acNumber) & "' "
                sSql += vbLf & " AND n0202_chungguno = '" & SqlText(chungNO) & "' "
                ' The same Nothing/blank/"99" test appears in the gi and n0203 queries, so all
                ' three queries agree on whether jaboKiho filters.
                If jaboKiho IsNot Nothing AndAlso Trim$(jaboKiho) <> "99" AndAlso Trim$(jaboKiho) <> "" Then sSql += vbLf & " AND n0202_jabokiho = '" & SqlText(jaboKiho) & "' "
                sSql += vbLf & " ORDER BY n0202_milyun ASC "
                Dt01 = My_SELECT(myCon, sSql, "")
                ' No claim rows means an early return, so YsTotal is not run for this account.
                If Dt01.Rows.Count = 0 Then
                    Dt01 = Nothing
                    Exit Sub
                End If

                BonRecs = Dt01.Rows.Count : BonRow = 0
                For Each Dr01 In Dt01.Rows
                    ' DoEvents lets the progress bar repaint and lets other form events run
                    ' between claim rows.
                    Application.DoEvents()

                    BonRow += 1
                    ' DbSrs is one object reused for every row, so SimLClear must run first; any
                    ' field not set below keeps its cleared value.
                    SimLClear(DbSrs)
                    DbSrs.Ym = Trim$(Ym)
                    DbSrs.Saup = Trim$(Saup)
                    DbSrs.Weibgu = Trim$(Weibgu)
                    DbSrs.Gubun = dbGubun

                    DbSrs.Suname = Trim$(Dr01.Item("n0202_suname"))
                    DbSrs.Saupkiho = jaboKiho
                    DbSrs.saupMyung = Kt_Myung

                    DbSrs.Jongbl = "0"
                    ' The n0202 "c" amounts fill the claimed totals and the "s" amounts fill the r
                    ' fields; the remaining totals are fixed at zero for this type.
                    DbSrs.Chong = CDbl(Dr01.Item("n0202_cchongkumak"))
                    DbSrs.Chung = CDbl(Dr01.Item("n0202_cchungkumak"))
                    DbSrs.Bon = CDbl(Dr01.Item("n0202_cbonkumak"))
                    DbSrs.Jang = 0
                    DbSrs.BonAdd = 0
                    DbSrs.BonMinus = 0
                    DbSrs.CT = 0

                    DbSrs.rSogae1 = 0
                    DbSrs.rSogae2 = 0
                    DbSrs.rChong = CDbl(Dr01.Item("n0202_schongkumak"))
                    DbSrs.rChung = CDbl(Dr01.Item("n0202_schungkumak"))
                    DbSrs.rBon = CDbl(Dr01.Item("n0202_sbonkumak"))
                    DbSrs.rJang = 0
                    DbSrs.rDaebul = 0
                    DbSrs.rSutak = CDbl(Dr01.Item("n0202_ssutakkumak"))

                    DbSrs.rSimsa = CDbl(Dr01.Item("n0202_simsakumak"))

                    Milyun = Trim$(Dr01.Item("n0202_milyun"))

                    ' Matches the claim to its gi record by gi_ilyun equal to n0202_milyun,
                    ' limited to yuhyung '07'. Decryptsql forms the jumin column expression, and
                    ' the value is later passed to DecryptValue with gi_enctype. The query runs
                    ' against giDir, while the n0202/n0203 queries pass "".
                    sSql = " SELECT gi_chart, gi_yuhyung, gi_ackgubun, gi_dup, " & Decryptsql("gi_jumin", "gi_jumin") & ", gi_naewonil, gi_ibymd, gi_chymd, gi_enctype FROM " & gIFile & " "
                    sSql += " WHERE gi_saup = '" & SqlText(DbSrs.Saup) & "' "
                    sSql += " AND gi_weibgu = '" & SqlText(DbSrs.Weibgu) & "' "
                    sSql += " AND gi_yuhyung = '07' "
                    If jaboKiho IsNot Nothing AndAlso Trim$(jaboKiho) <> "99" AndAlso Trim$(jaboKiho) <> "" Then sSql += " AND gi_saupkiho = '" & SqlText(jaboKiho) & "' "
                    sSql += " AND gi_ilyun = '" & SqlText(Milyun) & "' "
                    Dt02 = My_SELECT(myCon, sSql, giDir)
                    ' A claim with no gi match is skipped: no header, no detail lines, yet the
                    ' progress bar still advances.
                    If Dt02.Rows.Count = 0 Then
                        Dt02 = Nothing
                    Else
                        DbSrs.Chart = Trim$(Dt02.Rows(0).Item("gi_chart"))
                        DbSrs.Yuhyung = Trim$(Dt02.Rows(0).Item("gi_yuhyung"))
                        DbSrs.AckGubun = Trim$(Dt02.Rows(0).Item("gi_ackgubun"))
                        ' GiDup, chart, yuhyung and ackgubun saved here are the keys that later
                        ' tie gn lines to this gi record.
                        DbSrs.GiDup = CInt(Dt02.Rows(0).Item("gi_dup"))
                        DbSrs.Jumin = DecryptValue(Trim$(Dt02.Rows(0).Item("gi_jumin")), Trim$(Dt02.Rows(0).Item("gi_enctype")))
                        Ibymd = Trim$(Dt02.Rows(0).Item("gi_ibymd"))
                        Chymd = Trim$(Dt02.Rows(0).Item("gi_chymd"))
                        ' The local Jinchal holds gi_naewonil only to pass it in as JinchalSeek's
                        ' Naewonil; the discharge date Chymd is passed as its Startymd.
                        Jinchal = Trim(Dt02.Rows(0).Item("gi_naewonil"))

                        Dt02 = Nothing

                        ' JinchalSeek writes DbSrs.Jinchal and DbSrs.JinchalMyung by reference, so
                        ' it must run before SlTableInsert for the header to carry them.
                        JinchalSeek(DbSrs.Jinchal, DbSrs.JinchalMyung,
                                    DbSrs.Ym, DbSrs.Saup, DbSrs.Weibgu, DbSrs.Chart, DbSrs.Yuhyung,
                                    Ibymd, Chymd, Jinchal, Jrtable)

                        SlTableInsert(DbSrs)

                        ' Appending "" turns a DBNull field into "" before Trim, and the two keys
                        ' then narrow n0203 to this claim's lines.
                        Dim McNum As String = "" : McNum = Trim$(Dr01.Item("n0202_mcnumber") & "")
                        Dim Chilyun As String = "" : Chilyun = Trim$(Dr01.Item("n0202_cilyun") & "")

                        sSql = " SELECT n0203_lineno, n0203_sayu, n0203_jokumak FROM n0203 "
                        sSql += " WHERE n0203_acnumber = '" & SqlText(acNumber) & "' "
                        If jaboKiho IsNot Nothing AndAlso Trim$(jaboKiho) <> "99" AndAlso Trim$(jaboKiho) <> "" Then sSql += " AND n0203_jabokiho = '" & SqlText(jaboKiho) & "' "
                        sSql += " AND n0203_mcnumber = '" & SqlText(McNum) & "' "
                        sSql += " AND n0203_cilyun = '" & SqlText(Chilyun) & "' "
                        sSql += " AND n0203_milyun = '" & SqlText(Milyun) & "' "
                        sSql += " ORDER BY n0203_lineno ASC "
                        Dt03 = My_SELECT(myCon, sSql, "")
                        If Dt03.Rows.Count > 0 Then
                            For Each Dr03 In Dt03.Rows
                                nLineNo = CLng(Dr03.Item("n0203_lineno"))

                                Jojung = CDbl(Dr03.Item("n0203_jokumak"))

                                ' The reason code is upper-cased before the site "1" lookup, and
                                ' its name is stored with each detail line.
                                sSayu = UCase(Trim$(Dr03.Item("n0203_sayu")))
                                Dim isExcept As Boolean = False
                                sSayuMyung = sayuNameSeek("1", sSayu, isExcept)
                                ' A B/C reason ends the loop, so that line and every later line
                                ' (higher lineno) of this claim get no detail insert.
                                If isExcept Then
                                    Exit For
                                End If
                                ' The gn line is found by the gi keys plus gn_dup equal to the
                                ' n0203 line number. GiDup and nLineNo are numbers, so they go
                                ' into the SQL unquoted.
                                sSql = " SELECT gn_yscode, gn_ycode, gn_myung, gn_yakgu, gn_gasangu, gn_hcode, gn_mcode, gn_danga, gn_kumak FROM " & gNFile & " "
                                sSql += " WHERE gn_saup = '" & SqlText(DbSrs.Saup) & "' "
                                sSql += " AND gn_weibgu = '" & SqlText(DbSrs.Weibgu) & "' "
                                sSql += " AND gn_chart = '" & SqlText(DbSrs.Chart) & "' "
                                sSql += " AND gn_yuhyung = '" & SqlText(DbSrs.Yuhyung) & "' "
                                sSql += " AND gn_ackgubun = '" & SqlText(DbSrs.AckGubun) & "' "
                                sSql += " AND gn_gidup = " & DbSrs.GiDup & " "
                                sSql += " AND gn_dup = " & nLineNo & " "
                                Dt02 = My_SELECT(myCon, sSql, giDir)
                                ' An adjustment line with no matching gn line is dropped without
                                ' an insert.
                                If Dt02.Rows.Count > 0 Then
                                    Kumak = Jojung
                                    If Trim$(Dt02.Rows(0).Item("gn_gasangu") & "") = "2" Then
                                        ' With gn_gasangu "2" the surcharge rate is added on top,
                                        ' e.g. Jojung 10000 and gasanYul 20 give 10000 + 2000 =
                                        ' 12000; other lines keep Kumak equal to Jojung.
                                        Kumak = Kumak + RoundD(Jojung * (gasanYul / 100), 0, True, "")
                                    End If

                                    ' SrTableInsert receives the matched gn row table together
                                    ' with the raw Jojung and the possibly surcharged Kumak.
                                    SrTableInsert(DbSrs, Dt02, nLineNo, Jojung, sSayu, Kumak, sSayuMyung)
                                End If
                                Dt02 = Nothing
                            Next
                        End If
                        Dt03 = Nothing
                    End If

                    ' Progress is the share of claim rows processed so far, so 2 of 4 rows shows
                    ' 50.
                    Bar.Value = BonRow / BonRecs * 100
                    Bar.Text = Bar.Value & " %"
                Next
                Dt01 = Nothing

                ' Totals for the whole account are built from the gn table after the last claim,
                ' tagged with type "07".
                YsTotal(giDir, gNFile, Ym, Saup, Weibgu, dbGubun, "07", acNumber)
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Changing either date reloads the claim batches only once FormLoad is set, so setting up the
    ''' controls during load does not trigger queries. Dashes are removed from the date text before
    ''' it is passed on.
    ''' </summary>
    Private Sub dtpSymd_ValueChanged(sender As Object, e As EventArgs) Handles dtpSymd.ValueChanged, dtpEymd.ValueChanged
        If FormLoad Then
            SimsaChasuLoad(
                            Me.cmbSaup.SelectedValue, Replace(dtpSymd.Text, "-", ""),
                            Replace(dtpEymd.Text, "-", ""),
                            Me.cmbYuhyung.SelectedValue, Me.cmbWeib.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Enter in either date box reloads straight away, without the FormLoad check.
    ''' </summary>
    Private Sub dtpSymd_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpSymd.KeyDown, dtpEymd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimsaChasuLoad(
                            Me.cmbSaup.SelectedValue, Replace(dtpSymd.Text, "-", ""),
                            Replace(dtpEymd.Text, "-", ""),
                            Me.cmbYuhyung.SelectedValue, Me.cmbWeib.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Each cmbJogun1 value chooses the list sheet and the source for cmbJogun2: "0" takes kt
    ''' codes, "1", "2" and "4" take ed codes, and "5" takes the Jinchal list. "3" disables
    ''' cmbJogun2 and leaves its items as they were. The list is then redrawn.
    ''' </summary>
    Private Sub cmbJogun1_DropDownClosed(sender As Object, e As EventArgs) Handles cmbJogun1.DropDownClosed
        Select Case Me.cmbJogun1.SelectedValue
            Case "0"
                Me.sprList.ActiveSheetIndex = 0
                Me.cmbJogun2.Enabled = True
                ComboJogun2Set(1)
            Case "1"
                Me.sprList.ActiveSheetIndex = 1
                Me.cmbJogun2.Enabled = True
                ComboJogun2Set(2)
            Case "2"
                Me.sprList.ActiveSheetIndex = 0
                Me.cmbJogun2.Enabled = True
                ComboJogun2Set(2)
            Case "3"
                Me.sprList.ActiveSheetIndex = 0
                Me.cmbJogun2.Enabled = False
            Case "4"
                Me.sprList.ActiveSheetIndex = 0
                Me.cmbJogun2.Enabled = True
                ComboJogun2Set(2)
            Case "5"
                Me.sprList.ActiveSheetIndex = 2
                Me.cmbJogun2.Enabled = True
                ComboJinchalSet(Today.ToString(), cmbJogun2, True)
        End Select

        simsaDisplay()

    End Sub

    ''' <summary>
    ''' Sends the current cmbJogun1 value to its display routine, passing the same sheet index that
    ''' cmbJogun1_DropDownClosed activated and, where used, cmbJogun2's code.
    ''' </summary>
    Private Sub simsaDisplay()
        Select Case Me.cmbJogun1.SelectedValue
            Case "0"
                HcodeDisplay(0, Me.cmbJogun2.SelectedValue)
            Case "1"
                SayuDisplay(1, Me.cmbJogun2.SelectedValue)
            Case "2"
                ysCodeDisplay(0, Me.cmbJogun2.SelectedValue)
            Case "3"
                ChartDisplay(0)
            Case "4"
                ysTotalDisplay(0)
            Case "5"
                JinchalDisplay(2, Me.cmbJogun2.SelectedValue)
        End Select

    End Sub

    Private Sub sprChasu_CellClick(sender As Object, e As CellClickEventArgs) Handles sprChasu.CellClick
        ' A click on column 0's header cancels the default handling and flips every row's check
        ' box one by one, so a mixed column is inverted rather than all checked.
        If e.Column = 0 And e.ColumnHeader Then
            e.Cancel = True
            Dim checkCell As New CheckBoxCellType()
            checkCell.Picture.True = My.Resources.okCheck
            checkCell.Picture.False = Nothing
            Me.sprChasu.Sheets(0).Cells(e.Row, 0).CellType = checkCell
            For fr As Integer = 0 To Me.sprChasu.Sheets(0).RowCount - 1
                If Me.sprChasu.Sheets(0).Cells(fr, 0).Value = False Then
                    Me.sprChasu.Sheets(0).Cells(fr, 0).Value = True
                Else
                    Me.sprChasu.Sheets(0).Cells(fr, 0).Value = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Changing the type reloads the claim batches without a FormLoad check.
    ''' </summary>
    Private Sub cmbYuhyung_DropDownClosed(sender As Object, e As EventArgs) Handles cmbYuhyung.DropDownClosed
        SimsaChasuLoad(
                        Me.cmbSaup.SelectedValue, Replace(dtpSymd.Text, "-", ""),
                        Replace(dtpEymd.Text, "-", ""),
                        Me.cmbYuhyung.SelectedValue, Me.cmbWeib.SelectedValue)
    End Sub

    Private Sub cmbJogun2_DropDownClosed(sender As Object, e As EventArgs) Handles cmbJogun2.DropDownClosed
        simsaDisplay()
    End Sub

    Private Sub cmbSaup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSaup.SelectedIndexChanged
        If FormLoad Then
            SimsaChasuLoad(Me.cmbSaup.SelectedValue, Replace(dtpSymd.Text, "-", ""),
                            Replace(dtpEymd.Text, "-", ""), Me.cmbYuhyung.SelectedValue, Me.cmbWeib.SelectedValue)
        End If
    End Sub


#Region "#### 그래프심사비교 ####"

    ''' <summary>
    ''' Hides the graph control's design options, clears its check state and binds a new graph
    ''' controller to the first list sheet before filling the chart-type choices.
    ''' </summary>
    Private Sub TongGraph1_Load(sender As Object, e As EventArgs) Handles TongGraph1.Load

        Me.TongGraph1.SetDesignVisible(Me.TongGraph1, False, False, False, False, False)
        Me.TongChkGraphChecked(False)
        Graph = New cspModComSpread.SpreadGraphController(Me.sprList_Sheet1)

        SetCmbOptionItemAdd()
    End Sub

    ''' <summary>
    ''' Reads and writes sprList.ActiveSheetIndex directly, so setting it switches the visible
    ''' sheet.
    ''' </summary>
    Private Property svInt As Integer

        Get
            Return sprList.ActiveSheetIndex
        End Get
        Set(ByVal value As Integer)
            sprList.ActiveSheetIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Index 0 maps to sheet 1 and index 1 to sheet 2; any other index, including 2, returns sheet
    ''' 3.
    ''' </summary>
    Private Function SetSheetViewInt() As Object
        Select Case svInt
            Case 0 : Return Me.sprList_Sheet1
            Case 1 : Return Me.sprList_Sheet2
            Case Else : Return Me.sprList_Sheet3
        End Select
    End Function

    ''' <summary>
    ''' Offers five chart types and selects "bar" as the starting one.
    ''' </summary>
    Private Sub SetCmbOptionItemAdd()
        Me.TongGraph1.cmbOptionItemAdd("bar", "line", "Clusterbar", "Point", "Area")
        Me.TongGraph1.SetCmbOptionTxt("bar")
    End Sub

#End Region

End Class
